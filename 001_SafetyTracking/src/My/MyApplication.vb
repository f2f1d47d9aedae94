Namespace My

    ''' <summary>
    ''' With its own Sub Main the program's My.Application has no OpenForms; it gives the
    ''' application's open forms, which the library's windows look through.
    ''' </summary>
    Partial Friend Class MyApplication
        Public ReadOnly Property OpenForms() As System.Windows.Forms.FormCollection
            Get
                Return System.Windows.Forms.Application.OpenForms
            End Get
        End Property
    End Class

End Namespace
