''' <summary>
''' Contract for the data provider that ProviderFactory loads. Each query or command call takes an
''' Info describing the connection and returns a Response carrying data, a scalar, rows affected,
''' parameters or ErrorInfo entries. ExecBuffer takes a whole array of commands plus a FailOnZero
''' flag.
''' </summary>
Public Interface IDataProvider
    Function GetList(ByVal info As Info, ByVal cmd As String) As Response
    Function GetListProcedure(ByVal info As Info, ByVal cmd As String, ByVal cmdparams() As Param) As Response
    Function InvokeCommand(ByVal info As Info, ByVal cmd As String) As Response
    Function GetValue(ByVal info As Info, ByVal cmd As String) As Response
    Function Exec(ByVal info As Info, ByVal cmd As String) As Response
    Function ExecBuffer(ByVal info As Info, ByVal cmdarray() As String, ByVal FailOnZero As Boolean) As Response
    Function ExecSP(ByVal info As Info, ByVal cmd As String, ByVal cmdparams() As Object) As Response
    Function ExecSPNamed(ByVal info As Info, ByVal cmd As String, ByVal cmdparams() As Param) As Response
    Sub Dispose()
    Function RetryBrokenConnection(ByVal info As Info, ByVal timeoutSeconds As Integer) As Response
    Function OpenConnection(ByVal info As Info) As Response
    ReadOnly Property IsOffline() As Boolean
End Interface
