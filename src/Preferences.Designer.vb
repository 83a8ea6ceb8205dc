Partial Class Preferences
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel2 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents cmbColorScheme As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents txtEmployeeId As Melralin.Solutions.swWindowControls.swTextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cmbColorScheme = New Melralin.Solutions.swWindowControls.swComboBox
        Me.SwLabel2 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtEmployeeId = New Melralin.Solutions.swWindowControls.swTextBox
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Name = "pnlStandard"
        Me.pnlStandard.Size = New System.Drawing.Size(80, 168)
        '
        'swButtonClose
        '
        Me.swButtonClose.Name = "swButtonClose"
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Location = New System.Drawing.Point(88, 56)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(120, 23)
        Me.SwLabel1.TabIndex = 1
        Me.SwLabel1.Text = "Color Scheme:"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbColorScheme
        '
        Me.cmbColorScheme.AccessibleDescription = ""
        Me.cmbColorScheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbColorScheme.Location = New System.Drawing.Point(200, 56)
        Me.cmbColorScheme.Name = "cmbColorScheme"
        Me.cmbColorScheme.Size = New System.Drawing.Size(320, 26)
        Me.cmbColorScheme.TabIndex = 2
        Me.cmbColorScheme.ZColumnName = "color_scheme"
        Me.cmbColorScheme.ZComboBoxId = 11
        Me.cmbColorScheme.ZControlId = 0
        Me.cmbColorScheme.ZDataType = "Number"
        Me.cmbColorScheme.ZIsKey = False
        Me.cmbColorScheme.ZTableName = Nothing
        '
        'SwLabel2
        '
        Me.SwLabel2.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel2.Location = New System.Drawing.Point(88, 8)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(424, 40)
        Me.SwLabel2.TabIndex = 3
        Me.SwLabel2.Text = "Note: Color scheme changes take effect the next time you logon."
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEmployeeId
        '
        Me.txtEmployeeId.Location = New System.Drawing.Point(392, 120)
        Me.txtEmployeeId.Name = "txtEmployeeId"
        Me.txtEmployeeId.TabIndex = 4
        Me.txtEmployeeId.Text = ""
        Me.txtEmployeeId.Visible = False
        Me.txtEmployeeId.Z_Val_FieldReference = Nothing
        Me.txtEmployeeId.Z_Val_MaskEdit = Nothing
        Me.txtEmployeeId.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtEmployeeId.Z_Val_Required = False
        Me.txtEmployeeId.Z_Val_ShowErrorIcon = False
        Me.txtEmployeeId.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtEmployeeId.Z_Val_ValidText = Nothing
        Me.txtEmployeeId.ZColumnName = "employee_id"
        Me.txtEmployeeId.ZControlId = 0
        Me.txtEmployeeId.ZDataType = "Number"
        Me.txtEmployeeId.ZIsKey = True
        Me.txtEmployeeId.ZNotesMiscKey = False
        Me.txtEmployeeId.ZScreenPartId = 0
        Me.txtEmployeeId.ZTableName = Nothing
        '
        'Preferences
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 17)
        Me.ClientSize = New System.Drawing.Size(530, 168)
        Me.Controls.Add(Me.txtEmployeeId)
        Me.Controls.Add(Me.SwLabel2)
        Me.Controls.Add(Me.cmbColorScheme)
        Me.Controls.Add(Me.SwLabel1)
        Me.Name = "Preferences"
        Me.Text = "Preferences"
        Me.ZTableName = "preferences"
        Me.Controls.SetChildIndex(Me.SwLabel1, 0)
        Me.Controls.SetChildIndex(Me.cmbColorScheme, 0)
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.SwLabel2, 0)
        Me.Controls.SetChildIndex(Me.txtEmployeeId, 0)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
