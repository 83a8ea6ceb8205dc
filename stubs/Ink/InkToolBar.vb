' Stand-in for Leszynski.Ink.InkToolBar (a tool bar for an ink control). Only ShowDemo, which
' nothing in this version opens, has one: it keeps its settings and shows no buttons.
Namespace Leszynski.Ink

    Public Class InkToolBar
        Inherits Control

        ' The Microsoft.Ink.InkPicture the buttons act on.
        Public Property InkPictureBinding As Object
        Public Property ButtonSize As Size

    End Class

End Namespace
