Namespace Global.Melralin.Solutions.swWindowControls

    ' The colour a checked radio button shows; the name is a System.Drawing colour name.
    Public Enum swColor
        None = 0
        LimeGreen = 1
        PaleGreen = 2
    End Enum

    Public Enum enumFieldFamilyY
        None = 0
    End Enum

    Public Enum enumPanelType
        Custom1 = 2
    End Enum

    Public Class swLabel
        Inherits Label
        Public Property ZControlId As Long

        ' Mono's Label leaves out every line of text that does not fit whole; text taller than the
        ' label is drawn here, cut at the label's edge as Windows draws it. ContentAlignment is
        ' 2 ^ (4 * row + column), StringAlignment Near, Center, Far is 0, 1, 2.
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim n As Integer = CInt(Math.Log(TextAlign, 2))
            Using format As New StringFormat With {.Alignment = n Mod 4, .LineAlignment = n \ 4}
                If e.Graphics.MeasureString(Text, Font, ClientSize.Width, format).Height <= ClientSize.Height Then
                    MyBase.OnPaint(e)
                Else
                    Using brush As New SolidBrush(ForeColor)
                        e.Graphics.DrawString(Text, Font, brush, ClientRectangle, format)
                    End Using
                End If
            End Using
        End Sub
    End Class

    Public Class swButton
        Inherits Button
        Public Property ZControlId As Long
    End Class

    Public Class swButtonGeneric
        Inherits Button
        Public Property ZControlId As Long
    End Class

    Public Class swGroupBox
        Inherits GroupBox
    End Class

    Public Class swTabControl
        Inherits TabControl

        ' Owner-drawn (DrawMode OwnerDrawFixed), the control draws each page's title itself.
        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            TextRenderer.DrawText(e.Graphics, TabPages(e.Index).Text, e.Font, e.Bounds, e.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    Public Class swPanel
        Inherits Panel

        Public Enum PanelTypes
            NonScrolling = 1
        End Enum

        ' Integer, because the designers assign PanelTypes, enumPanelType and plain numbers.
        Public Property ZPanelType As Integer
    End Class

    Public Class swDateTimePicker
        Inherits DateTimePicker
        Public Property ZColumnName As String
        Public Property ZControlId As Long
        Public Property ZIsKey As Boolean
        Public Property ZTableName As String
    End Class

    Public Class swListView
        Inherits ListView

        Public Property ZAllowDelete As Boolean

        Public Sub AddRow(ByVal item As ListViewItem)
            Items.Add(item)
        End Sub
    End Class

End Namespace
