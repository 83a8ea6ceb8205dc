Partial Public Class KioskPassword
    Inherits Melralin.Solutions.swfrmBase.swfrmBase

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtVerifyPassword As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel3 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtNewPassword As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel2 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents pnlKeypad As System.Windows.Forms.Panel
    Friend WithEvents btn7 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn6 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn5 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn4 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn3 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn2 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn1 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btnClearLast As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btnStartOver As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn0 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn9 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn8 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblName As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents pbSave As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents pbCancel As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SwLabel4 As Melralin.Solutions.swWindowControls.swLabel

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtVerifyPassword = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel3 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtNewPassword = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel2 = New Melralin.Solutions.swWindowControls.swLabel
        Me.pnlKeypad = New System.Windows.Forms.Panel
        Me.btn7 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn6 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn5 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn4 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn3 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn2 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn1 = New Melralin.Solutions.swWindowControls.swButton
        Me.btnClearLast = New Melralin.Solutions.swWindowControls.swButton
        Me.btnStartOver = New Melralin.Solutions.swWindowControls.swButton
        Me.btn0 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn9 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn8 = New Melralin.Solutions.swWindowControls.swButton
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel
        Me.pbSave = New Melralin.Solutions.swWindowControls.swButton
        Me.pbCancel = New Melralin.Solutions.swWindowControls.swButton
        Me.lblName = New Melralin.Solutions.swWindowControls.swLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SwLabel4 = New Melralin.Solutions.swWindowControls.swLabel
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlKeypad.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtVerifyPassword
        '
        Me.txtVerifyPassword.BackColor = System.Drawing.Color.White
        Me.txtVerifyPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerifyPassword.Location = New System.Drawing.Point(264, 248)
        Me.txtVerifyPassword.Name = "txtVerifyPassword"
        Me.txtVerifyPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtVerifyPassword.ReadOnly = True
        Me.txtVerifyPassword.Size = New System.Drawing.Size(88, 35)
        Me.txtVerifyPassword.TabIndex = 16
        Me.txtVerifyPassword.Z_Val_FieldReference = Nothing
        Me.txtVerifyPassword.Z_Val_MaskEdit = ""
        Me.txtVerifyPassword.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.Regular_Expression_Patterns_Disabled
        Me.txtVerifyPassword.Z_Val_Required = False
        Me.txtVerifyPassword.Z_Val_ShowErrorIcon = False
        Me.txtVerifyPassword.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.Validation_Disabled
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
        Me.SwLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel3.Location = New System.Drawing.Point(48, 256)
        Me.SwLabel3.Name = "SwLabel3"
        Me.SwLabel3.Size = New System.Drawing.Size(208, 23)
        Me.SwLabel3.TabIndex = 15
        Me.SwLabel3.Text = "Verify Password:"
        Me.SwLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel3.ZControlId = 237
        '
        'txtNewPassword
        '
        Me.txtNewPassword.BackColor = System.Drawing.Color.White
        Me.txtNewPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewPassword.Location = New System.Drawing.Point(264, 200)
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPassword.ReadOnly = True
        Me.txtNewPassword.Size = New System.Drawing.Size(88, 35)
        Me.txtNewPassword.TabIndex = 14
        Me.txtNewPassword.Z_Val_FieldReference = Nothing
        Me.txtNewPassword.Z_Val_MaskEdit = ""
        Me.txtNewPassword.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.Regular_Expression_Patterns_Disabled
        Me.txtNewPassword.Z_Val_Required = False
        Me.txtNewPassword.Z_Val_ShowErrorIcon = False
        Me.txtNewPassword.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.Validation_Disabled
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
        Me.SwLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel2.Location = New System.Drawing.Point(48, 208)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(192, 23)
        Me.SwLabel2.TabIndex = 13
        Me.SwLabel2.Text = "New Password:"
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel2.ZControlId = 236
        '
        'pnlKeypad
        '
        Me.pnlKeypad.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlKeypad.Controls.Add(Me.btn7)
        Me.pnlKeypad.Controls.Add(Me.btn6)
        Me.pnlKeypad.Controls.Add(Me.btn5)
        Me.pnlKeypad.Controls.Add(Me.btn4)
        Me.pnlKeypad.Controls.Add(Me.btn3)
        Me.pnlKeypad.Controls.Add(Me.btn2)
        Me.pnlKeypad.Controls.Add(Me.btn1)
        Me.pnlKeypad.Controls.Add(Me.btnClearLast)
        Me.pnlKeypad.Controls.Add(Me.btnStartOver)
        Me.pnlKeypad.Controls.Add(Me.btn0)
        Me.pnlKeypad.Controls.Add(Me.btn9)
        Me.pnlKeypad.Controls.Add(Me.btn8)
        Me.pnlKeypad.Location = New System.Drawing.Point(392, 80)
        Me.pnlKeypad.Name = "pnlKeypad"
        Me.pnlKeypad.Size = New System.Drawing.Size(296, 296)
        Me.pnlKeypad.TabIndex = 44
        '
        'btn7
        '
        Me.btn7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Location = New System.Drawing.Point(16, 152)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(72, 56)
        Me.btn7.TabIndex = 32
        Me.btn7.Text = "7"
        Me.btn7.ZControlId = 0
        '
        'btn6
        '
        Me.btn6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(208, 80)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(72, 56)
        Me.btn6.TabIndex = 31
        Me.btn6.Text = "6"
        Me.btn6.ZControlId = 0
        '
        'btn5
        '
        Me.btn5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(112, 80)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(72, 56)
        Me.btn5.TabIndex = 30
        Me.btn5.Text = "5"
        Me.btn5.ZControlId = 0
        '
        'btn4
        '
        Me.btn4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(16, 80)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(72, 56)
        Me.btn4.TabIndex = 29
        Me.btn4.Text = "4"
        Me.btn4.ZControlId = 0
        '
        'btn3
        '
        Me.btn3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(208, 8)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(72, 56)
        Me.btn3.TabIndex = 28
        Me.btn3.Text = "3"
        Me.btn3.ZControlId = 0
        '
        'btn2
        '
        Me.btn2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(112, 8)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(72, 56)
        Me.btn2.TabIndex = 27
        Me.btn2.Text = "2"
        Me.btn2.ZControlId = 0
        '
        'btn1
        '
        Me.btn1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(16, 8)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(72, 56)
        Me.btn1.TabIndex = 26
        Me.btn1.Text = "1"
        Me.btn1.ZControlId = 0
        '
        'btnClearLast
        '
        Me.btnClearLast.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClearLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearLast.Location = New System.Drawing.Point(16, 224)
        Me.btnClearLast.Name = "btnClearLast"
        Me.btnClearLast.Size = New System.Drawing.Size(72, 56)
        Me.btnClearLast.TabIndex = 37
        Me.btnClearLast.Text = "Clear Last"
        Me.btnClearLast.ZControlId = 150
        '
        'btnStartOver
        '
        Me.btnStartOver.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStartOver.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartOver.Location = New System.Drawing.Point(208, 224)
        Me.btnStartOver.Name = "btnStartOver"
        Me.btnStartOver.Size = New System.Drawing.Size(72, 56)
        Me.btnStartOver.TabIndex = 36
        Me.btnStartOver.Text = "Start Over"
        Me.btnStartOver.ZControlId = 151
        '
        'btn0
        '
        Me.btn0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Location = New System.Drawing.Point(112, 224)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(72, 56)
        Me.btn0.TabIndex = 35
        Me.btn0.Text = "0"
        Me.btn0.ZControlId = 0
        '
        'btn9
        '
        Me.btn9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Location = New System.Drawing.Point(208, 152)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(72, 56)
        Me.btn9.TabIndex = 34
        Me.btn9.Text = "9"
        Me.btn9.ZControlId = 0
        '
        'btn8
        '
        Me.btn8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(112, 152)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(72, 56)
        Me.btn8.TabIndex = 33
        Me.btn8.Text = "8"
        Me.btn8.ZControlId = 0
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel1.Location = New System.Drawing.Point(48, 72)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(328, 112)
        Me.SwLabel1.TabIndex = 45
        Me.SwLabel1.Text = "Please create a 4 digit password that will be used in the future to check-in to o" & _
            "ur office."
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel1.ZControlId = 235
        '
        'pbSave
        '
        Me.pbSave.Location = New System.Drawing.Point(64, 304)
        Me.pbSave.Name = "pbSave"
        Me.pbSave.Size = New System.Drawing.Size(112, 72)
        Me.pbSave.TabIndex = 46
        Me.pbSave.Text = "Save"
        Me.pbSave.ZControlId = 238
        '
        'pbCancel
        '
        Me.pbCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.pbCancel.Location = New System.Drawing.Point(240, 304)
        Me.pbCancel.Name = "pbCancel"
        Me.pbCancel.Size = New System.Drawing.Size(112, 72)
        Me.pbCancel.TabIndex = 47
        Me.pbCancel.Text = "Cancel"
        Me.pbCancel.ZControlId = 149
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.Transparent
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblName.Location = New System.Drawing.Point(48, 16)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(648, 48)
        Me.lblName.TabIndex = 48
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblName.ZControlId = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.SwLabel3)
        Me.Panel1.Controls.Add(Me.txtVerifyPassword)
        Me.Panel1.Controls.Add(Me.SwLabel1)
        Me.Panel1.Controls.Add(Me.pnlKeypad)
        Me.Panel1.Controls.Add(Me.txtNewPassword)
        Me.Panel1.Controls.Add(Me.lblName)
        Me.Panel1.Controls.Add(Me.pbCancel)
        Me.Panel1.Controls.Add(Me.SwLabel2)
        Me.Panel1.Controls.Add(Me.pbSave)
        Me.Panel1.Location = New System.Drawing.Point(56, 112)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(744, 408)
        Me.Panel1.TabIndex = 49
        '
        'SwLabel4
        '
        Me.SwLabel4.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.SwLabel4.Location = New System.Drawing.Point(64, 40)
        Me.SwLabel4.Name = "SwLabel4"
        Me.SwLabel4.Size = New System.Drawing.Size(736, 48)
        Me.SwLabel4.TabIndex = 50
        Me.SwLabel4.Text = "Create / Update Password"
        Me.SwLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.SwLabel4.ZControlId = 234
        '
        'KioskPassword
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 19)
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(858, 608)
        Me.ControlBox = False
        Me.Controls.Add(Me.SwLabel4)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "KioskPassword"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kiosk Password"
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.SwLabel4, 0)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlKeypad.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
