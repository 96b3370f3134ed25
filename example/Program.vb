Imports Calrevel.Data.Provider

Module Program

    Sub Main(args As String())
        Dim errorMessage As String = ""
        ' The provider is picked by whether the exact arguments "web" and "storm" were passed, and
        ' errorMessage matters only when Nothing comes back.
        Dim provider = ProviderFactory.CreateProvider(args.Contains("web"), args.Contains("storm"), errorMessage)
        If provider Is Nothing Then
            Console.WriteLine(errorMessage)
        Else
            Console.WriteLine(provider.GetType().FullName)
        End If
    End Sub

End Module
