Namespace Global.Melralin.Solutions.swWindowControls

    ''' <summary>
    ''' A combo box filled from combo box ZComboBoxId. A form binds its SelectedValue by ZColumnName.
    ''' </summary>
    Public Class swComboBox
        Inherits ComboBox

        Public Property ZColumnName As String
        Public Property ZComboBoxId As Long
        Public Property ZControlId As Long
        Public Property ZDataType As String
        Public Property ZIsKey As Boolean
        Public Property ZTableName As String

        ''' <summary>
        ''' Items are the rows (DataRowView) of GetComboBoxData(ZComboBoxId): column 0 is shown,
        ''' column 1 is the SelectedValue.
        ''' </summary>
        Public Sub LoadComboBox()
            Dim dt As DataTable = Global.Melralin.Solutions.globals.swglobals.GetComboBoxData(CInt(ZComboBoxId))
            DataSource = Nothing
            DisplayMember = dt.Columns(0).ColumnName
            ValueMember = dt.Columns(1).ColumnName
            DataSource = dt
        End Sub

    End Class

End Namespace
