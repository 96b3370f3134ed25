''' <summary>
''' Class to allow visDataAccess to relay errors that originate from visDataProvider
''' without depending on the visDataAccess namespace.
''' </summary>
Public Class ErrorInfo

#Region " Variables "
    ''' <summary>
    ''' Fields start as Nothing, ErrorType.Unspecified and ErrorSubType.None. Nothing is validated,
    ''' so an ErrorInfo carries only what the classifying code sets.
    ''' </summary>
    Private _Message As String
    ''' <summary>
    ''' Kept as a string so SQL and web providers can report numbers in their own form.
    ''' </summary>
    Private _SQLErrorNumber As String
    Private _ErrorType As ErrorType
    Private _ErrorSubType As ErrorSubType
#End Region

#Region " Properties "

    Public Property Message() As String
        Get
            Return _Message
        End Get
        Set(ByVal value As String)
            _Message = value
        End Set
    End Property

    ''' <summary>
    ''' Set and Read this Error number - based on the current provider (SQL/Web).
    ''' </summary>
    Public Property SQLErrorNumber() As String
        Get
            Return _SQLErrorNumber
        End Get
        Set(ByVal value As String)
            _SQLErrorNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Describes what the error type is (see enums). Set by visDataAccess code.
    ''' </summary>
    Public Property ErrorType() As ErrorType
        Get
            Return _ErrorType
        End Get
        Set(ByVal value As ErrorType)
            _ErrorType = value
        End Set
    End Property

    Public Property ErrorSubType() As ErrorSubType
        Get
            Return _ErrorSubType
        End Get
        Set(ByVal value As ErrorSubType)
            _ErrorSubType = value
        End Set
    End Property

#End Region

End Class
