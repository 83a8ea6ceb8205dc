<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigEditor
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
    Friend WithEvents SwLabel2 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel3 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel7 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents pbUpdateConfig As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents txtUpdateLocation As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents cbLocalInstall As Melralin.Solutions.swWindowControls.swCheckBox
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtServer As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents pbViewer As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents SwLabel4 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel5 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents cmbAutoListen As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents SwLabel6 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents cbKeepAlive As Melralin.Solutions.swWindowControls.swCheckBox
    Friend WithEvents cbUseNumberBox As Melralin.Solutions.swWindowControls.swCheckBox
    Friend WithEvents cbHideTreatmentImageAP As Melralin.Solutions.swWindowControls.swCheckBox
    Friend WithEvents cbHideTreatmentImageLat As Melralin.Solutions.swWindowControls.swCheckBox
    Friend WithEvents TabControl1 As Melralin.Solutions.swWindowControls.swTabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents pbCreateICD10Codes As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents pbGetCodesDatabase As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents btnChangeImagePath As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents cbExternalExport As Melralin.Solutions.swWindowControls.swCheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfigEditor))
        Me.SwLabel2 = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel3 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtUpdateLocation = New Melralin.Solutions.swWindowControls.swTextBox
        Me.pbUpdateConfig = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.SwLabel7 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cbLocalInstall = New Melralin.Solutions.swWindowControls.swCheckBox
        Me.txtServer = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel
        Me.pbViewer = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.SwLabel4 = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel5 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cmbAutoListen = New Melralin.Solutions.swWindowControls.swComboBox
        Me.cbExternalExport = New Melralin.Solutions.swWindowControls.swCheckBox
        Me.SwLabel6 = New Melralin.Solutions.swWindowControls.swLabel
        Me.cbKeepAlive = New Melralin.Solutions.swWindowControls.swCheckBox
        Me.cbUseNumberBox = New Melralin.Solutions.swWindowControls.swCheckBox
        Me.cbHideTreatmentImageAP = New Melralin.Solutions.swWindowControls.swCheckBox
        Me.cbHideTreatmentImageLat = New Melralin.Solutions.swWindowControls.swCheckBox
        Me.TabControl1 = New Melralin.Solutions.swWindowControls.swTabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnChangeImagePath = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pbCreateICD10Codes = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pbGetCodesDatabase = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Controls.Add(Me.pbViewer)
        Me.pnlStandard.Controls.Add(Me.pbUpdateConfig)
        Me.pnlStandard.Size = New System.Drawing.Size(80, 521)
        Me.pnlStandard.Controls.SetChildIndex(Me.pbUpdateConfig, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.swButtonClose, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.pbViewer, 0)
        '
        'SwLabel2
        '
        Me.SwLabel2.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel2.Location = New System.Drawing.Point(17, 8)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(600, 64)
        Me.SwLabel2.TabIndex = 6
        Me.SwLabel2.Text = resources.GetString("SwLabel2.Text")
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel2.ZControlId = 0
        '
        'SwLabel3
        '
        Me.SwLabel3.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel3.Location = New System.Drawing.Point(41, 176)
        Me.SwLabel3.Name = "SwLabel3"
        Me.SwLabel3.Size = New System.Drawing.Size(112, 32)
        Me.SwLabel3.TabIndex = 7
        Me.SwLabel3.Text = "Obtain Updates From:"
        Me.SwLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel3.ZControlId = 0
        '
        'txtUpdateLocation
        '
        Me.txtUpdateLocation.Location = New System.Drawing.Point(161, 184)
        Me.txtUpdateLocation.Name = "txtUpdateLocation"
        Me.txtUpdateLocation.Size = New System.Drawing.Size(456, 24)
        Me.txtUpdateLocation.TabIndex = 11
        Me.txtUpdateLocation.Z_Val_FieldReference = Nothing
        Me.txtUpdateLocation.Z_Val_MaskEdit = ""
        Me.txtUpdateLocation.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtUpdateLocation.Z_Val_Required = False
        Me.txtUpdateLocation.Z_Val_ShowErrorIcon = False
        Me.txtUpdateLocation.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtUpdateLocation.Z_Val_ValidText = Nothing
        Me.txtUpdateLocation.ZColumnName = Nothing
        Me.txtUpdateLocation.ZControlId = 0
        Me.txtUpdateLocation.ZDataType = Nothing
        Me.txtUpdateLocation.ZIsKey = False
        Me.txtUpdateLocation.ZNotesMiscKey = False
        Me.txtUpdateLocation.ZScreenPartId = 0
        Me.txtUpdateLocation.ZTableName = Nothing
        '
        'pbUpdateConfig
        '
        Me.pbUpdateConfig.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbUpdateConfig.Location = New System.Drawing.Point(8, 88)
        Me.pbUpdateConfig.Name = "pbUpdateConfig"
        Me.pbUpdateConfig.Size = New System.Drawing.Size(64, 64)
        Me.pbUpdateConfig.TabIndex = 1
        Me.pbUpdateConfig.Text = "Update Config"
        Me.pbUpdateConfig.ZControlId = 0
        '
        'SwLabel7
        '
        Me.SwLabel7.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel7.Location = New System.Drawing.Point(17, 136)
        Me.SwLabel7.Name = "SwLabel7"
        Me.SwLabel7.Size = New System.Drawing.Size(616, 32)
        Me.SwLabel7.TabIndex = 15
        Me.SwLabel7.Text = "2. Only modify the following line if instructed by your vendor.  It should be bla" & _
            "nk normally."
        Me.SwLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel7.ZControlId = 0
        '
        'cbLocalInstall
        '
        Me.cbLocalInstall.BackColor = System.Drawing.Color.Transparent
        Me.cbLocalInstall.Location = New System.Drawing.Point(505, 96)
        Me.cbLocalInstall.Name = "cbLocalInstall"
        Me.cbLocalInstall.Size = New System.Drawing.Size(112, 24)
        Me.cbLocalInstall.TabIndex = 18
        Me.cbLocalInstall.Text = "Local Install"
        Me.cbLocalInstall.UseVisualStyleBackColor = False
        Me.cbLocalInstall.Visible = False
        Me.cbLocalInstall.ZCheckedColor = 0
        Me.cbLocalInstall.ZColumnName = Nothing
        Me.cbLocalInstall.ZControlId = 0
        Me.cbLocalInstall.ZDatabaseValue = Nothing
        Me.cbLocalInstall.ZIsKey = False
        Me.cbLocalInstall.ZSaveValue = Nothing
        Me.cbLocalInstall.ZTableName = Nothing
        '
        'txtServer
        '
        Me.txtServer.Location = New System.Drawing.Point(161, 80)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(336, 24)
        Me.txtServer.TabIndex = 20
        Me.txtServer.Z_Val_FieldReference = Nothing
        Me.txtServer.Z_Val_MaskEdit = ""
        Me.txtServer.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtServer.Z_Val_Required = False
        Me.txtServer.Z_Val_ShowErrorIcon = False
        Me.txtServer.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtServer.Z_Val_ValidText = Nothing
        Me.txtServer.ZColumnName = Nothing
        Me.txtServer.ZControlId = 0
        Me.txtServer.ZDataType = Nothing
        Me.txtServer.ZIsKey = False
        Me.txtServer.ZNotesMiscKey = False
        Me.txtServer.ZScreenPartId = 0
        Me.txtServer.ZTableName = Nothing
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Location = New System.Drawing.Point(41, 80)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(88, 23)
        Me.SwLabel1.TabIndex = 19
        Me.SwLabel1.Text = "Server:"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel1.ZControlId = 0
        '
        'pbViewer
        '
        Me.pbViewer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbViewer.Location = New System.Drawing.Point(8, 160)
        Me.pbViewer.Name = "pbViewer"
        Me.pbViewer.Size = New System.Drawing.Size(64, 64)
        Me.pbViewer.TabIndex = 2
        Me.pbViewer.Text = "Viewer"
        Me.pbViewer.ZControlId = 0
        '
        'SwLabel4
        '
        Me.SwLabel4.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel4.Location = New System.Drawing.Point(17, 224)
        Me.SwLabel4.Name = "SwLabel4"
        Me.SwLabel4.Size = New System.Drawing.Size(616, 40)
        Me.SwLabel4.TabIndex = 21
        Me.SwLabel4.Text = "3. If this machine is used to listen for updates from another system, select the " & _
            "system below to have this machine auto start the listening process."
        Me.SwLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel4.ZControlId = 0
        '
        'SwLabel5
        '
        Me.SwLabel5.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel5.Location = New System.Drawing.Point(41, 272)
        Me.SwLabel5.Name = "SwLabel5"
        Me.SwLabel5.Size = New System.Drawing.Size(88, 23)
        Me.SwLabel5.TabIndex = 22
        Me.SwLabel5.Text = "System:"
        Me.SwLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel5.ZControlId = 0
        '
        'cmbAutoListen
        '
        Me.cmbAutoListen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoListen.Location = New System.Drawing.Point(161, 272)
        Me.cmbAutoListen.Name = "cmbAutoListen"
        Me.cmbAutoListen.Size = New System.Drawing.Size(288, 26)
        Me.cmbAutoListen.TabIndex = 23
        Me.cmbAutoListen.ZColumnName = ""
        Me.cmbAutoListen.ZComboBoxId = -36
        Me.cmbAutoListen.ZControlId = 0
        Me.cmbAutoListen.ZDataType = ""
        Me.cmbAutoListen.ZIsKey = False
        Me.cmbAutoListen.ZTableName = Nothing
        '
        'cbExternalExport
        '
        Me.cbExternalExport.BackColor = System.Drawing.Color.Transparent
        Me.cbExternalExport.Location = New System.Drawing.Point(161, 304)
        Me.cbExternalExport.Name = "cbExternalExport"
        Me.cbExternalExport.Size = New System.Drawing.Size(328, 24)
        Me.cbExternalExport.TabIndex = 24
        Me.cbExternalExport.Text = "This machine sends information to PMP"
        Me.cbExternalExport.UseVisualStyleBackColor = False
        Me.cbExternalExport.Visible = False
        Me.cbExternalExport.ZCheckedColor = 0
        Me.cbExternalExport.ZColumnName = Nothing
        Me.cbExternalExport.ZControlId = 0
        Me.cbExternalExport.ZDatabaseValue = Nothing
        Me.cbExternalExport.ZIsKey = False
        Me.cbExternalExport.ZSaveValue = Nothing
        Me.cbExternalExport.ZTableName = Nothing
        '
        'SwLabel6
        '
        Me.SwLabel6.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel6.Location = New System.Drawing.Point(17, 341)
        Me.SwLabel6.Name = "SwLabel6"
        Me.SwLabel6.Size = New System.Drawing.Size(331, 23)
        Me.SwLabel6.TabIndex = 25
        Me.SwLabel6.Text = "Additional Settings (Use as directed by support)"
        Me.SwLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel6.ZControlId = 0
        '
        'cbKeepAlive
        '
        Me.cbKeepAlive.BackColor = System.Drawing.Color.Transparent
        Me.cbKeepAlive.Location = New System.Drawing.Point(44, 373)
        Me.cbKeepAlive.Name = "cbKeepAlive"
        Me.cbKeepAlive.Size = New System.Drawing.Size(318, 24)
        Me.cbKeepAlive.TabIndex = 26
        Me.cbKeepAlive.Text = "This machine disconnects from the server"
        Me.cbKeepAlive.UseVisualStyleBackColor = False
        Me.cbKeepAlive.ZCheckedColor = 0
        Me.cbKeepAlive.ZColumnName = Nothing
        Me.cbKeepAlive.ZControlId = 0
        Me.cbKeepAlive.ZDatabaseValue = Nothing
        Me.cbKeepAlive.ZIsKey = False
        Me.cbKeepAlive.ZSaveValue = Nothing
        Me.cbKeepAlive.ZTableName = Nothing
        '
        'cbUseNumberBox
        '
        Me.cbUseNumberBox.BackColor = System.Drawing.Color.Transparent
        Me.cbUseNumberBox.Location = New System.Drawing.Point(44, 403)
        Me.cbUseNumberBox.Name = "cbUseNumberBox"
        Me.cbUseNumberBox.Size = New System.Drawing.Size(542, 24)
        Me.cbUseNumberBox.TabIndex = 27
        Me.cbUseNumberBox.Text = "Use Number Box to enter Vitals, ROM, etc. (Usually for touch screens)"
        Me.cbUseNumberBox.UseVisualStyleBackColor = False
        Me.cbUseNumberBox.ZCheckedColor = 0
        Me.cbUseNumberBox.ZColumnName = Nothing
        Me.cbUseNumberBox.ZControlId = 0
        Me.cbUseNumberBox.ZDatabaseValue = Nothing
        Me.cbUseNumberBox.ZIsKey = False
        Me.cbUseNumberBox.ZSaveValue = Nothing
        Me.cbUseNumberBox.ZTableName = Nothing
        '
        'cbHideTreatmentImageAP
        '
        Me.cbHideTreatmentImageAP.BackColor = System.Drawing.Color.Transparent
        Me.cbHideTreatmentImageAP.Location = New System.Drawing.Point(44, 433)
        Me.cbHideTreatmentImageAP.Name = "cbHideTreatmentImageAP"
        Me.cbHideTreatmentImageAP.Size = New System.Drawing.Size(542, 24)
        Me.cbHideTreatmentImageAP.TabIndex = 28
        Me.cbHideTreatmentImageAP.Text = "This machine locks on Today's Treatments, hide image to draw on (AP)"
        Me.cbHideTreatmentImageAP.UseVisualStyleBackColor = False
        Me.cbHideTreatmentImageAP.ZCheckedColor = 0
        Me.cbHideTreatmentImageAP.ZColumnName = Nothing
        Me.cbHideTreatmentImageAP.ZControlId = 0
        Me.cbHideTreatmentImageAP.ZDatabaseValue = Nothing
        Me.cbHideTreatmentImageAP.ZIsKey = False
        Me.cbHideTreatmentImageAP.ZSaveValue = Nothing
        Me.cbHideTreatmentImageAP.ZTableName = Nothing
        '
        'cbHideTreatmentImageLat
        '
        Me.cbHideTreatmentImageLat.BackColor = System.Drawing.Color.Transparent
        Me.cbHideTreatmentImageLat.Location = New System.Drawing.Point(44, 458)
        Me.cbHideTreatmentImageLat.Name = "cbHideTreatmentImageLat"
        Me.cbHideTreatmentImageLat.Size = New System.Drawing.Size(542, 24)
        Me.cbHideTreatmentImageLat.TabIndex = 29
        Me.cbHideTreatmentImageLat.Text = "This machine locks on Today's Treatments, hide image to draw on (Lat)"
        Me.cbHideTreatmentImageLat.UseVisualStyleBackColor = False
        Me.cbHideTreatmentImageLat.ZCheckedColor = 0
        Me.cbHideTreatmentImageLat.ZColumnName = Nothing
        Me.cbHideTreatmentImageLat.ZControlId = 0
        Me.cbHideTreatmentImageLat.ZDatabaseValue = Nothing
        Me.cbHideTreatmentImageLat.ZIsKey = False
        Me.cbHideTreatmentImageLat.ZSaveValue = Nothing
        Me.cbHideTreatmentImageLat.ZTableName = Nothing
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl1.Location = New System.Drawing.Point(80, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(693, 521)
        Me.TabControl1.TabIndex = 30
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.SwLabel2)
        Me.TabPage1.Controls.Add(Me.cbHideTreatmentImageLat)
        Me.TabPage1.Controls.Add(Me.SwLabel3)
        Me.TabPage1.Controls.Add(Me.cbHideTreatmentImageAP)
        Me.TabPage1.Controls.Add(Me.txtUpdateLocation)
        Me.TabPage1.Controls.Add(Me.cbUseNumberBox)
        Me.TabPage1.Controls.Add(Me.SwLabel7)
        Me.TabPage1.Controls.Add(Me.cbKeepAlive)
        Me.TabPage1.Controls.Add(Me.cbLocalInstall)
        Me.TabPage1.Controls.Add(Me.SwLabel6)
        Me.TabPage1.Controls.Add(Me.SwLabel1)
        Me.TabPage1.Controls.Add(Me.cbExternalExport)
        Me.TabPage1.Controls.Add(Me.txtServer)
        Me.TabPage1.Controls.Add(Me.cmbAutoListen)
        Me.TabPage1.Controls.Add(Me.SwLabel4)
        Me.TabPage1.Controls.Add(Me.SwLabel5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 27)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(685, 490)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Page 1"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.btnChangeImagePath)
        Me.TabPage2.Controls.Add(Me.pbCreateICD10Codes)
        Me.TabPage2.Controls.Add(Me.pbGetCodesDatabase)
        Me.TabPage2.Location = New System.Drawing.Point(4, 27)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(685, 490)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Page 2"
        '
        'btnChangeImagePath
        '
        Me.btnChangeImagePath.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnChangeImagePath.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnChangeImagePath.Location = New System.Drawing.Point(19, 165)
        Me.btnChangeImagePath.Name = "btnChangeImagePath"
        Me.btnChangeImagePath.Size = New System.Drawing.Size(641, 66)
        Me.btnChangeImagePath.TabIndex = 21
        Me.btnChangeImagePath.Text = "Change Image Path to New Location"
        Me.btnChangeImagePath.ZControlId = 0
        '
        'pbCreateICD10Codes
        '
        Me.pbCreateICD10Codes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbCreateICD10Codes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbCreateICD10Codes.Location = New System.Drawing.Point(19, 93)
        Me.pbCreateICD10Codes.Name = "pbCreateICD10Codes"
        Me.pbCreateICD10Codes.Size = New System.Drawing.Size(641, 66)
        Me.pbCreateICD10Codes.TabIndex = 20
        Me.pbCreateICD10Codes.Text = "Create ICD 10 codes based on my Active ICD 9 codes"
        Me.pbCreateICD10Codes.ZControlId = 0
        '
        'pbGetCodesDatabase
        '
        Me.pbGetCodesDatabase.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbGetCodesDatabase.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbGetCodesDatabase.Location = New System.Drawing.Point(19, 21)
        Me.pbGetCodesDatabase.Name = "pbGetCodesDatabase"
        Me.pbGetCodesDatabase.Size = New System.Drawing.Size(641, 66)
        Me.pbGetCodesDatabase.TabIndex = 19
        Me.pbGetCodesDatabase.Text = "Get CODES database...contains ICD 10 Codes and Mapping"
        Me.pbGetCodesDatabase.ZControlId = 0
        '
        'ConfigEditor
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 17)
        Me.ClientSize = New System.Drawing.Size(773, 521)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "ConfigEditor"
        Me.Text = "Configuration Editor"
        Me.ZScreenId = 536
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
