Imports Xunit

Public Class InfoTests

    <Fact>
    Public Sub AccessTokenIsSharedByKey()
        ' The two keys differ only in letter case.
        Dim first As New Info With {.AccessTokenKey = "InfoTests.Shared"}
        Dim second As New Info With {.AccessTokenKey = "INFOTESTS.SHARED"}
        Assert.Equal(String.Empty, first.AccessToken)
        first.AccessToken = "token"
        ' The token written through the first instance is read through the second, so the test
        ' expects tokens to be shared across Info objects under case-insensitive keys, and an
        ' unwritten key to read as an empty string.
        Assert.Equal("token", second.AccessToken)
    End Sub

    <Fact>
    Public Sub AccessTokenKeyIsBuiltOnFirstRead()
        Dim info As New Info With {.DBAppId = "App"}
        ' The expected default key joins the managed thread id with DBAppId; the check after
        ' changing DBAppId shows that the key is fixed once it has been read.
        Dim expected = String.Format("AT.{0}.App", Threading.Thread.CurrentThread.ManagedThreadId)
        Assert.Equal(expected, info.AccessTokenKey)
        info.DBAppId = "Other"
        Assert.Equal(expected, info.AccessTokenKey)
    End Sub

End Class
