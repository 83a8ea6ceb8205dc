' Stand-in for Leszynski.Ink.InkToolBar (a tool bar for an ink control): Undo removes the last
' stroke and Clear removes all strokes of the bound ink picture.
Namespace Leszynski.Ink

    Public Class InkToolBar
        Inherits Control

        Private _buttonSize As New Size(24, 24)

        Public Sub New()
            For Each text As String In {"Undo", "Clear"}
                Dim b As New Button With {.Text = text}
                AddHandler b.Click, AddressOf Button_Click
                Controls.Add(b)
            Next
            LayoutButtons()
        End Sub

        ' The Microsoft.Ink.InkPicture the buttons act on.
        Public Property InkPictureBinding As Object

        Public Property ButtonSize As Size
            Get
                Return _buttonSize
            End Get
            Set(ByVal value As Size)
                _buttonSize = value
                LayoutButtons()
            End Set
        End Property

        ' Buttons side by side, at least ButtonSize and wide enough for their text.
        Private Sub LayoutButtons()
            Dim x As Integer = 2
            For Each b As Control In Controls
                Dim w As Integer = Math.Max(_buttonSize.Width, TextRenderer.MeasureText(b.Text, b.Font).Width + 10)
                b.Bounds = New Rectangle(x, 2, w, _buttonSize.Height)
                x += w + 2
            Next
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            LayoutButtons()
        End Sub

        Private Sub Button_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim picture As Microsoft.Ink.InkPicture = TryCast(InkPictureBinding, Microsoft.Ink.InkPicture)
            If picture Is Nothing Then Exit Sub
            Dim items = picture.Ink.Strokes.Items
            If CType(sender, Button).Text = "Clear" Then
                items.Clear()
            ElseIf items.Count > 0 Then
                items.RemoveAt(items.Count - 1)
            End If
            picture.Ink.Changed()
        End Sub

    End Class

End Namespace
