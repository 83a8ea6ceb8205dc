Partial Class RequestDemoKey
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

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

    Friend WithEvents txtLastName As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtAddress1 As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents pbLicense As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents txtFirstName As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel2 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel12 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel6 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel8 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtAddress2 As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtCity As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtState As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtZip As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtPhone As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtLicenceStatus As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtProviderName As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtEmail As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents lblOffice As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblFirstName As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblLastName As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblAddress As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblEval As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblPhone As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblState As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblZip As Melralin.Solutions.swWindowControls.swLabel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RequestDemoKey))
        Me.lblEval = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblOffice = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblLastName = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblAddress = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtProviderName = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtLastName = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtAddress1 = New Melralin.Solutions.swWindowControls.swTextBox
        Me.pbLicense = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.txtAddress2 = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtFirstName = New Melralin.Solutions.swWindowControls.swTextBox
        Me.lblFirstName = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel2 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtCity = New Melralin.Solutions.swWindowControls.swTextBox
        Me.lblState = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtState = New Melralin.Solutions.swWindowControls.swTextBox
        Me.lblZip = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtZip = New Melralin.Solutions.swWindowControls.swTextBox
        Me.lblPhone = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtPhone = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel12 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtEmail = New Melralin.Solutions.swWindowControls.swTextBox
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.txtLicenceStatus = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel6 = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel8 = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel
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
        'lblEval
        '
        Me.lblEval.BackColor = System.Drawing.Color.Transparent
        Me.lblEval.Location = New System.Drawing.Point(88, 68)
        Me.lblEval.Name = "lblEval"
        Me.lblEval.Size = New System.Drawing.Size(536, 76)
        Me.lblEval.TabIndex = 5
        Me.lblEval.Text = "Thank you for evaluating ChiroWrite.  The next generation of EHR and Report Writi" & _
            "ng.  This version is complete in functionality.  It is however limited to 30 day" & _
            "s and 10 patients that may be entered into the system."
        Me.lblEval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOffice
        '
        Me.lblOffice.BackColor = System.Drawing.Color.Transparent
        Me.lblOffice.Location = New System.Drawing.Point(80, 228)
        Me.lblOffice.Name = "lblOffice"
        Me.lblOffice.Size = New System.Drawing.Size(108, 23)
        Me.lblOffice.TabIndex = 0
        Me.lblOffice.Text = "Office Name:"
        Me.lblOffice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLastName
        '
        Me.lblLastName.BackColor = System.Drawing.Color.Transparent
        Me.lblLastName.Location = New System.Drawing.Point(80, 284)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(108, 23)
        Me.lblLastName.TabIndex = 4
        Me.lblLastName.Text = "Last Name:"
        Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddress
        '
        Me.lblAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress.Location = New System.Drawing.Point(80, 312)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(108, 23)
        Me.lblAddress.TabIndex = 6
        Me.lblAddress.Text = "Address:"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtProviderName
        '
        Me.txtProviderName.Enabled = False
        Me.txtProviderName.Location = New System.Drawing.Point(200, 228)
        Me.txtProviderName.MaxLength = 60
        Me.txtProviderName.Name = "txtProviderName"
        Me.txtProviderName.Size = New System.Drawing.Size(272, 24)
        Me.txtProviderName.TabIndex = 1
        Me.txtProviderName.Text = ""
        Me.txtProviderName.Z_Val_FieldReference = Nothing
        Me.txtProviderName.Z_Val_MaskEdit = ""
        Me.txtProviderName.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.noEntry
        Me.txtProviderName.Z_Val_Required = False
        Me.txtProviderName.Z_Val_ShowErrorIcon = False
        Me.txtProviderName.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.noEntry
        Me.txtProviderName.Z_Val_ValidText = Nothing
        Me.txtProviderName.ZColumnName = Nothing
        Me.txtProviderName.ZControlId = 0
        Me.txtProviderName.ZDataType = Nothing
        Me.txtProviderName.ZIsKey = False
        Me.txtProviderName.ZNotesMiscKey = False
        Me.txtProviderName.ZScreenPartId = 0
        Me.txtProviderName.ZTableName = Nothing
        '
        'txtLastName
        '
        Me.txtLastName.Enabled = False
        Me.txtLastName.Location = New System.Drawing.Point(200, 284)
        Me.txtLastName.MaxLength = 50
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(272, 24)
        Me.txtLastName.TabIndex = 5
        Me.txtLastName.Text = ""
        Me.txtLastName.Z_Val_FieldReference = Nothing
        Me.txtLastName.Z_Val_MaskEdit = ""
        Me.txtLastName.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.noEntry
        Me.txtLastName.Z_Val_Required = False
        Me.txtLastName.Z_Val_ShowErrorIcon = False
        Me.txtLastName.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.noEntry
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
        Me.txtAddress1.Location = New System.Drawing.Point(200, 312)
        Me.txtAddress1.MaxLength = 40
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(272, 24)
        Me.txtAddress1.TabIndex = 7
        Me.txtAddress1.Text = ""
        Me.txtAddress1.Z_Val_FieldReference = Nothing
        Me.txtAddress1.Z_Val_MaskEdit = ""
        Me.txtAddress1.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.noEntry
        Me.txtAddress1.Z_Val_Required = False
        Me.txtAddress1.Z_Val_ShowErrorIcon = False
        Me.txtAddress1.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.noEntry
        Me.txtAddress1.Z_Val_ValidText = Nothing
        Me.txtAddress1.ZColumnName = Nothing
        Me.txtAddress1.ZControlId = 0
        Me.txtAddress1.ZDataType = Nothing
        Me.txtAddress1.ZIsKey = False
        Me.txtAddress1.ZNotesMiscKey = False
        Me.txtAddress1.ZScreenPartId = 0
        Me.txtAddress1.ZTableName = Nothing
        '
        'pbLicense
        '
        Me.pbLicense.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbLicense.Location = New System.Drawing.Point(8, 104)
        Me.pbLicense.Name = "pbLicense"
        Me.pbLicense.TabIndex = 1
        Me.pbLicense.Text = "Update License"
        '
        'txtAddress2
        '
        Me.txtAddress2.Enabled = False
        Me.txtAddress2.Location = New System.Drawing.Point(200, 340)
        Me.txtAddress2.MaxLength = 40
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(272, 24)
        Me.txtAddress2.TabIndex = 8
        Me.txtAddress2.Text = ""
        Me.txtAddress2.Z_Val_FieldReference = Nothing
        Me.txtAddress2.Z_Val_MaskEdit = ""
        Me.txtAddress2.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.noEntry
        Me.txtAddress2.Z_Val_Required = False
        Me.txtAddress2.Z_Val_ShowErrorIcon = False
        Me.txtAddress2.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.noEntry
        Me.txtAddress2.Z_Val_ValidText = Nothing
        Me.txtAddress2.ZColumnName = Nothing
        Me.txtAddress2.ZControlId = 0
        Me.txtAddress2.ZDataType = Nothing
        Me.txtAddress2.ZIsKey = False
        Me.txtAddress2.ZNotesMiscKey = False
        Me.txtAddress2.ZScreenPartId = 0
        Me.txtAddress2.ZTableName = Nothing
        '
        'txtFirstName
        '
        Me.txtFirstName.Enabled = False
        Me.txtFirstName.Location = New System.Drawing.Point(200, 256)
        Me.txtFirstName.MaxLength = 50
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(272, 24)
        Me.txtFirstName.TabIndex = 3
        Me.txtFirstName.Text = ""
        Me.txtFirstName.Z_Val_FieldReference = Nothing
        Me.txtFirstName.Z_Val_MaskEdit = ""
        Me.txtFirstName.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.noEntry
        Me.txtFirstName.Z_Val_Required = False
        Me.txtFirstName.Z_Val_ShowErrorIcon = False
        Me.txtFirstName.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.noEntry
        Me.txtFirstName.Z_Val_ValidText = Nothing
        Me.txtFirstName.ZColumnName = Nothing
        Me.txtFirstName.ZControlId = 0
        Me.txtFirstName.ZDataType = Nothing
        Me.txtFirstName.ZIsKey = False
        Me.txtFirstName.ZNotesMiscKey = False
        Me.txtFirstName.ZScreenPartId = 0
        Me.txtFirstName.ZTableName = Nothing
        '
        'lblFirstName
        '
        Me.lblFirstName.BackColor = System.Drawing.Color.Transparent
        Me.lblFirstName.Location = New System.Drawing.Point(80, 256)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(108, 23)
        Me.lblFirstName.TabIndex = 2
        Me.lblFirstName.Text = "First Name:"
        Me.lblFirstName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SwLabel2
        '
        Me.SwLabel2.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel2.Location = New System.Drawing.Point(80, 368)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(108, 23)
        Me.SwLabel2.TabIndex = 9
        Me.SwLabel2.Text = "City:"
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCity
        '
        Me.txtCity.Enabled = False
        Me.txtCity.Location = New System.Drawing.Point(200, 368)
        Me.txtCity.MaxLength = 40
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(272, 24)
        Me.txtCity.TabIndex = 10
        Me.txtCity.Text = ""
        Me.txtCity.Z_Val_FieldReference = Nothing
        Me.txtCity.Z_Val_MaskEdit = ""
        Me.txtCity.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.noEntry
        Me.txtCity.Z_Val_Required = False
        Me.txtCity.Z_Val_ShowErrorIcon = False
        Me.txtCity.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.noEntry
        Me.txtCity.Z_Val_ValidText = Nothing
        Me.txtCity.ZColumnName = Nothing
        Me.txtCity.ZControlId = 0
        Me.txtCity.ZDataType = Nothing
        Me.txtCity.ZIsKey = False
        Me.txtCity.ZNotesMiscKey = False
        Me.txtCity.ZScreenPartId = 0
        Me.txtCity.ZTableName = Nothing
        '
        'lblState
        '
        Me.lblState.BackColor = System.Drawing.Color.Transparent
        Me.lblState.Location = New System.Drawing.Point(80, 396)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(108, 23)
        Me.lblState.TabIndex = 11
        Me.lblState.Text = "State:"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtState
        '
        Me.txtState.Enabled = False
        Me.txtState.Location = New System.Drawing.Point(200, 396)
        Me.txtState.MaxLength = 2
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(48, 24)
        Me.txtState.TabIndex = 12
        Me.txtState.Text = ""
        Me.txtState.Z_Val_FieldReference = Nothing
        Me.txtState.Z_Val_MaskEdit = ""
        Me.txtState.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.noEntry
        Me.txtState.Z_Val_Required = False
        Me.txtState.Z_Val_ShowErrorIcon = False
        Me.txtState.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.noEntry
        Me.txtState.Z_Val_ValidText = Nothing
        Me.txtState.ZColumnName = Nothing
        Me.txtState.ZControlId = 0
        Me.txtState.ZDataType = Nothing
        Me.txtState.ZIsKey = False
        Me.txtState.ZNotesMiscKey = False
        Me.txtState.ZScreenPartId = 0
        Me.txtState.ZTableName = Nothing
        '
        'lblZip
        '
        Me.lblZip.BackColor = System.Drawing.Color.Transparent
        Me.lblZip.Location = New System.Drawing.Point(260, 396)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(108, 23)
        Me.lblZip.TabIndex = 14
        Me.lblZip.Text = "ZIP:"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtZip
        '
        Me.txtZip.Enabled = False
        Me.txtZip.Location = New System.Drawing.Point(368, 396)
        Me.txtZip.MaxLength = 10
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(104, 24)
        Me.txtZip.TabIndex = 13
        Me.txtZip.Text = ""
        Me.txtZip.Z_Val_FieldReference = Nothing
        Me.txtZip.Z_Val_MaskEdit = ""
        Me.txtZip.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.noEntry
        Me.txtZip.Z_Val_Required = False
        Me.txtZip.Z_Val_ShowErrorIcon = False
        Me.txtZip.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.noEntry
        Me.txtZip.Z_Val_ValidText = ""
        Me.txtZip.ZColumnName = Nothing
        Me.txtZip.ZControlId = 0
        Me.txtZip.ZDataType = Nothing
        Me.txtZip.ZIsKey = False
        Me.txtZip.ZNotesMiscKey = False
        Me.txtZip.ZScreenPartId = 0
        Me.txtZip.ZTableName = Nothing
        '
        'lblPhone
        '
        Me.lblPhone.BackColor = System.Drawing.Color.Transparent
        Me.lblPhone.Location = New System.Drawing.Point(80, 424)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(108, 23)
        Me.lblPhone.TabIndex = 15
        Me.lblPhone.Text = "Phone:"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhone
        '
        Me.txtPhone.Enabled = False
        Me.txtPhone.Location = New System.Drawing.Point(200, 424)
        Me.txtPhone.MaxLength = 20
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(272, 24)
        Me.txtPhone.TabIndex = 16
        Me.txtPhone.Text = ""
        Me.txtPhone.Z_Val_FieldReference = Nothing
        Me.txtPhone.Z_Val_MaskEdit = ""
        Me.txtPhone.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.noEntry
        Me.txtPhone.Z_Val_Required = False
        Me.txtPhone.Z_Val_ShowErrorIcon = False
        Me.txtPhone.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.noEntry
        Me.txtPhone.Z_Val_ValidText = ""
        Me.txtPhone.ZColumnName = Nothing
        Me.txtPhone.ZControlId = 0
        Me.txtPhone.ZDataType = Nothing
        Me.txtPhone.ZIsKey = False
        Me.txtPhone.ZNotesMiscKey = False
        Me.txtPhone.ZScreenPartId = 0
        Me.txtPhone.ZTableName = Nothing
        '
        'SwLabel12
        '
        Me.SwLabel12.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel12.Location = New System.Drawing.Point(80, 452)
        Me.SwLabel12.Name = "SwLabel12"
        Me.SwLabel12.Size = New System.Drawing.Size(108, 23)
        Me.SwLabel12.TabIndex = 17
        Me.SwLabel12.Text = "Email:"
        Me.SwLabel12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEmail
        '
        Me.txtEmail.Enabled = False
        Me.txtEmail.Location = New System.Drawing.Point(200, 452)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(272, 24)
        Me.txtEmail.TabIndex = 18
        Me.txtEmail.Text = ""
        Me.txtEmail.Z_Val_FieldReference = Nothing
        Me.txtEmail.Z_Val_MaskEdit = ""
        Me.txtEmail.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.Email
        Me.txtEmail.Z_Val_Required = False
        Me.txtEmail.Z_Val_ShowErrorIcon = False
        Me.txtEmail.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.RegExpression
        Me.txtEmail.Z_Val_ValidText = Nothing
        Me.txtEmail.ZColumnName = Nothing
        Me.txtEmail.ZControlId = 0
        Me.txtEmail.ZDataType = Nothing
        Me.txtEmail.ZIsKey = False
        Me.txtEmail.ZNotesMiscKey = False
        Me.txtEmail.ZScreenPartId = 0
        Me.txtEmail.ZTableName = Nothing
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(256, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(182, 63)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 32
        Me.picLogo.TabStop = False
        '
        'txtLicenceStatus
        '
        Me.txtLicenceStatus.Enabled = False
        Me.txtLicenceStatus.Location = New System.Drawing.Point(200, 480)
        Me.txtLicenceStatus.Name = "txtLicenceStatus"
        Me.txtLicenceStatus.ReadOnly = True
        Me.txtLicenceStatus.Size = New System.Drawing.Size(272, 24)
        Me.txtLicenceStatus.TabIndex = 20
        Me.txtLicenceStatus.Text = ""
        Me.txtLicenceStatus.Z_Val_FieldReference = Nothing
        Me.txtLicenceStatus.Z_Val_MaskEdit = ""
        Me.txtLicenceStatus.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.noEntry
        Me.txtLicenceStatus.Z_Val_Required = False
        Me.txtLicenceStatus.Z_Val_ShowErrorIcon = False
        Me.txtLicenceStatus.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.noEntry
        Me.txtLicenceStatus.Z_Val_ValidText = Nothing
        Me.txtLicenceStatus.ZColumnName = Nothing
        Me.txtLicenceStatus.ZControlId = 0
        Me.txtLicenceStatus.ZDataType = Nothing
        Me.txtLicenceStatus.ZIsKey = False
        Me.txtLicenceStatus.ZNotesMiscKey = False
        Me.txtLicenceStatus.ZScreenPartId = 0
        Me.txtLicenceStatus.ZTableName = Nothing
        '
        'SwLabel6
        '
        Me.SwLabel6.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel6.Location = New System.Drawing.Point(80, 480)
        Me.SwLabel6.Name = "SwLabel6"
        Me.SwLabel6.Size = New System.Drawing.Size(108, 23)
        Me.SwLabel6.TabIndex = 19
        Me.SwLabel6.Text = "Licence Status"
        Me.SwLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SwLabel8
        '
        Me.SwLabel8.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel8.Location = New System.Drawing.Point(84, 148)
        Me.SwLabel8.Name = "SwLabel8"
        Me.SwLabel8.Size = New System.Drawing.Size(536, 72)
        Me.SwLabel8.TabIndex = 35
        Me.SwLabel8.Text = "Note:  You will need to provide the information below and press the ""Update Licen" & _
            "se"" button.  If this information changes in the future, you will need to obtain " & _
            "a new license Key.  This licensing window can be found under the Help menu."
        Me.SwLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Location = New System.Drawing.Point(476, 452)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(140, 23)
        Me.SwLabel1.TabIndex = 36
        Me.SwLabel1.Text = "(Not Required)"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RequestDemoKey
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 17)
        Me.ClientSize = New System.Drawing.Size(626, 512)
        Me.Controls.Add(Me.SwLabel1)
        Me.Controls.Add(Me.SwLabel8)
        Me.Controls.Add(Me.txtLicenceStatus)
        Me.Controls.Add(Me.SwLabel6)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.SwLabel12)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.lblPhone)
        Me.Controls.Add(Me.txtZip)
        Me.Controls.Add(Me.lblZip)
        Me.Controls.Add(Me.txtState)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.SwLabel2)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.lblFirstName)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.txtProviderName)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.lblLastName)
        Me.Controls.Add(Me.lblOffice)
        Me.Controls.Add(Me.lblEval)
        Me.Name = "RequestDemoKey"
        Me.Text = "Licensing"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.lblEval, 0)
        Me.Controls.SetChildIndex(Me.lblOffice, 0)
        Me.Controls.SetChildIndex(Me.lblLastName, 0)
        Me.Controls.SetChildIndex(Me.lblAddress, 0)
        Me.Controls.SetChildIndex(Me.txtProviderName, 0)
        Me.Controls.SetChildIndex(Me.txtLastName, 0)
        Me.Controls.SetChildIndex(Me.txtAddress1, 0)
        Me.Controls.SetChildIndex(Me.txtAddress2, 0)
        Me.Controls.SetChildIndex(Me.lblFirstName, 0)
        Me.Controls.SetChildIndex(Me.txtFirstName, 0)
        Me.Controls.SetChildIndex(Me.SwLabel2, 0)
        Me.Controls.SetChildIndex(Me.txtCity, 0)
        Me.Controls.SetChildIndex(Me.lblState, 0)
        Me.Controls.SetChildIndex(Me.txtState, 0)
        Me.Controls.SetChildIndex(Me.lblZip, 0)
        Me.Controls.SetChildIndex(Me.txtZip, 0)
        Me.Controls.SetChildIndex(Me.lblPhone, 0)
        Me.Controls.SetChildIndex(Me.txtPhone, 0)
        Me.Controls.SetChildIndex(Me.SwLabel12, 0)
        Me.Controls.SetChildIndex(Me.txtEmail, 0)
        Me.Controls.SetChildIndex(Me.picLogo, 0)
        Me.Controls.SetChildIndex(Me.SwLabel6, 0)
        Me.Controls.SetChildIndex(Me.txtLicenceStatus, 0)
        Me.Controls.SetChildIndex(Me.SwLabel8, 0)
        Me.Controls.SetChildIndex(Me.SwLabel1, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
