Namespace Global.Melralin.Solutions.swWindowControls

    ''' <summary>
    ''' A radio button that stands for the value ZDatabaseValue of its bound column. Once
    ''' bInitialized is set (by the code or by a form with ColorCheckedControls), a checked
    ''' button shows its ZCheckedColor as BackColor.
    ''' </summary>
    Public Class swRadioButton
        Inherits RadioButton

        Public bInitialized As Boolean
        Private _plainColor As Color
        Private _colored As Boolean

        Public Property ZCheckedColor As swColor
        Public Property ZColumnName As String
        Public Property ZControlId As Long
        Public Property ZDatabaseValue As String
        Public Property ZFamily As enumFieldFamilyY
        Public Property ZIsKey As Boolean
        Public Property ZSaveValue As String
        Public Property ZTableName As String

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            If bInitialized Then ShowCheckedColor()
            MyBase.OnCheckedChanged(e)
        End Sub

        Friend Sub ShowCheckedColor()
            If ZCheckedColor = swColor.None Then Exit Sub
            If Checked Then
                If Not _colored Then _plainColor = BackColor
                _colored = True
                BackColor = Color.FromName(ZCheckedColor.ToString)
            ElseIf _colored Then
                BackColor = _plainColor
                _colored = False
            End If
        End Sub

    End Class

    ''' <summary>
    ''' A check box bound by ZColumnName: checked is the value ZDatabaseValue (or ZSaveValue when
    ''' that is empty), unchecked is null.
    ''' </summary>
    Public Class swCheckBox
        Inherits CheckBox

        Public Property ZCheckedColor As swColor
        Public Property ZColumnName As String
        Public Property ZControlId As Long
        Public Property ZDatabaseValue As String
        Public Property ZIsKey As Boolean
        Public Property ZSaveValue As String
        Public Property ZTableName As String

    End Class

End Namespace
