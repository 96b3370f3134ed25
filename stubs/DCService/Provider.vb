''' <summary>
''' Stand-in for the program's back ends, visDataProviderDCService and visDataProviderOnline, which
''' are separate assemblies and not part of this source. It is built into both, so that
''' ProviderFactory's load, create and cast run for real; its members do no work.
''' </summary>
Public Class Provider
    Implements IDataProvider

    Public Sub New()

    End Sub

    Public Function GetList(ByVal info As Info, ByVal cmd As String) As Response Implements IDataProvider.GetList
        Throw New NotImplementedException()
    End Function

    Public Function GetListProcedure(ByVal info As Info, ByVal cmd As String, ByVal cmdparams() As Param) As Response Implements IDataProvider.GetListProcedure
        Throw New NotImplementedException()
    End Function

    Public Function InvokeCommand(ByVal info As Info, ByVal cmd As String) As Response Implements IDataProvider.InvokeCommand
        Throw New NotImplementedException()
    End Function

    Public Function GetValue(ByVal info As Info, ByVal cmd As String) As Response Implements IDataProvider.GetValue
        Throw New NotImplementedException()
    End Function

    Public Function Exec(ByVal info As Info, ByVal cmd As String) As Response Implements IDataProvider.Exec
        Throw New NotImplementedException()
    End Function

    Public Function ExecBuffer(ByVal info As Info, ByVal cmdarray() As String, ByVal FailOnZero As Boolean) As Response Implements IDataProvider.ExecBuffer
        Throw New NotImplementedException()
    End Function

    Public Function ExecSP(ByVal info As Info, ByVal cmd As String, ByVal cmdparams() As Object) As Response Implements IDataProvider.ExecSP
        Throw New NotImplementedException()
    End Function

    Public Function ExecSPNamed(ByVal info As Info, ByVal cmd As String, ByVal cmdparams() As Param) As Response Implements IDataProvider.ExecSPNamed
        Throw New NotImplementedException()
    End Function

    Public Sub Dispose() Implements IDataProvider.Dispose

    End Sub

    Public Function RetryBrokenConnection(ByVal info As Info, ByVal timeoutSeconds As Integer) As Response Implements IDataProvider.RetryBrokenConnection
        Throw New NotImplementedException()
    End Function

    Public Function OpenConnection(ByVal info As Info) As Response Implements IDataProvider.OpenConnection
        Throw New NotImplementedException()
    End Function

    Public ReadOnly Property IsOffline() As Boolean Implements IDataProvider.IsOffline
        Get
            Throw New NotImplementedException()
        End Get
    End Property

End Class
