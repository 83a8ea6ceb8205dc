<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KioskPatientInfoInput
    Inherits Melralin.Solutions.swfrmBase.swfrmBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KioskPatientInfoInput))
        Me.lblFirstName = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblLastName = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblGender = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblDoB = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblMiddleName = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblInstructions = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtPatientId = New Melralin.Solutions.swWindowControls.swTextBox
        Me.btnSignIn = New Melralin.Solutions.swWindowControls.swButton
        Me.txtFirstName = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtLastName = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtMiddleName = New Melralin.Solutions.swWindowControls.swTextBox
        Me.rbMale = New Melralin.Solutions.swWindowControls.swRadioButton
        Me.rbFemale = New Melralin.Solutions.swWindowControls.swRadioButton
        Me.btnCancel = New Melralin.Solutions.swWindowControls.swButton
        Me.dtpDoB = New Melralin.Solutions.swWindowControls.swDateTimePicker
        Me.lblMobile = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblPhone = New Melralin.Solutions.swWindowControls.swLabel
        Me.cmbSmsProvider = New Melralin.Solutions.swWindowControls.swComboBox
        Me.txtMobile = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtPhone = New Melralin.Solutions.swWindowControls.swTextBox
        Me.lblSmsProvider = New Melralin.Solutions.swWindowControls.swLabel
        Me.cmbState = New Melralin.Solutions.swWindowControls.swComboBox
        Me.lblState = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblEmail = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtEmail = New Melralin.Solutions.swWindowControls.swTextBox
        Me.lblZipCode = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtZipCode = New Melralin.Solutions.swWindowControls.swTextBox
        Me.lblCity = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtCity = New Melralin.Solutions.swWindowControls.swTextBox
        Me.lblAddress2 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtAddress2 = New Melralin.Solutions.swWindowControls.swTextBox
        Me.lblAddress1 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtAddress1 = New Melralin.Solutions.swWindowControls.swTextBox
        Me.fgState = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.txtState = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtSmsProv = New Melralin.Solutions.swWindowControls.swLabel
        Me.fgSmsProv = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.txtSmsId = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwButton1 = New Melralin.Solutions.swWindowControls.swButton
        Me.btnNext = New Melralin.Solutions.swWindowControls.swButton
        Me.btnPrev = New Melralin.Solutions.swWindowControls.swButton
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgSmsProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFirstName
        '
        Me.lblFirstName.BackColor = System.Drawing.Color.Transparent
        Me.lblFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstName.Location = New System.Drawing.Point(17, 99)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(141, 38)
        Me.lblFirstName.TabIndex = 69
        Me.lblFirstName.Text = "First Name:"
        Me.lblFirstName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFirstName.ZControlId = 246
        '
        'lblLastName
        '
        Me.lblLastName.BackColor = System.Drawing.Color.Transparent
        Me.lblLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastName.Location = New System.Drawing.Point(398, 99)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(141, 38)
        Me.lblLastName.TabIndex = 70
        Me.lblLastName.Text = "Last Name:"
        Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLastName.ZControlId = 247
        '
        'lblGender
        '
        Me.lblGender.BackColor = System.Drawing.Color.Transparent
        Me.lblGender.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGender.Location = New System.Drawing.Point(18, 204)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.Size = New System.Drawing.Size(141, 38)
        Me.lblGender.TabIndex = 77
        Me.lblGender.Text = "Gender:"
        Me.lblGender.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGender.ZControlId = 251
        '
        'lblDoB
        '
        Me.lblDoB.BackColor = System.Drawing.Color.Transparent
        Me.lblDoB.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoB.Location = New System.Drawing.Point(398, 204)
        Me.lblDoB.Name = "lblDoB"
        Me.lblDoB.Size = New System.Drawing.Size(236, 38)
        Me.lblDoB.TabIndex = 78
        Me.lblDoB.Text = "Date of Birth:"
        Me.lblDoB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDoB.ZControlId = 252
        '
        'lblMiddleName
        '
        Me.lblMiddleName.BackColor = System.Drawing.Color.Transparent
        Me.lblMiddleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMiddleName.Location = New System.Drawing.Point(718, 99)
        Me.lblMiddleName.Name = "lblMiddleName"
        Me.lblMiddleName.Size = New System.Drawing.Size(119, 38)
        Me.lblMiddleName.TabIndex = 82
        Me.lblMiddleName.Text = "Mid Initial:"
        Me.lblMiddleName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMiddleName.ZControlId = 248
        '
        'lblInstructions
        '
        Me.lblInstructions.BackColor = System.Drawing.Color.Transparent
        Me.lblInstructions.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblInstructions.Location = New System.Drawing.Point(184, 16)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(653, 79)
        Me.lblInstructions.TabIndex = 83
        Me.lblInstructions.Text = "Please enter contact information."
        Me.lblInstructions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInstructions.ZControlId = 264
        '
        'txtPatientId
        '
        Me.txtPatientId.EnableSpellChecking = False
        Me.txtPatientId.Location = New System.Drawing.Point(207, 548)
        Me.txtPatientId.Name = "txtPatientId"
        Me.txtPatientId.ReadOnly = True
        Me.txtPatientId.Size = New System.Drawing.Size(100, 24)
        Me.txtPatientId.TabIndex = 84
        Me.txtPatientId.Visible = False
        Me.txtPatientId.Z_Val_FieldReference = Nothing
        Me.txtPatientId.Z_Val_MaskEdit = ""
        Me.txtPatientId.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtPatientId.Z_Val_Required = False
        Me.txtPatientId.Z_Val_ShowErrorIcon = False
        Me.txtPatientId.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtPatientId.Z_Val_ValidText = Nothing
        Me.txtPatientId.ZColumnName = "patient_id"
        Me.txtPatientId.ZControlId = 0
        Me.txtPatientId.ZDataType = "Number"
        Me.txtPatientId.ZIsKey = True
        Me.txtPatientId.ZNotesMiscKey = False
        Me.txtPatientId.ZScreenPartId = 0
        Me.txtPatientId.ZTableName = Nothing
        '
        'btnSignIn
        '
        Me.btnSignIn.BackColor = System.Drawing.Color.GreenYellow
        Me.btnSignIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSignIn.Location = New System.Drawing.Point(207, 425)
        Me.btnSignIn.Name = "btnSignIn"
        Me.btnSignIn.Size = New System.Drawing.Size(646, 72)
        Me.btnSignIn.TabIndex = 9
        Me.btnSignIn.Text = "Continue"
        Me.btnSignIn.UseVisualStyleBackColor = False
        Me.btnSignIn.Visible = False
        Me.btnSignIn.ZControlId = 253
        '
        'txtFirstName
        '
        Me.txtFirstName.EnableSpellChecking = False
        Me.txtFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstName.Location = New System.Drawing.Point(147, 99)
        Me.txtFirstName.MaxLength = 30
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(226, 38)
        Me.txtFirstName.TabIndex = 0
        Me.txtFirstName.Z_Val_FieldReference = Nothing
        Me.txtFirstName.Z_Val_MaskEdit = ""
        Me.txtFirstName.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtFirstName.Z_Val_Required = False
        Me.txtFirstName.Z_Val_ShowErrorIcon = False
        Me.txtFirstName.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtFirstName.Z_Val_ValidText = Nothing
        Me.txtFirstName.ZColumnName = "first_name"
        Me.txtFirstName.ZControlId = 1
        Me.txtFirstName.ZDataType = Nothing
        Me.txtFirstName.ZIsKey = False
        Me.txtFirstName.ZNotesMiscKey = False
        Me.txtFirstName.ZScreenPartId = 0
        Me.txtFirstName.ZTableName = Nothing
        '
        'txtLastName
        '
        Me.txtLastName.EnableSpellChecking = False
        Me.txtLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastName.Location = New System.Drawing.Point(514, 99)
        Me.txtLastName.MaxLength = 30
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(200, 38)
        Me.txtLastName.TabIndex = 1
        Me.txtLastName.Z_Val_FieldReference = Nothing
        Me.txtLastName.Z_Val_MaskEdit = ""
        Me.txtLastName.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtLastName.Z_Val_Required = False
        Me.txtLastName.Z_Val_ShowErrorIcon = False
        Me.txtLastName.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtLastName.Z_Val_ValidText = Nothing
        Me.txtLastName.ZColumnName = "last_name"
        Me.txtLastName.ZControlId = 1
        Me.txtLastName.ZDataType = Nothing
        Me.txtLastName.ZIsKey = False
        Me.txtLastName.ZNotesMiscKey = False
        Me.txtLastName.ZScreenPartId = 0
        Me.txtLastName.ZTableName = Nothing
        '
        'txtMiddleName
        '
        Me.txtMiddleName.EnableSpellChecking = False
        Me.txtMiddleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiddleName.Location = New System.Drawing.Point(824, 99)
        Me.txtMiddleName.MaxLength = 30
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtMiddleName.Size = New System.Drawing.Size(190, 38)
        Me.txtMiddleName.TabIndex = 2
        Me.txtMiddleName.Z_Val_FieldReference = Nothing
        Me.txtMiddleName.Z_Val_MaskEdit = ""
        Me.txtMiddleName.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtMiddleName.Z_Val_Required = False
        Me.txtMiddleName.Z_Val_ShowErrorIcon = False
        Me.txtMiddleName.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtMiddleName.Z_Val_ValidText = Nothing
        Me.txtMiddleName.ZColumnName = "middle_initial"
        Me.txtMiddleName.ZControlId = 1
        Me.txtMiddleName.ZDataType = Nothing
        Me.txtMiddleName.ZIsKey = False
        Me.txtMiddleName.ZNotesMiscKey = False
        Me.txtMiddleName.ZScreenPartId = 0
        Me.txtMiddleName.ZTableName = Nothing
        '
        'rbMale
        '
        Me.rbMale.BackColor = System.Drawing.Color.Transparent
        Me.rbMale.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbMale.Location = New System.Drawing.Point(272, 204)
        Me.rbMale.Name = "rbMale"
        Me.rbMale.Size = New System.Drawing.Size(101, 38)
        Me.rbMale.TabIndex = 7
        Me.rbMale.Text = "Male"
        Me.rbMale.UseVisualStyleBackColor = False
        Me.rbMale.ZCheckedColor = Melralin.Solutions.swWindowControls.swColor.LimeGreen
        Me.rbMale.ZColumnName = "sex"
        Me.rbMale.ZControlId = 257
        Me.rbMale.ZDatabaseValue = "Male"
        Me.rbMale.ZFamily = 0
        Me.rbMale.ZIsKey = False
        Me.rbMale.ZSaveValue = ""
        Me.rbMale.ZTableName = Nothing
        '
        'rbFemale
        '
        Me.rbFemale.BackColor = System.Drawing.Color.Transparent
        Me.rbFemale.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbFemale.Location = New System.Drawing.Point(147, 204)
        Me.rbFemale.Name = "rbFemale"
        Me.rbFemale.Size = New System.Drawing.Size(133, 38)
        Me.rbFemale.TabIndex = 6
        Me.rbFemale.Text = "Female"
        Me.rbFemale.UseVisualStyleBackColor = False
        Me.rbFemale.ZCheckedColor = Melralin.Solutions.swWindowControls.swColor.LimeGreen
        Me.rbFemale.ZColumnName = "sex"
        Me.rbFemale.ZControlId = 256
        Me.rbFemale.ZDatabaseValue = "Female"
        Me.rbFemale.ZFamily = 1
        Me.rbFemale.ZIsKey = False
        Me.rbFemale.ZSaveValue = ""
        Me.rbFemale.ZTableName = Nothing
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.LightSalmon
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(207, 503)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(646, 72)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        Me.btnCancel.Visible = False
        Me.btnCancel.ZControlId = 254
        '
        'dtpDoB
        '
        Me.dtpDoB.Checked = False
        Me.dtpDoB.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDoB.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDoB.Location = New System.Drawing.Point(614, 208)
        Me.dtpDoB.MinDate = New Date(1800, 1, 1, 0, 0, 0, 0)
        Me.dtpDoB.Name = "dtpDoB"
        Me.dtpDoB.Size = New System.Drawing.Size(401, 31)
        Me.dtpDoB.TabIndex = 8
        Me.dtpDoB.ZColumnName = Nothing
        Me.dtpDoB.ZControlId = 0
        Me.dtpDoB.ZIsKey = False
        Me.dtpDoB.ZTableName = Nothing
        '
        'lblMobile
        '
        Me.lblMobile.BackColor = System.Drawing.Color.Transparent
        Me.lblMobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMobile.Location = New System.Drawing.Point(398, 151)
        Me.lblMobile.Name = "lblMobile"
        Me.lblMobile.Size = New System.Drawing.Size(161, 38)
        Me.lblMobile.TabIndex = 96
        Me.lblMobile.Text = "Mobile:"
        Me.lblMobile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMobile.ZControlId = 250
        '
        'lblPhone
        '
        Me.lblPhone.BackColor = System.Drawing.Color.Transparent
        Me.lblPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhone.Location = New System.Drawing.Point(18, 151)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(140, 38)
        Me.lblPhone.TabIndex = 95
        Me.lblPhone.Text = "Phone:"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPhone.ZControlId = 249
        '
        'cmbSmsProvider
        '
        Me.cmbSmsProvider.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSmsProvider.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSmsProvider.Location = New System.Drawing.Point(824, 151)
        Me.cmbSmsProvider.Name = "cmbSmsProvider"
        Me.cmbSmsProvider.Size = New System.Drawing.Size(187, 39)
        Me.cmbSmsProvider.TabIndex = 5
        Me.cmbSmsProvider.Visible = False
        Me.cmbSmsProvider.ZColumnName = "sms_provider_id"
        Me.cmbSmsProvider.ZComboBoxId = 46
        Me.cmbSmsProvider.ZControlId = 0
        Me.cmbSmsProvider.ZDataType = "Number"
        Me.cmbSmsProvider.ZIsKey = False
        Me.cmbSmsProvider.ZTableName = Nothing
        '
        'txtMobile
        '
        Me.txtMobile.EnableSpellChecking = False
        Me.txtMobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMobile.Location = New System.Drawing.Point(514, 151)
        Me.txtMobile.MaxLength = 50
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(200, 38)
        Me.txtMobile.TabIndex = 4
        Me.txtMobile.Text = "(___) ___-____"
        Me.txtMobile.Z_Val_FieldReference = Nothing
        Me.txtMobile.Z_Val_MaskEdit = "(###) ###-####"
        Me.txtMobile.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtMobile.Z_Val_Required = False
        Me.txtMobile.Z_Val_ShowErrorIcon = False
        Me.txtMobile.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.MaskedEdit
        Me.txtMobile.Z_Val_ValidText = Nothing
        Me.txtMobile.ZColumnName = "mobile_phone_1"
        Me.txtMobile.ZControlId = 0
        Me.txtMobile.ZDataType = Nothing
        Me.txtMobile.ZIsKey = False
        Me.txtMobile.ZNotesMiscKey = False
        Me.txtMobile.ZScreenPartId = 0
        Me.txtMobile.ZTableName = Nothing
        '
        'txtPhone
        '
        Me.txtPhone.EnableSpellChecking = False
        Me.txtPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.Location = New System.Drawing.Point(147, 151)
        Me.txtPhone.MaxLength = 50
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(226, 38)
        Me.txtPhone.TabIndex = 3
        Me.txtPhone.Text = "(___) ___-____"
        Me.txtPhone.Z_Val_FieldReference = Nothing
        Me.txtPhone.Z_Val_MaskEdit = "(###) ###-####"
        Me.txtPhone.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtPhone.Z_Val_Required = False
        Me.txtPhone.Z_Val_ShowErrorIcon = False
        Me.txtPhone.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.MaskedEdit
        Me.txtPhone.Z_Val_ValidText = Nothing
        Me.txtPhone.ZColumnName = "phone_1"
        Me.txtPhone.ZControlId = 0
        Me.txtPhone.ZDataType = Nothing
        Me.txtPhone.ZIsKey = False
        Me.txtPhone.ZNotesMiscKey = False
        Me.txtPhone.ZScreenPartId = 0
        Me.txtPhone.ZTableName = Nothing
        '
        'lblSmsProvider
        '
        Me.lblSmsProvider.BackColor = System.Drawing.Color.Transparent
        Me.lblSmsProvider.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSmsProvider.Location = New System.Drawing.Point(718, 151)
        Me.lblSmsProvider.Name = "lblSmsProvider"
        Me.lblSmsProvider.Size = New System.Drawing.Size(121, 38)
        Me.lblSmsProvider.TabIndex = 97
        Me.lblSmsProvider.Text = "Cell Prov:"
        Me.lblSmsProvider.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSmsProvider.ZControlId = 255
        '
        'cmbState
        '
        Me.cmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbState.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbState.Location = New System.Drawing.Point(734, 373)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(200, 39)
        Me.cmbState.TabIndex = 101
        Me.cmbState.Visible = False
        Me.cmbState.ZColumnName = ""
        Me.cmbState.ZComboBoxId = 2
        Me.cmbState.ZControlId = 0
        Me.cmbState.ZDataType = Nothing
        Me.cmbState.ZIsKey = False
        Me.cmbState.ZTableName = Nothing
        '
        'lblState
        '
        Me.lblState.BackColor = System.Drawing.Color.Transparent
        Me.lblState.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.Location = New System.Drawing.Point(524, 151)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(156, 38)
        Me.lblState.TabIndex = 109
        Me.lblState.Text = "State:"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblState.Visible = False
        Me.lblState.ZControlId = 261
        '
        'lblEmail
        '
        Me.lblEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmail.Location = New System.Drawing.Point(23, 197)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(135, 53)
        Me.lblEmail.TabIndex = 108
        Me.lblEmail.Text = "E-Mail:"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEmail.Visible = False
        Me.lblEmail.ZControlId = 263
        '
        'txtEmail
        '
        Me.txtEmail.EnableSpellChecking = False
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(147, 204)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(371, 38)
        Me.txtEmail.TabIndex = 103
        Me.txtEmail.Visible = False
        Me.txtEmail.Z_Val_FieldReference = Nothing
        Me.txtEmail.Z_Val_MaskEdit = ""
        Me.txtEmail.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtEmail.Z_Val_Required = False
        Me.txtEmail.Z_Val_ShowErrorIcon = False
        Me.txtEmail.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtEmail.Z_Val_ValidText = Nothing
        Me.txtEmail.ZColumnName = ""
        Me.txtEmail.ZControlId = 0
        Me.txtEmail.ZDataType = "Number"
        Me.txtEmail.ZIsKey = False
        Me.txtEmail.ZNotesMiscKey = False
        Me.txtEmail.ZScreenPartId = 0
        Me.txtEmail.ZTableName = Nothing
        '
        'lblZipCode
        '
        Me.lblZipCode.BackColor = System.Drawing.Color.Transparent
        Me.lblZipCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZipCode.Location = New System.Drawing.Point(741, 138)
        Me.lblZipCode.Name = "lblZipCode"
        Me.lblZipCode.Size = New System.Drawing.Size(112, 64)
        Me.lblZipCode.TabIndex = 107
        Me.lblZipCode.Text = "Zip Code:"
        Me.lblZipCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblZipCode.Visible = False
        Me.lblZipCode.ZControlId = 262
        '
        'txtZipCode
        '
        Me.txtZipCode.EnableSpellChecking = False
        Me.txtZipCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZipCode.Location = New System.Drawing.Point(845, 151)
        Me.txtZipCode.MaxLength = 5
        Me.txtZipCode.Name = "txtZipCode"
        Me.txtZipCode.Size = New System.Drawing.Size(170, 38)
        Me.txtZipCode.TabIndex = 102
        Me.txtZipCode.Visible = False
        Me.txtZipCode.Z_Val_FieldReference = Nothing
        Me.txtZipCode.Z_Val_MaskEdit = ""
        Me.txtZipCode.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtZipCode.Z_Val_Required = False
        Me.txtZipCode.Z_Val_ShowErrorIcon = False
        Me.txtZipCode.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtZipCode.Z_Val_ValidText = Nothing
        Me.txtZipCode.ZColumnName = ""
        Me.txtZipCode.ZControlId = 0
        Me.txtZipCode.ZDataType = "Number"
        Me.txtZipCode.ZIsKey = False
        Me.txtZipCode.ZNotesMiscKey = False
        Me.txtZipCode.ZScreenPartId = 0
        Me.txtZipCode.ZTableName = Nothing
        '
        'lblCity
        '
        Me.lblCity.BackColor = System.Drawing.Color.Transparent
        Me.lblCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.Location = New System.Drawing.Point(23, 151)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(163, 38)
        Me.lblCity.TabIndex = 106
        Me.lblCity.Text = "City:"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCity.Visible = False
        Me.lblCity.ZControlId = 260
        '
        'txtCity
        '
        Me.txtCity.EnableSpellChecking = False
        Me.txtCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(147, 151)
        Me.txtCity.MaxLength = 50
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(371, 38)
        Me.txtCity.TabIndex = 100
        Me.txtCity.Visible = False
        Me.txtCity.Z_Val_FieldReference = Nothing
        Me.txtCity.Z_Val_MaskEdit = ""
        Me.txtCity.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtCity.Z_Val_Required = False
        Me.txtCity.Z_Val_ShowErrorIcon = False
        Me.txtCity.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtCity.Z_Val_ValidText = Nothing
        Me.txtCity.ZColumnName = ""
        Me.txtCity.ZControlId = 0
        Me.txtCity.ZDataType = "Number"
        Me.txtCity.ZIsKey = False
        Me.txtCity.ZNotesMiscKey = False
        Me.txtCity.ZScreenPartId = 0
        Me.txtCity.ZTableName = Nothing
        '
        'lblAddress2
        '
        Me.lblAddress2.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress2.Location = New System.Drawing.Point(524, 99)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Size = New System.Drawing.Size(161, 38)
        Me.lblAddress2.TabIndex = 105
        Me.lblAddress2.Text = "Address 2:"
        Me.lblAddress2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAddress2.Visible = False
        Me.lblAddress2.ZControlId = 259
        '
        'txtAddress2
        '
        Me.txtAddress2.EnableSpellChecking = False
        Me.txtAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress2.Location = New System.Drawing.Point(640, 99)
        Me.txtAddress2.MaxLength = 50
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(374, 38)
        Me.txtAddress2.TabIndex = 99
        Me.txtAddress2.Visible = False
        Me.txtAddress2.Z_Val_FieldReference = Nothing
        Me.txtAddress2.Z_Val_MaskEdit = ""
        Me.txtAddress2.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtAddress2.Z_Val_Required = False
        Me.txtAddress2.Z_Val_ShowErrorIcon = False
        Me.txtAddress2.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtAddress2.Z_Val_ValidText = Nothing
        Me.txtAddress2.ZColumnName = ""
        Me.txtAddress2.ZControlId = 0
        Me.txtAddress2.ZDataType = "Number"
        Me.txtAddress2.ZIsKey = False
        Me.txtAddress2.ZNotesMiscKey = False
        Me.txtAddress2.ZScreenPartId = 0
        Me.txtAddress2.ZTableName = Nothing
        '
        'lblAddress1
        '
        Me.lblAddress1.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress1.Location = New System.Drawing.Point(23, 99)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(233, 38)
        Me.lblAddress1.TabIndex = 104
        Me.lblAddress1.Text = "Address 1:"
        Me.lblAddress1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAddress1.Visible = False
        Me.lblAddress1.ZControlId = 258
        '
        'txtAddress1
        '
        Me.txtAddress1.EnableSpellChecking = False
        Me.txtAddress1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress1.Location = New System.Drawing.Point(147, 99)
        Me.txtAddress1.MaxLength = 50
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(371, 38)
        Me.txtAddress1.TabIndex = 98
        Me.txtAddress1.Visible = False
        Me.txtAddress1.Z_Val_FieldReference = Nothing
        Me.txtAddress1.Z_Val_MaskEdit = ""
        Me.txtAddress1.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtAddress1.Z_Val_Required = False
        Me.txtAddress1.Z_Val_ShowErrorIcon = False
        Me.txtAddress1.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtAddress1.Z_Val_ValidText = Nothing
        Me.txtAddress1.ZColumnName = ""
        Me.txtAddress1.ZControlId = 0
        Me.txtAddress1.ZDataType = "Number"
        Me.txtAddress1.ZIsKey = False
        Me.txtAddress1.ZNotesMiscKey = False
        Me.txtAddress1.ZScreenPartId = 0
        Me.txtAddress1.ZTableName = Nothing
        '
        'fgState
        '
        Me.fgState.AllowEditing = False
        Me.fgState.ColumnInfo = "1,0,0,0,0,170,Columns:0{Width:121;Name:""State"";Caption:""State"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgState.ExtendLastCol = True
        Me.fgState.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgState.Location = New System.Drawing.Point(640, 40)
        Me.fgState.Name = "fgState"
        Me.fgState.Rows.Count = 1
        Me.fgState.Rows.DefaultSize = 34
        Me.fgState.Size = New System.Drawing.Size(94, 261)
        Me.fgState.StyleInfo = resources.GetString("fgState.StyleInfo")
        Me.fgState.TabIndex = 110
        Me.fgState.Visible = False
        '
        'txtState
        '
        Me.txtState.BackColor = System.Drawing.Color.Transparent
        Me.txtState.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtState.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.Location = New System.Drawing.Point(640, 151)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(94, 38)
        Me.txtState.TabIndex = 112
        Me.txtState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtState.Visible = False
        Me.txtState.ZControlId = 0
        '
        'txtSmsProv
        '
        Me.txtSmsProv.BackColor = System.Drawing.Color.Transparent
        Me.txtSmsProv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSmsProv.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSmsProv.Location = New System.Drawing.Point(824, 151)
        Me.txtSmsProv.Name = "txtSmsProv"
        Me.txtSmsProv.Size = New System.Drawing.Size(190, 38)
        Me.txtSmsProv.TabIndex = 113
        Me.txtSmsProv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtSmsProv.ZControlId = 25500
        '
        'fgSmsProv
        '
        Me.fgSmsProv.AllowEditing = False
        Me.fgSmsProv.ColumnInfo = "2,0,0,0,0,155,Columns:0{Name:""SmsProvider"";Caption:""Cell Provider"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Name:""smsId"";Visible:False;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgSmsProv.ExtendLastCol = True
        Me.fgSmsProv.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgSmsProv.Location = New System.Drawing.Point(821, 40)
        Me.fgSmsProv.Name = "fgSmsProv"
        Me.fgSmsProv.Rows.Count = 1
        Me.fgSmsProv.Rows.DefaultSize = 31
        Me.fgSmsProv.Size = New System.Drawing.Size(193, 261)
        Me.fgSmsProv.StyleInfo = resources.GetString("fgSmsProv.StyleInfo")
        Me.fgSmsProv.TabIndex = 114
        Me.fgSmsProv.Visible = False
        '
        'txtSmsId
        '
        Me.txtSmsId.BackColor = System.Drawing.Color.Transparent
        Me.txtSmsId.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSmsId.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSmsId.Location = New System.Drawing.Point(44, 29)
        Me.txtSmsId.Name = "txtSmsId"
        Me.txtSmsId.Size = New System.Drawing.Size(40, 38)
        Me.txtSmsId.TabIndex = 115
        Me.txtSmsId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtSmsId.Visible = False
        Me.txtSmsId.ZControlId = 255
        '
        'SwButton1
        '
        Me.SwButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SwButton1.BackColor = System.Drawing.SystemColors.Control
        Me.SwButton1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.SwButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwButton1.Image = CType(resources.GetObject("SwButton1.Image"), System.Drawing.Image)
        Me.SwButton1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SwButton1.Location = New System.Drawing.Point(870, 275)
        Me.SwButton1.Name = "SwButton1"
        Me.SwButton1.Size = New System.Drawing.Size(144, 67)
        Me.SwButton1.TabIndex = 118
        Me.SwButton1.Text = "Cancel"
        Me.SwButton1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SwButton1.UseVisualStyleBackColor = False
        Me.SwButton1.ZControlId = 149
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNext.Location = New System.Drawing.Point(614, 275)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(144, 67)
        Me.btnNext.TabIndex = 117
        Me.btnNext.Text = "Next"
        Me.btnNext.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNext.UseVisualStyleBackColor = False
        Me.btnNext.ZControlId = 153
        '
        'btnPrev
        '
        Me.btnPrev.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrev.Enabled = False
        Me.btnPrev.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPrev.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrev.Image = CType(resources.GetObject("btnPrev.Image"), System.Drawing.Image)
        Me.btnPrev.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPrev.Location = New System.Drawing.Point(18, 275)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(144, 67)
        Me.btnPrev.TabIndex = 116
        Me.btnPrev.Text = "Previous"
        Me.btnPrev.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPrev.UseVisualStyleBackColor = False
        Me.btnPrev.ZControlId = 152
        '
        'KioskPatientInfoInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1071, 720)
        Me.Controls.Add(Me.fgSmsProv)
        Me.Controls.Add(Me.fgState)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtState)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.rbMale)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.txtSmsProv)
        Me.Controls.Add(Me.txtZipCode)
        Me.Controls.Add(Me.txtSmsId)
        Me.Controls.Add(Me.cmbSmsProvider)
        Me.Controls.Add(Me.cmbState)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.lblAddress1)
        Me.Controls.Add(Me.rbFemale)
        Me.Controls.Add(Me.txtMiddleName)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.lblMiddleName)
        Me.Controls.Add(Me.lblGender)
        Me.Controls.Add(Me.lblFirstName)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.lblPhone)
        Me.Controls.Add(Me.btnSignIn)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.txtPatientId)
        Me.Controls.Add(Me.lblZipCode)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.SwButton1)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.dtpDoB)
        Me.Controls.Add(Me.lblSmsProvider)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.txtMobile)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.lblAddress2)
        Me.Controls.Add(Me.lblMobile)
        Me.Controls.Add(Me.lblLastName)
        Me.Controls.Add(Me.lblDoB)
        Me.Controls.Add(Me.lblCity)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "KioskPatientInfoInput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "KioskPatientInfoInput"
        Me.ZTableName = "patient"
        Me.Controls.SetChildIndex(Me.lblCity, 0)
        Me.Controls.SetChildIndex(Me.lblDoB, 0)
        Me.Controls.SetChildIndex(Me.lblLastName, 0)
        Me.Controls.SetChildIndex(Me.lblMobile, 0)
        Me.Controls.SetChildIndex(Me.lblAddress2, 0)
        Me.Controls.SetChildIndex(Me.txtLastName, 0)
        Me.Controls.SetChildIndex(Me.txtMobile, 0)
        Me.Controls.SetChildIndex(Me.txtAddress2, 0)
        Me.Controls.SetChildIndex(Me.lblSmsProvider, 0)
        Me.Controls.SetChildIndex(Me.dtpDoB, 0)
        Me.Controls.SetChildIndex(Me.lblState, 0)
        Me.Controls.SetChildIndex(Me.SwButton1, 0)
        Me.Controls.SetChildIndex(Me.btnNext, 0)
        Me.Controls.SetChildIndex(Me.lblZipCode, 0)
        Me.Controls.SetChildIndex(Me.txtPatientId, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnSignIn, 0)
        Me.Controls.SetChildIndex(Me.lblPhone, 0)
        Me.Controls.SetChildIndex(Me.txtPhone, 0)
        Me.Controls.SetChildIndex(Me.lblFirstName, 0)
        Me.Controls.SetChildIndex(Me.lblGender, 0)
        Me.Controls.SetChildIndex(Me.lblMiddleName, 0)
        Me.Controls.SetChildIndex(Me.lblInstructions, 0)
        Me.Controls.SetChildIndex(Me.txtFirstName, 0)
        Me.Controls.SetChildIndex(Me.txtMiddleName, 0)
        Me.Controls.SetChildIndex(Me.rbFemale, 0)
        Me.Controls.SetChildIndex(Me.lblAddress1, 0)
        Me.Controls.SetChildIndex(Me.lblEmail, 0)
        Me.Controls.SetChildIndex(Me.cmbState, 0)
        Me.Controls.SetChildIndex(Me.cmbSmsProvider, 0)
        Me.Controls.SetChildIndex(Me.txtSmsId, 0)
        Me.Controls.SetChildIndex(Me.txtZipCode, 0)
        Me.Controls.SetChildIndex(Me.txtSmsProv, 0)
        Me.Controls.SetChildIndex(Me.txtAddress1, 0)
        Me.Controls.SetChildIndex(Me.rbMale, 0)
        Me.Controls.SetChildIndex(Me.btnPrev, 0)
        Me.Controls.SetChildIndex(Me.txtCity, 0)
        Me.Controls.SetChildIndex(Me.txtState, 0)
        Me.Controls.SetChildIndex(Me.txtEmail, 0)
        Me.Controls.SetChildIndex(Me.fgState, 0)
        Me.Controls.SetChildIndex(Me.fgSmsProv, 0)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgSmsProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFirstName As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblLastName As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblGender As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblDoB As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblMiddleName As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblInstructions As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtPatientId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents btnSignIn As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents txtFirstName As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtLastName As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtMiddleName As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents rbMale As Melralin.Solutions.swWindowControls.swRadioButton
    Friend WithEvents rbFemale As Melralin.Solutions.swWindowControls.swRadioButton
    Friend WithEvents btnCancel As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents dtpDoB As Melralin.Solutions.swWindowControls.swDateTimePicker
    Friend WithEvents lblMobile As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblPhone As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents cmbSmsProvider As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents txtMobile As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtPhone As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents lblSmsProvider As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents cmbState As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents lblState As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblEmail As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtEmail As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents lblZipCode As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtZipCode As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents lblCity As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtCity As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents lblAddress2 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtAddress2 As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents lblAddress1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtAddress1 As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents fgState As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents txtState As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtSmsProv As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents fgSmsProv As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents txtSmsId As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwButton1 As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btnNext As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents btnPrev As Melralin.Solutions.swWindowControls.swButton
End Class
