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
