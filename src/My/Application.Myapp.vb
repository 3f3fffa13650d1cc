Namespace My

    Partial Friend Class MyApplication

        'Eigener AppDomain AssemblyResolve Eventhandler
        Dim WithEvents MyDomain As AppDomain = AppDomain.CurrentDomain

        ''' <summary>
        ''' Resolves assembly/library dependencies
        ''' that are embedded within the .exe
        ''' </summary>
        Private Function MyDomain_AssemblyResolve(ByVal sender As Object, ByVal args As ResolveEventArgs) As System.Reflection.Assembly Handles MyDomain.AssemblyResolve

            ' Raised only when normal probing fails; the field initializer attaches this handler
            ' before the constructor's EmbeddedAssembly.Load calls.
            Return EmbeddedAssembly.GetAssembly(args.Name)

        End Function

    End Class

End Namespace
