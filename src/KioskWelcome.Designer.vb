<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KioskWelcome
    Inherits Melralin.Solutions.swfrmWfStandard.swfrmWfStandard

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnClearLast As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btnStartOver As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn0 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn9 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn8 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn7 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn6 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn5 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn4 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn3 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn2 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btn1 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents lblWelcome As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents pbEnterPhone As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents pbEnterPIN As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents txtPIN As C1.Win.C1Input.C1TextBox
    Friend WithEvents pnlKeypad As System.Windows.Forms.Panel
    Friend WithEvents btnCheckIn As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btnCancel As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents picWelcome As System.Windows.Forms.PictureBox
    Friend WithEvents txtPhoneFormatter As C1.Win.C1Input.C1TextBox
    Friend WithEvents btnLanguagePref As Melralin.Solutions.swWindowControls.swButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picWelcome = New System.Windows.Forms.PictureBox
        Me.lblWelcome = New Melralin.Solutions.swWindowControls.swLabel
        Me.btnCheckIn = New Melralin.Solutions.swWindowControls.swButton
        Me.btnClearLast = New Melralin.Solutions.swWindowControls.swButton
        Me.btnStartOver = New Melralin.Solutions.swWindowControls.swButton
        Me.btn0 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn9 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn8 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn7 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn6 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn5 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn4 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn3 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn2 = New Melralin.Solutions.swWindowControls.swButton
        Me.btn1 = New Melralin.Solutions.swWindowControls.swButton
        Me.pbEnterPhone = New Melralin.Solutions.swWindowControls.swButton
        Me.txtPhone = New C1.Win.C1Input.C1TextBox
        Me.pbEnterPIN = New Melralin.Solutions.swWindowControls.swButton
        Me.txtPIN = New C1.Win.C1Input.C1TextBox
        Me.pnlKeypad = New System.Windows.Forms.Panel
        Me.btnCancel = New Melralin.Solutions.swWindowControls.swButton
        Me.txtPhoneFormatter = New C1.Win.C1Input.C1TextBox
        Me.btnLanguagePref = New Melralin.Solutions.swWindowControls.swButton
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWelcome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPIN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlKeypad.SuspendLayout()
        CType(Me.txtPhoneFormatter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picWelcome
        '
        Me.picWelcome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picWelcome.BackColor = System.Drawing.Color.White
        Me.picWelcome.Location = New System.Drawing.Point(8, 8)
        Me.picWelcome.Name = "picWelcome"
        Me.picWelcome.Size = New System.Drawing.Size(1008, 232)
        Me.picWelcome.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picWelcome.TabIndex = 0
        Me.picWelcome.TabStop = False
        '
        'lblWelcome
        '
        Me.lblWelcome.BackColor = System.Drawing.Color.Transparent
        Me.lblWelcome.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWelcome.Location = New System.Drawing.Point(16, 248)
        Me.lblWelcome.Name = "lblWelcome"
        Me.lblWelcome.Size = New System.Drawing.Size(1000, 112)
        Me.lblWelcome.TabIndex = 1
        Me.lblWelcome.Text = "Welcome to the patient checkin station.  Please scan your card or enter your phon" & _
            "e number and pin."
        Me.lblWelcome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblWelcome.ZControlId = 0
        '
        'btnCheckIn
        '
        Me.btnCheckIn.BackColor = System.Drawing.Color.GreenYellow
        Me.btnCheckIn.Location = New System.Drawing.Point(192, 552)
        Me.btnCheckIn.Name = "btnCheckIn"
        Me.btnCheckIn.Size = New System.Drawing.Size(336, 80)
        Me.btnCheckIn.TabIndex = 25
        Me.btnCheckIn.Text = "Check In"
        Me.btnCheckIn.UseVisualStyleBackColor = False
        Me.btnCheckIn.ZControlId = CType(148, Long)
        '
        'btnClearLast
        '
        Me.btnClearLast.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClearLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearLast.Location = New System.Drawing.Point(16, 272)
        Me.btnClearLast.Name = "btnClearLast"
        Me.btnClearLast.Size = New System.Drawing.Size(88, 80)
        Me.btnClearLast.TabIndex = 37
        Me.btnClearLast.Text = "Clear Last"
        Me.btnClearLast.ZControlId = CType(150, Long)
        '
        'btnStartOver
        '
        Me.btnStartOver.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStartOver.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartOver.Location = New System.Drawing.Point(224, 272)
        Me.btnStartOver.Name = "btnStartOver"
        Me.btnStartOver.Size = New System.Drawing.Size(88, 80)
        Me.btnStartOver.TabIndex = 36
        Me.btnStartOver.Text = "Start Over"
        Me.btnStartOver.ZControlId = CType(151, Long)
        '
        'btn0
        '
        Me.btn0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Location = New System.Drawing.Point(120, 272)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(88, 80)
        Me.btn0.TabIndex = 35
        Me.btn0.Text = "0"
        Me.btn0.ZControlId = CType(0, Long)
        '
        'btn9
        '
        Me.btn9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Location = New System.Drawing.Point(224, 184)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(88, 80)
        Me.btn9.TabIndex = 34
        Me.btn9.Text = "9"
        Me.btn9.ZControlId = CType(0, Long)
        '
        'btn8
        '
        Me.btn8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(120, 184)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(88, 80)
        Me.btn8.TabIndex = 33
        Me.btn8.Text = "8"
        Me.btn8.ZControlId = CType(0, Long)
        '
        'btn7
        '
        Me.btn7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Location = New System.Drawing.Point(16, 184)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(88, 80)
        Me.btn7.TabIndex = 32
        Me.btn7.Text = "7"
        Me.btn7.ZControlId = CType(0, Long)
        '
        'btn6
        '
        Me.btn6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(224, 96)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(88, 80)
        Me.btn6.TabIndex = 31
        Me.btn6.Text = "6"
        Me.btn6.ZControlId = CType(0, Long)
        '
        'btn5
        '
        Me.btn5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(120, 96)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(88, 80)
        Me.btn5.TabIndex = 30
        Me.btn5.Text = "5"
        Me.btn5.ZControlId = CType(0, Long)
        '
        'btn4
        '
        Me.btn4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(16, 96)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(88, 80)
        Me.btn4.TabIndex = 29
        Me.btn4.Text = "4"
        Me.btn4.ZControlId = CType(0, Long)
        '
        'btn3
        '
        Me.btn3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(224, 8)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(88, 80)
        Me.btn3.TabIndex = 28
        Me.btn3.Text = "3"
        Me.btn3.ZControlId = CType(0, Long)
        '
        'btn2
        '
        Me.btn2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(120, 8)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(88, 80)
        Me.btn2.TabIndex = 27
        Me.btn2.Text = "2"
        Me.btn2.ZControlId = CType(0, Long)
        '
        'btn1
        '
        Me.btn1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(16, 8)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(88, 80)
        Me.btn1.TabIndex = 26
        Me.btn1.Text = "1"
        Me.btn1.ZControlId = CType(0, Long)
        '
        'pbEnterPhone
        '
        Me.pbEnterPhone.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbEnterPhone.Location = New System.Drawing.Point(104, 368)
        Me.pbEnterPhone.Name = "pbEnterPhone"
        Me.pbEnterPhone.Size = New System.Drawing.Size(232, 56)
        Me.pbEnterPhone.TabIndex = 38
        Me.pbEnterPhone.Text = "Press to enter Phone Number"
        Me.pbEnterPhone.UseVisualStyleBackColor = False
        Me.pbEnterPhone.ZControlId = CType(145, Long)
        '
        'txtPhone
        '
        Me.txtPhone.EditMask = "(000) 000-0000"
        Me.txtPhone.Enabled = False
        Me.txtPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.Location = New System.Drawing.Point(360, 376)
        Me.txtPhone.MaskInfo.SaveLiterals = False
        Me.txtPhone.MaxLength = 10
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(264, 44)
        Me.txtPhone.TabIndex = 40
        Me.txtPhone.Tag = Nothing
        '
        'pbEnterPIN
        '
        Me.pbEnterPIN.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbEnterPIN.Location = New System.Drawing.Point(104, 432)
        Me.pbEnterPIN.Name = "pbEnterPIN"
        Me.pbEnterPIN.Size = New System.Drawing.Size(232, 56)
        Me.pbEnterPIN.TabIndex = 41
        Me.pbEnterPIN.Text = "Press to enter PIN"
        Me.pbEnterPIN.UseVisualStyleBackColor = False
        Me.pbEnterPIN.ZControlId = CType(146, Long)
        '
        'txtPIN
        '
        Me.txtPIN.Enabled = False
        Me.txtPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPIN.Location = New System.Drawing.Point(360, 440)
        Me.txtPIN.MaskInfo.SaveLiterals = False
        Me.txtPIN.MaxLength = 4
        Me.txtPIN.Name = "txtPIN"
        Me.txtPIN.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPIN.Size = New System.Drawing.Size(72, 44)
        Me.txtPIN.TabIndex = 42
        Me.txtPIN.Tag = Nothing
        '
        'pnlKeypad
        '
        Me.pnlKeypad.BackColor = System.Drawing.Color.SteelBlue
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
        Me.pnlKeypad.Location = New System.Drawing.Point(648, 360)
        Me.pnlKeypad.Name = "pnlKeypad"
        Me.pnlKeypad.Size = New System.Drawing.Size(328, 360)
        Me.pnlKeypad.TabIndex = 43
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.LightSalmon
        Me.btnCancel.Location = New System.Drawing.Point(192, 648)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(336, 72)
        Me.btnCancel.TabIndex = 44
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        Me.btnCancel.ZControlId = CType(149, Long)
        '
        'txtPhoneFormatter
        '
        Me.txtPhoneFormatter.EditMask = "(000) 000-0000"
        Me.txtPhoneFormatter.Enabled = False
        Me.txtPhoneFormatter.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhoneFormatter.Location = New System.Drawing.Point(88, 504)
        Me.txtPhoneFormatter.MaskInfo.SaveLiterals = False
        Me.txtPhoneFormatter.MaxLength = 10
        Me.txtPhoneFormatter.Name = "txtPhoneFormatter"
        Me.txtPhoneFormatter.Size = New System.Drawing.Size(184, 44)
        Me.txtPhoneFormatter.TabIndex = 45
        Me.txtPhoneFormatter.Tag = Nothing
        Me.txtPhoneFormatter.Visible = False
        '
        'btnLanguagePref
        '
        Me.btnLanguagePref.BackColor = System.Drawing.Color.Azure
        Me.btnLanguagePref.Location = New System.Drawing.Point(900, 22)
        Me.btnLanguagePref.Name = "btnLanguagePref"
        Me.btnLanguagePref.Size = New System.Drawing.Size(101, 71)
        Me.btnLanguagePref.TabIndex = 48
        Me.btnLanguagePref.Text = "English"
        Me.btnLanguagePref.UseVisualStyleBackColor = False
        Me.btnLanguagePref.Visible = False
        Me.btnLanguagePref.ZControlId = CType(0, Long)
        '
        'KioskWelcome
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 19)
        Me.ClientSize = New System.Drawing.Size(1024, 720)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnLanguagePref)
        Me.Controls.Add(Me.txtPhoneFormatter)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.pnlKeypad)
        Me.Controls.Add(Me.txtPIN)
        Me.Controls.Add(Me.pbEnterPIN)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.pbEnterPhone)
        Me.Controls.Add(Me.btnCheckIn)
        Me.Controls.Add(Me.lblWelcome)
        Me.Controls.Add(Me.picWelcome)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "KioskWelcome"
        Me.Text = "KioskWelcome"
        Me.Controls.SetChildIndex(Me.picWelcome, 0)
        Me.Controls.SetChildIndex(Me.lblWelcome, 0)
        Me.Controls.SetChildIndex(Me.btnCheckIn, 0)
        Me.Controls.SetChildIndex(Me.pbEnterPhone, 0)
        Me.Controls.SetChildIndex(Me.txtPhone, 0)
        Me.Controls.SetChildIndex(Me.pbEnterPIN, 0)
        Me.Controls.SetChildIndex(Me.txtPIN, 0)
        Me.Controls.SetChildIndex(Me.pnlKeypad, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.txtPhoneFormatter, 0)
        Me.Controls.SetChildIndex(Me.btnLanguagePref, 0)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWelcome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPIN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlKeypad.ResumeLayout(False)
        CType(Me.txtPhoneFormatter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
