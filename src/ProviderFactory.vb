Imports System.Reflection
Imports System.IO

''' <summary>
''' Loads a back end by reflection from the application folder, so this library holds no
''' compile-time reference to any provider.
''' </summary>
Public Class ProviderFactory

    Private Shared DCServiceProviderAssembly As String = "visDataProviderDCService"
    Private Shared DCServiceProviderClass As String = "Calrevel.Data.Provider.DCService.Provider"
    Private Shared StormProviderAssembly As String = "visDataProviderOnline"
    Private Shared StormProviderClass As String = "Calrevel.Data.Provider.Online.Provider"

    ''' <summary>
    ''' Dynamically load the DataProvider dll and namespace into a class based on the provider options passed in.
    ''' </summary>
    ''' <param name="useWebService">Decision value to use the web service.</param>
    ''' <param name="useStormProvider">Decision value to use the Storm provider.</param>
    ''' <param name="errorMessage">Where loading/creating provider errors are returned.</param>
    ''' <returns>Null (check errorMessage) or IDataProvider instance.</returns>
    Public Shared Function CreateProvider(ByVal useWebService As Boolean, ByVal useStormProvider As Boolean, ByRef errorMessage As String) As IDataProvider

        Dim assemblyName As String = ""
        Dim providerClass As String = ""

        ' The online provider takes precedence. When both flags are set, useWebService is ignored.
        If useStormProvider Then
            assemblyName = StormProviderAssembly
            providerClass = StormProviderClass
        ElseIf useWebService Then
            assemblyName = DCServiceProviderAssembly
            providerClass = DCServiceProviderClass
        Else
            ' With neither flag set, no load is attempted.
            errorMessage = "A Data Provider is required - but no Providers satisfy the connection information available."
            Return Nothing
        End If

        'Attempt to load the Provider class (or settle for a failure)
        Return LoadAssembly(assemblyName, providerClass, errorMessage)

    End Function

    ''' <summary>
    ''' Dynamically load a generic assembly and namespace into a class based on a class name.
    ''' </summary>
    ''' <remarks>Must be instantiated as a IDataProvider before returning, else return Nothing for failure.</remarks>
    Private Shared Function LoadAssembly(ByVal assemblyName As String, ByVal typeName As String, ByRef errorMessage As String) As IDataProvider
        Try

            ' If the folder lookup fails, the path is a bare file name, which LoadFrom resolves
            ' against the current directory.
            Dim providerAssembly As Assembly = Assembly.LoadFrom(Path.Combine(GetExecutingAppPath(), assemblyName & ".dll"))

            If providerAssembly Is Nothing Then
                errorMessage = "The Assembly could not be created [" & assemblyName & "]"
                Return Nothing
            End If

            ' Needs the namespace-qualified name. A missing type returns Nothing rather than
            ' throwing.
            Dim providerType As Type = providerAssembly.GetType(typeName)
            If providerType Is Nothing Then
                errorMessage = "The [" & typeName & "] class cannot be found on the Provider assembly [" & assemblyName & "]"
                Return Nothing
            End If

            ' CreateInstance or the cast throws if the type has no public parameterless
            ' constructor or does not implement IDataProvider. The Catch then reports it. Every
            ' failure returns Nothing with errorMessage set, and success leaves errorMessage
            ' untouched.
            Return CType(Activator.CreateInstance(providerType), IDataProvider) 'This is the main success return

        Catch ex As Exception
            errorMessage = "The Provider or Assembly could not be created from the assembly [" & assemblyName & "]. Details: " & ex.Message
            Return Nothing
        End Try

    End Function

    Private Shared Function GetExecutingAppPath() As String
        Dim purePath As String = ""
        Try
            ' GetEntryAssembly is Nothing when the process was started by unmanaged code, hence
            ' the fallbacks to the caller and then this assembly.
            If Assembly.GetEntryAssembly() IsNot Nothing Then
                purePath = Path.GetDirectoryName(Assembly.GetEntryAssembly().GetName().CodeBase)
            ElseIf Assembly.GetCallingAssembly() IsNot Nothing Then
                purePath = Path.GetDirectoryName(Assembly.GetCallingAssembly().GetName().CodeBase)
            Else
                purePath = Path.GetDirectoryName(Assembly.GetExecutingAssembly().GetName().CodeBase)
            End If
            If purePath.ToLower.StartsWith("file:\") Then
                purePath = purePath.Substring("file:\".Length)
            End If
            ' A folder that does not exist, or any exception, yields String.Empty rather than an
            ' error.
            If Directory.Exists(purePath) Then Return AppendFolderSeparator(purePath)
        Catch
        End Try
        Return String.Empty
    End Function

    Friend Shared Function AppendFolderSeparator(ByVal path As String) As String
        Dim sep As String = "\"
        ' An empty path stays empty rather than becoming "\", the drive root.
        If Len(path) = 0 Then Return ""
        ' For example, "C:\App" becomes "C:\App\". A trailing separator is not doubled.
        If Right(path, 1) <> sep Then path &= sep
        Return path
    End Function
End Class
