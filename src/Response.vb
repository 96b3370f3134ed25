''' <summary>
''' Encapsulates the result of a Procedure call or direct command.
''' </summary>
Public Class Response

    Public Sub New()
        ' Starts at -1, so a Response the provider never set can be told apart from a ReturnCode
        ' of 0. Other members start at 0 or Nothing.
        ReturnCode = -1
    End Sub

#Region " Properties "
    Public Property ReturnCode() As Integer
    Public Property LogEntries() As String()
    Public Property Errors() As ErrorInfo()
    Public Property RowsAffected() As Integer
    Public Property ScalarValue() As Object
    Public Property ReturnParams() As Object()
    Public Property NamedParams() As Param()
    Public Property SPReturnCode() As Integer
    Public Property ReturnData() As DataSet
#End Region

End Class
