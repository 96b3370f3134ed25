Imports Xunit

Public Class ParamTests

    <Fact>
    Public Sub NullValuesReadAsEmptyWithTheFlag()
        ' Both Nothing and DBNull.Value count as null: the value reads back as an empty string and
        ' the flag is raised.
        For Each nullValue In New Object() {Nothing, DBNull.Value}
            Dim param As New Param With {.Value = nullValue}
            Assert.Equal(Of Object)("", param.Value)
            Assert.True(param.ValueIsDBNull)
            ' A non-null assignment lowers the flag again.
            param.Value = 5
            Assert.False(param.ValueIsDBNull)
        Next
    End Sub

    <Fact>
    Public Sub SettingTheFlagDiscardsTheValue()
        Dim param As New Param With {.Value = 5}
        param.ValueIsDBNull = True
        Assert.Equal(Of Object)("", param.Value)
    End Sub

    <Fact>
    Public Sub EmptyStringIsNotNull()
        ' An empty string reads the same as a null value but leaves the flag down, so only
        ' ValueIsDBNull tells them apart.
        Dim param As New Param With {.Value = ""}
        Assert.False(param.ValueIsDBNull)
    End Sub

End Class
