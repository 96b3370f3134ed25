''' <summary>
''' Connection and identity settings handed to every IDataProvider call. AccessToken is the only
''' value not held on the instance: it is kept in SharedState under AccessTokenKey, so Info
''' instances that resolve to the same key share one token.
''' </summary>
Public Class Info

#Region " Variables "
    Private _accessTokenKey As String
    Private _AccountToken As String
    Private _WorkstationToken As String
    Private _DBAppId As String
    Private _EndpointAddress As String
    Private _ServiceTimeout As Integer
    Private _SiteId As String
    Private _WorkstationId As String
    Private _SiteTimeZone As String
    Private _UseWebService As Boolean
    Private _EndpointRelayId As String
#End Region

#Region " Properties "

    ''' <summary>
    ''' Holds the common Access Token value associated with this instance of the Provider/Service.
    ''' This is shared between threads by a centrally stored keyed set associated with its creation Thread Id.
    ''' </summary>
    Public Property AccessToken() As String
        Get
            ' A token that was never set reads as String.Empty, never Nothing.
            Return SharedState.GetString(AccessTokenKey)
        End Get
        Set(ByVal value As String)
            SharedState.SetString(AccessTokenKey, value)
        End Set
    End Property

    ''' <summary>
    ''' Managed access to setting and getting the shared state key.
    ''' </summary>
    Public Property AccessTokenKey() As String
        Get
            ' The key is built on first read, and again after it is set to Nothing or empty.
            If String.IsNullOrEmpty(_accessTokenKey) Then
                ' The key uses the thread doing that first read and the current DBAppId; thread 7
                ' with DBAppId "X" gives "AT.7.X". Changing DBAppId later does not change a key
                ' that is already built.
                _accessTokenKey = String.Format("AT.{0}.{1}", Threading.Thread.CurrentThread.ManagedThreadId, DBAppId)
            End If
            Return _accessTokenKey
        End Get
        Set(ByVal value As String)
            _accessTokenKey = value
        End Set
    End Property

    Public Property AccountToken() As String
        Get
            Return _AccountToken
        End Get
        Set(ByVal value As String)
            _AccountToken = value
        End Set
    End Property

    Public Property WorkstationToken() As String
        Get
            Return _WorkstationToken
        End Get
        Set(ByVal value As String)
            _WorkstationToken = value
        End Set
    End Property

    Public Property DBAppId() As String
        Get
            Return _DBAppId
        End Get
        Set(ByVal value As String)
            _DBAppId = value
        End Set
    End Property

    Public Property EndpointAddress() As String
        Get
            Return _EndpointAddress
        End Get
        Set(ByVal value As String)
            _EndpointAddress = value
        End Set
    End Property

    ''' <summary>
    ''' TimeOut, in seconds.
    ''' </summary>
    Public Property ServiceTimeout() As Integer
        Get
            Return _ServiceTimeout
        End Get
        Set(ByVal value As Integer)
            ' Stored as given; no range is enforced and the default is 0.
            _ServiceTimeout = value
        End Set
    End Property

    ''' <summary>
    ''' An unique identifier for this Site,
    ''' agreed between the Website and the DataCentre.
    ''' This is usually a E164 number.
    ''' </summary>
    Public Property SiteId() As String
        Get
            Return _SiteId
        End Get
        Set(ByVal value As String)
            _SiteId = value
        End Set
    End Property

    Public Property WorkstationId() As String
        Get
            Return _WorkstationId
        End Get
        Set(ByVal value As String)
            _WorkstationId = value
        End Set
    End Property

    Public Property SiteTimeZone() As String
        Get
            Return _SiteTimeZone
        End Get
        Set(ByVal value As String)
            _SiteTimeZone = value
        End Set
    End Property

    Public Property UseWebService() As Boolean
        Get
            Return _UseWebService
        End Get
        Set(ByVal value As Boolean)
            _UseWebService = value
        End Set
    End Property

    Public Property EndpointRelayId() As String
        Get
            Return _EndpointRelayId
        End Get
        Set(ByVal value As String)
            _EndpointRelayId = value
        End Set
    End Property

#End Region

End Class
