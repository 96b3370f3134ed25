''' <summary>
''' Classifies an ErrorInfo's error by numeric range: provider faults below 100, SQL errors from
''' 101, and service or client management errors from 201.
''' </summary>
Public Enum ErrorType
    Unspecified = 0
    ProviderException = 1
    ProviderConfiguration = 2
    SqlGeneral = 101
    SqlConstraint = 102
    SqlDeadlock = 103
    SqlTimeout = 104
    SqlSpecific = 105
    SqlConnection = 106
    ServiceTimeout = 201
    ServiceConnection = 202
    ServiceHostUnreachable = 203
    ServiceException = 204
    ClientManagementAuthentication = 205
    ClientManagementServiceTimeout = 206
    ClientManagementServiceConnection = 207
    ExpiredAccessToken = 208
End Enum
