<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class PasswordChange
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents SwLabel3 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel2 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtOldPassword As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwButtonGeneric1 As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents txtVerifyPassword As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtNewPassword As Melralin.Solutions.swWindowControls.swTextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtVerifyPassword = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel3 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtNewPassword = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel2 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtOldPassword = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwButtonGeneric1 = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Controls.Add(Me.SwButtonGeneric1)
        Me.pnlStandard.Name = "pnlStandard"
        Me.pnlStandard.Size = New System.Drawing.Size(80, 160)
        Me.pnlStandard.Controls.SetChildIndex(Me.SwButtonGeneric1, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.swButtonClose, 0)
        '
        'swButtonClose
        '
        Me.swButtonClose.Name = "swButtonClose"
        '
        'txtVerifyPassword
        '
        Me.txtVerifyPassword.Location = New System.Drawing.Point(208, 80)
        Me.txtVerifyPassword.Name = "txtVerifyPassword"
        Me.txtVerifyPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtVerifyPassword.Size = New System.Drawing.Size(176, 24)
        Me.txtVerifyPassword.TabIndex = 12
        Me.txtVerifyPassword.Text = ""
        Me.txtVerifyPassword.Z_Val_FieldReference = Nothing
        Me.txtVerifyPassword.Z_Val_MaskEdit = ""
        Me.txtVerifyPassword.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtVerifyPassword.Z_Val_Required = False
        Me.txtVerifyPassword.Z_Val_ShowErrorIcon = False
        Me.txtVerifyPassword.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtVerifyPassword.Z_Val_ValidText = Nothing
        Me.txtVerifyPassword.ZColumnName = Nothing
        Me.txtVerifyPassword.ZControlId = 0
        Me.txtVerifyPassword.ZDataType = Nothing
        Me.txtVerifyPassword.ZIsKey = False
        Me.txtVerifyPassword.ZNotesMiscKey = False
        Me.txtVerifyPassword.ZScreenPartId = 0
        Me.txtVerifyPassword.ZTableName = Nothing
        '
        'SwLabel3
        '
        Me.SwLabel3.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel3.Location = New System.Drawing.Point(88, 80)
        Me.SwLabel3.Name = "SwLabel3"
        Me.SwLabel3.Size = New System.Drawing.Size(128, 23)
        Me.SwLabel3.TabIndex = 11
        Me.SwLabel3.Text = "Verify Password:"
        Me.SwLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNewPassword
        '
        Me.txtNewPassword.Location = New System.Drawing.Point(208, 48)
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPassword.Size = New System.Drawing.Size(176, 24)
        Me.txtNewPassword.TabIndex = 10
        Me.txtNewPassword.Text = ""
        Me.txtNewPassword.Z_Val_FieldReference = Nothing
        Me.txtNewPassword.Z_Val_MaskEdit = ""
        Me.txtNewPassword.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtNewPassword.Z_Val_Required = False
        Me.txtNewPassword.Z_Val_ShowErrorIcon = False
        Me.txtNewPassword.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtNewPassword.Z_Val_ValidText = Nothing
        Me.txtNewPassword.ZColumnName = Nothing
        Me.txtNewPassword.ZControlId = 0
        Me.txtNewPassword.ZDataType = Nothing
        Me.txtNewPassword.ZIsKey = False
        Me.txtNewPassword.ZNotesMiscKey = False
        Me.txtNewPassword.ZScreenPartId = 0
        Me.txtNewPassword.ZTableName = Nothing
        '
        'SwLabel2
        '
        Me.SwLabel2.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel2.Location = New System.Drawing.Point(88, 48)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(120, 23)
        Me.SwLabel2.TabIndex = 9
        Me.SwLabel2.Text = "New Password:"
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOldPassword
        '
        Me.txtOldPassword.Location = New System.Drawing.Point(208, 16)
        Me.txtOldPassword.Name = "txtOldPassword"
        Me.txtOldPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOldPassword.Size = New System.Drawing.Size(176, 24)
        Me.txtOldPassword.TabIndex = 8
        Me.txtOldPassword.Text = ""
        Me.txtOldPassword.Z_Val_FieldReference = Nothing
        Me.txtOldPassword.Z_Val_MaskEdit = ""
        Me.txtOldPassword.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtOldPassword.Z_Val_Required = False
        Me.txtOldPassword.Z_Val_ShowErrorIcon = False
        Me.txtOldPassword.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtOldPassword.Z_Val_ValidText = Nothing
        Me.txtOldPassword.ZColumnName = Nothing
        Me.txtOldPassword.ZControlId = 0
        Me.txtOldPassword.ZDataType = Nothing
        Me.txtOldPassword.ZIsKey = False
        Me.txtOldPassword.ZNotesMiscKey = False
        Me.txtOldPassword.ZScreenPartId = 0
        Me.txtOldPassword.ZTableName = Nothing
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Location = New System.Drawing.Point(88, 16)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(112, 23)
        Me.SwLabel1.TabIndex = 7
        Me.SwLabel1.Text = "Old Password:"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SwButtonGeneric1
        '
        Me.SwButtonGeneric1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SwButtonGeneric1.Location = New System.Drawing.Point(8, 88)
        Me.SwButtonGeneric1.Name = "SwButtonGeneric1"
        Me.SwButtonGeneric1.TabIndex = 1
        Me.SwButtonGeneric1.Text = "Update Pass"
        '
        'PasswordChange
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 17)
        Me.ClientSize = New System.Drawing.Size(394, 160)
        Me.Controls.Add(Me.txtVerifyPassword)
        Me.Controls.Add(Me.SwLabel3)
        Me.Controls.Add(Me.txtNewPassword)
        Me.Controls.Add(Me.SwLabel2)
        Me.Controls.Add(Me.txtOldPassword)
        Me.Controls.Add(Me.SwLabel1)
        Me.Name = "PasswordChange"
        Me.Text = "PasswordChange"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.SwLabel1, 0)
        Me.Controls.SetChildIndex(Me.txtOldPassword, 0)
        Me.Controls.SetChildIndex(Me.SwLabel2, 0)
        Me.Controls.SetChildIndex(Me.txtNewPassword, 0)
        Me.Controls.SetChildIndex(Me.SwLabel3, 0)
        Me.Controls.SetChildIndex(Me.txtVerifyPassword, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
