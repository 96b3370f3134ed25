Imports System.IO
Imports Xunit

''' <summary>
''' One class, so that no other ProviderFactory test runs while the current directory is changed.
''' </summary>
Public Class ProviderFactoryTests

    <Fact>
    Public Sub NoFlagGivesNothingAndAMessage()
        Dim errorMessage As String = ""
        ' With neither flag set, the factory returns Nothing and writes this fixed text into the
        ' message variable, which it takes by reference.
        Assert.Null(ProviderFactory.CreateProvider(False, False, errorMessage))
        Assert.Equal("A Data Provider is required - but no Providers satisfy the connection information available.", errorMessage)
    End Sub

    <Fact>
    Public Sub MissingAssemblyIsNamedInTheMessage()
        Dim errorMessage As String = ""
        ' The test expects that running from an empty current directory leaves the service
        ' assembly unavailable, and that the message names it in brackets.
        Dim provider = InEmptyFolder(Function() ProviderFactory.CreateProvider(True, False, errorMessage))
        Assert.Null(provider)
        Assert.Contains("[visDataProviderDCService]", errorMessage)
    End Sub

    <Fact>
    Public Sub WebFlagGivesTheServiceProvider()
        ' The preset text checks that a successful call leaves the message untouched rather than
        ' clearing it.
        Dim errorMessage As String = "set by the caller"
        Dim provider = ProviderFactory.CreateProvider(True, False, errorMessage)
        Assert.Equal("Calrevel.Data.Provider.DCService.Provider", provider.GetType().FullName)
        Assert.Equal("set by the caller", errorMessage)
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub StormFlagGivesTheOnlineProvider(useWebService As Boolean)
        ' The storm flag decides the result whatever the web flag says. A literal is accepted for
        ' the by-reference message because VB passes a temporary copy.
        Dim provider = ProviderFactory.CreateProvider(useWebService, True, "")
        Assert.Equal("Calrevel.Data.Provider.Online.Provider", provider.GetType().FullName)
    End Sub

    <Fact>
    Public Sub AssemblyWithoutTheClassGivesNothingAndAMessage()
        Dim onlineAssembly = Path.Combine(AppContext.BaseDirectory, "visDataProviderOnline.dll")
        Dim errorMessage As String = ""
        ' The online assembly is copied under the service assembly's file name, so a file loads
        ' but lacks the DCService class, and the message must name both the class and the
        ' assembly.
        Dim provider = InEmptyFolder(Function() ProviderFactory.CreateProvider(True, False, errorMessage),
                                     Sub(folder) File.Copy(onlineAssembly, Path.Combine(folder, "visDataProviderDCService.dll")))
        Assert.Null(provider)
        Assert.Equal("The [Calrevel.Data.Provider.DCService.Provider] class cannot be found on the Provider assembly [visDataProviderDCService]", errorMessage)
    End Sub

    ''' <summary>
    ''' Runs create with the current directory set to a fresh temporary folder, which prepare, if
    ''' given, receives first. The directory is restored and the folder deleted even when create
    ''' throws.
    ''' </summary>
    Private Shared Function InEmptyFolder(create As Func(Of IDataProvider), Optional prepare As Action(Of String) = Nothing) As IDataProvider
        Dim original = Environment.CurrentDirectory
        Dim folder = Directory.CreateTempSubdirectory().FullName
        Try
            If prepare IsNot Nothing Then prepare(folder)
            Environment.CurrentDirectory = folder
            Return create()
        Finally
            ' Restoring the directory comes before the delete, since on Windows a folder that is
            ' still the process's current directory cannot be removed.
            Environment.CurrentDirectory = original
            Directory.Delete(folder, True)
        End Try
    End Function

End Class
