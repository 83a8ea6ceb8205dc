Namespace Global.Melralin.Solutions.globals

    ' Created at start (ApplicationInit); nothing in this version uses more than its creation.
    Public Class WorxPhrase

        Public Sub New()
        End Sub

    End Class

End Namespace
