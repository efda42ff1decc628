' Gives the partial application class a public constructor that only runs its base constructor.
Namespace My
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New()
        End Sub
    End Class
End Namespace
