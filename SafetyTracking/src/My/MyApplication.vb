Namespace My

    ''' <summary>
    ''' With its own Sub Main the program's My.Application has no OpenForms; it gives the
    ''' application's open forms, which the library's windows look through.
    ''' </summary>
    Partial Friend Class MyApplication
        ''' <summary>
        ''' Windows authentication, as the .NET application base sets it up: My.User is the account
        ''' that runs the program (Mono's base leaves an unnamed user).
        ''' </summary>
        Public Sub New()
            Threading.Thread.CurrentPrincipal = New Security.Principal.WindowsPrincipal(Security.Principal.WindowsIdentity.GetCurrent())
        End Sub

        Public ReadOnly Property OpenForms() As System.Windows.Forms.FormCollection
            Get
                Return System.Windows.Forms.Application.OpenForms
            End Get
        End Property
    End Class

End Namespace
