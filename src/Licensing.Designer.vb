Partial Class Licensing
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    Private components As System.ComponentModel.IContainer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel2 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel3 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel4 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel5 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel6 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtFirstName As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtLastName As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtAddress1 As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtLicenseKey As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel7 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents pbLicense As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents txtServer As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel8 As Melralin.Solutions.swWindowControls.swLabel

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Licensing))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel2 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel3 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel4 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel5 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.SwLabel6 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.txtFirstName = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.txtLastName = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.txtAddress1 = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.txtLicenseKey = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.pbLicense = New Melralin.Solutions.swWindowControls.swButtonGeneric()
        Me.SwLabel7 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.txtServer = New Melralin.Solutions.swWindowControls.swTextBox()
        Me.SwLabel8 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Controls.Add(Me.pbLicense)
        Me.pnlStandard.Name = "pnlStandard"
        Me.pnlStandard.Size = New System.Drawing.Size(80, 512)
        Me.pnlStandard.Controls.SetChildIndex(Me.pbLicense, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.swButtonClose, 0)
        '
        'swButtonClose
        '
        Me.swButtonClose.Name = "swButtonClose"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(248, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(182, 63)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Location = New System.Drawing.Point(88, 96)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(528, 72)
        Me.SwLabel1.TabIndex = 5
        Me.SwLabel1.Text = "Thank you for evaluating ChiroWrite.  The next generation of EMR and Report Writi" & _
        "ng.  This evaluaion version is complete in functionality.  It is however limited" & _
        " to 10 patients that may be entered into the" & _
        " system.  Simply press ""Close"" to continue."
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SwLabel2
        '
        Me.SwLabel2.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel2.Location = New System.Drawing.Point(88, 176)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(528, 56)
        Me.SwLabel2.TabIndex = 6
        Me.SwLabel2.Text = "To activate ChiroWrite without any limitations, the software needs to be register" & _
        "ed and a valid license key input into the system.  Please provide the following " & _
        "information to Melralin Solutions to obtain a valid license key. "
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SwLabel3
        '
        Me.SwLabel3.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel3.Location = New System.Drawing.Point(96, 344)
        Me.SwLabel3.Name = "SwLabel3"
        Me.SwLabel3.TabIndex = 7
        Me.SwLabel3.Text = "First Name:"
        Me.SwLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SwLabel4
        '
        Me.SwLabel4.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel4.Location = New System.Drawing.Point(96, 376)
        Me.SwLabel4.Name = "SwLabel4"
        Me.SwLabel4.TabIndex = 8
        Me.SwLabel4.Text = "Last Name:"
        Me.SwLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SwLabel5
        '
        Me.SwLabel5.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel5.Location = New System.Drawing.Point(96, 408)
        Me.SwLabel5.Name = "SwLabel5"
        Me.SwLabel5.TabIndex = 9
        Me.SwLabel5.Text = "Address 1:"
        Me.SwLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SwLabel6
        '
        Me.SwLabel6.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel6.Location = New System.Drawing.Point(96, 480)
        Me.SwLabel6.Name = "SwLabel6"
        Me.SwLabel6.TabIndex = 10
        Me.SwLabel6.Text = "License Key:"
        Me.SwLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFirstName
        '
        Me.txtFirstName.Enabled = False
        Me.txtFirstName.Location = New System.Drawing.Point(216, 344)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(272, 24)
        Me.txtFirstName.TabIndex = 11
        Me.txtFirstName.Text = ""
        Me.txtFirstName.Z_Val_FieldReference = Nothing
        Me.txtFirstName.Z_Val_MaskEdit = ""
        Me.txtFirstName.Z_Val_RegExPattern = CType(0, Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes)
        Me.txtFirstName.Z_Val_Required = False
        Me.txtFirstName.Z_Val_ShowErrorIcon = False
        Me.txtFirstName.Z_Val_ValidationMode = CType(0, Melralin.Solutions.swWindowControls.swTextBox.ValidationModes)
        Me.txtFirstName.Z_Val_ValidText = Nothing
        Me.txtFirstName.ZColumnName = Nothing
        Me.txtFirstName.ZControlId = 0
        Me.txtFirstName.ZDataType = Nothing
        Me.txtFirstName.ZIsKey = False
        Me.txtFirstName.ZNotesMiscKey = False
        Me.txtFirstName.ZScreenPartId = 0
        Me.txtFirstName.ZTableName = Nothing
        '
        'txtLastName
        '
        Me.txtLastName.Enabled = False
        Me.txtLastName.Location = New System.Drawing.Point(216, 376)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(272, 24)
        Me.txtLastName.TabIndex = 12
        Me.txtLastName.Text = ""
        Me.txtLastName.Z_Val_FieldReference = Nothing
        Me.txtLastName.Z_Val_MaskEdit = ""
        Me.txtLastName.Z_Val_RegExPattern = CType(0, Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes)
        Me.txtLastName.Z_Val_Required = False
        Me.txtLastName.Z_Val_ShowErrorIcon = False
        Me.txtLastName.Z_Val_ValidationMode = CType(0, Melralin.Solutions.swWindowControls.swTextBox.ValidationModes)
        Me.txtLastName.Z_Val_ValidText = Nothing
        Me.txtLastName.ZColumnName = Nothing
        Me.txtLastName.ZControlId = 0
        Me.txtLastName.ZDataType = Nothing
        Me.txtLastName.ZIsKey = False
        Me.txtLastName.ZNotesMiscKey = False
        Me.txtLastName.ZScreenPartId = 0
        Me.txtLastName.ZTableName = Nothing
        '
        'txtAddress1
        '
        Me.txtAddress1.Enabled = False
        Me.txtAddress1.Location = New System.Drawing.Point(216, 408)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(272, 24)
        Me.txtAddress1.TabIndex = 13
        Me.txtAddress1.Text = ""
        Me.txtAddress1.Z_Val_FieldReference = Nothing
        Me.txtAddress1.Z_Val_MaskEdit = ""
        Me.txtAddress1.Z_Val_RegExPattern = CType(0, Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes)
        Me.txtAddress1.Z_Val_Required = False
        Me.txtAddress1.Z_Val_ShowErrorIcon = False
        Me.txtAddress1.Z_Val_ValidationMode = CType(0, Melralin.Solutions.swWindowControls.swTextBox.ValidationModes)
        Me.txtAddress1.Z_Val_ValidText = Nothing
        Me.txtAddress1.ZColumnName = Nothing
        Me.txtAddress1.ZControlId = 0
        Me.txtAddress1.ZDataType = Nothing
        Me.txtAddress1.ZIsKey = False
        Me.txtAddress1.ZNotesMiscKey = False
        Me.txtAddress1.ZScreenPartId = 0
        Me.txtAddress1.ZTableName = Nothing
        '
        'txtLicenseKey
        '
        Me.txtLicenseKey.Location = New System.Drawing.Point(216, 480)
        Me.txtLicenseKey.Name = "txtLicenseKey"
        Me.txtLicenseKey.Size = New System.Drawing.Size(272, 24)
        Me.txtLicenseKey.TabIndex = 14
        Me.txtLicenseKey.Text = ""
        Me.txtLicenseKey.Z_Val_FieldReference = Nothing
        Me.txtLicenseKey.Z_Val_MaskEdit = ""
        Me.txtLicenseKey.Z_Val_RegExPattern = CType(0, Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes)
        Me.txtLicenseKey.Z_Val_Required = False
        Me.txtLicenseKey.Z_Val_ShowErrorIcon = False
        Me.txtLicenseKey.Z_Val_ValidationMode = CType(0, Melralin.Solutions.swWindowControls.swTextBox.ValidationModes)
        Me.txtLicenseKey.Z_Val_ValidText = Nothing
        Me.txtLicenseKey.ZColumnName = Nothing
        Me.txtLicenseKey.ZControlId = 0
        Me.txtLicenseKey.ZDataType = Nothing
        Me.txtLicenseKey.ZIsKey = False
        Me.txtLicenseKey.ZNotesMiscKey = False
        Me.txtLicenseKey.ZScreenPartId = 0
        Me.txtLicenseKey.ZTableName = Nothing
        '
        'pbLicense
        '
        Me.pbLicense.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbLicense.Location = New System.Drawing.Point(8, 104)
        Me.pbLicense.Name = "pbLicense"
        Me.pbLicense.TabIndex = 1
        Me.pbLicense.Text = "Update License"
        '
        'SwLabel7
        '
        Me.SwLabel7.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel7.Location = New System.Drawing.Point(88, 248)
        Me.SwLabel7.Name = "SwLabel7"
        Me.SwLabel7.Size = New System.Drawing.Size(528, 72)
        Me.SwLabel7.TabIndex = 15
        Me.SwLabel7.Text = "Note:  You will need to configure a Provider and an Office before registering Chi" & _
        "roWrite.  If this information changes in the future, you will need to obtain a n" & _
        "ew license Key.  These options are located under the Administration menu.  This " & _
        "licensing window can be found under the About menu."
        Me.SwLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtServer
        '
        Me.txtServer.Enabled = False
        Me.txtServer.Location = New System.Drawing.Point(216, 440)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(272, 24)
        Me.txtServer.TabIndex = 17
        Me.txtServer.Text = ""
        Me.txtServer.Z_Val_FieldReference = Nothing
        Me.txtServer.Z_Val_MaskEdit = ""
        Me.txtServer.Z_Val_RegExPattern = CType(0, Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes)
        Me.txtServer.Z_Val_Required = False
        Me.txtServer.Z_Val_ShowErrorIcon = False
        Me.txtServer.Z_Val_ValidationMode = CType(0, Melralin.Solutions.swWindowControls.swTextBox.ValidationModes)
        Me.txtServer.Z_Val_ValidText = Nothing
        Me.txtServer.ZColumnName = Nothing
        Me.txtServer.ZControlId = 0
        Me.txtServer.ZDataType = Nothing
        Me.txtServer.ZIsKey = False
        Me.txtServer.ZNotesMiscKey = False
        Me.txtServer.ZScreenPartId = 0
        Me.txtServer.ZTableName = Nothing
        '
        'SwLabel8
        '
        Me.SwLabel8.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel8.Location = New System.Drawing.Point(96, 440)
        Me.SwLabel8.Name = "SwLabel8"
        Me.SwLabel8.TabIndex = 16
        Me.SwLabel8.Text = "Server:"
        Me.SwLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Licensing
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 17)
        Me.ClientSize = New System.Drawing.Size(626, 512)
        Me.Controls.Add(Me.txtServer)
        Me.Controls.Add(Me.SwLabel8)
        Me.Controls.Add(Me.SwLabel7)
        Me.Controls.Add(Me.txtLicenseKey)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.SwLabel6)
        Me.Controls.Add(Me.SwLabel5)
        Me.Controls.Add(Me.SwLabel4)
        Me.Controls.Add(Me.SwLabel3)
        Me.Controls.Add(Me.SwLabel2)
        Me.Controls.Add(Me.SwLabel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "Licensing"
        Me.Text = "Licensing"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.PictureBox1, 0)
        Me.Controls.SetChildIndex(Me.SwLabel1, 0)
        Me.Controls.SetChildIndex(Me.SwLabel2, 0)
        Me.Controls.SetChildIndex(Me.SwLabel3, 0)
        Me.Controls.SetChildIndex(Me.SwLabel4, 0)
        Me.Controls.SetChildIndex(Me.SwLabel5, 0)
        Me.Controls.SetChildIndex(Me.SwLabel6, 0)
        Me.Controls.SetChildIndex(Me.txtFirstName, 0)
        Me.Controls.SetChildIndex(Me.txtLastName, 0)
        Me.Controls.SetChildIndex(Me.txtAddress1, 0)
        Me.Controls.SetChildIndex(Me.txtLicenseKey, 0)
        Me.Controls.SetChildIndex(Me.SwLabel7, 0)
        Me.Controls.SetChildIndex(Me.SwLabel8, 0)
        Me.Controls.SetChildIndex(Me.txtServer, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
