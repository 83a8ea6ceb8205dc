<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdminDebug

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

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pbDetchDb = New Melralin.Solutions.swWindowControls.swButton
        Me.pbRunScript = New Melralin.Solutions.swWindowControls.swButton
        Me.pbAttachDb = New Melralin.Solutions.swWindowControls.swButton
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SwGroupBox1 = New Melralin.Solutions.swWindowControls.swGroupBox
        Me.pbSplitInitial = New Melralin.Solutions.swWindowControls.swButton
        Me.txtRptId = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel4 = New Melralin.Solutions.swWindowControls.swLabel
        Me.pbSplit = New Melralin.Solutions.swWindowControls.swButton
        Me.txtStartId = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel3 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtCustomTextId = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtLabelId = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel2 = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel
        Me.pbGenReportScripts = New Melralin.Solutions.swWindowControls.swButton
        Me.SwGroupBox2 = New Melralin.Solutions.swWindowControls.swGroupBox
        Me.cbCustomLabels = New Melralin.Solutions.swWindowControls.swCheckBox
        Me.cbSubSection = New Melralin.Solutions.swWindowControls.swCheckBox
        Me.cbSection = New Melralin.Solutions.swWindowControls.swCheckBox
        Me.cbBinds = New Melralin.Solutions.swWindowControls.swCheckBox
        Me.txtGenReportDt = New Melralin.Solutions.swWindowControls.swTextBox
        Me.SwLabel5 = New Melralin.Solutions.swWindowControls.swLabel
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SwGroupBox1.SuspendLayout()
        Me.SwGroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Name = "pnlStandard"
        Me.pnlStandard.Size = New System.Drawing.Size(80, 464)
        '
        'swButtonClose
        '
        Me.swButtonClose.Name = "swButtonClose"
        '
        'pbDetchDb
        '
        Me.pbDetchDb.Location = New System.Drawing.Point(88, 24)
        Me.pbDetchDb.Name = "pbDetchDb"
        Me.pbDetchDb.Size = New System.Drawing.Size(216, 23)
        Me.pbDetchDb.TabIndex = 1
        Me.pbDetchDb.Text = "Detach Database"
        '
        'pbRunScript
        '
        Me.pbRunScript.Location = New System.Drawing.Point(88, 88)
        Me.pbRunScript.Name = "pbRunScript"
        Me.pbRunScript.Size = New System.Drawing.Size(216, 23)
        Me.pbRunScript.TabIndex = 3
        Me.pbRunScript.Text = "Run Script"
        '
        'pbAttachDb
        '
        Me.pbAttachDb.Location = New System.Drawing.Point(88, 56)
        Me.pbAttachDb.Name = "pbAttachDb"
        Me.pbAttachDb.Size = New System.Drawing.Size(216, 23)
        Me.pbAttachDb.TabIndex = 2
        Me.pbAttachDb.Text = "Attach Database"
        '
        'SwGroupBox1
        '
        Me.SwGroupBox1.Controls.Add(Me.pbSplitInitial)
        Me.SwGroupBox1.Controls.Add(Me.txtRptId)
        Me.SwGroupBox1.Controls.Add(Me.SwLabel4)
        Me.SwGroupBox1.Controls.Add(Me.pbSplit)
        Me.SwGroupBox1.Controls.Add(Me.txtStartId)
        Me.SwGroupBox1.Controls.Add(Me.SwLabel3)
        Me.SwGroupBox1.Controls.Add(Me.txtCustomTextId)
        Me.SwGroupBox1.Controls.Add(Me.txtLabelId)
        Me.SwGroupBox1.Controls.Add(Me.SwLabel2)
        Me.SwGroupBox1.Controls.Add(Me.SwLabel1)
        Me.SwGroupBox1.Location = New System.Drawing.Point(88, 224)
        Me.SwGroupBox1.Name = "SwGroupBox1"
        Me.SwGroupBox1.Size = New System.Drawing.Size(208, 232)
        Me.SwGroupBox1.TabIndex = 4
        Me.SwGroupBox1.TabStop = False
        Me.SwGroupBox1.Text = "Split Custom Label"
        '
        'pbSplitInitial
        '
        Me.pbSplitInitial.Location = New System.Drawing.Point(8, 192)
        Me.pbSplitInitial.Name = "pbSplitInitial"
        Me.pbSplitInitial.Size = New System.Drawing.Size(192, 23)
        Me.pbSplitInitial.TabIndex = 9
        Me.pbSplitInitial.Text = "Split Initial Report"
        '
        'txtRptId
        '
        Me.txtRptId.Location = New System.Drawing.Point(128, 120)
        Me.txtRptId.Name = "txtRptId"
        Me.txtRptId.Size = New System.Drawing.Size(72, 24)
        Me.txtRptId.TabIndex = 8
        Me.txtRptId.Text = "1000"
        Me.txtRptId.Z_Val_FieldReference = Nothing
        Me.txtRptId.Z_Val_MaskEdit = ""
        Me.txtRptId.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NoPattern
        Me.txtRptId.Z_Val_Required = False
        Me.txtRptId.Z_Val_ShowErrorIcon = False
        Me.txtRptId.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NoValidation
        Me.txtRptId.Z_Val_ValidText = Nothing
        Me.txtRptId.ZColumnName = Nothing
        Me.txtRptId.ZControlId = 0
        Me.txtRptId.ZDataType = Nothing
        Me.txtRptId.ZIsKey = False
        Me.txtRptId.ZNotesMiscKey = False
        Me.txtRptId.ZScreenPartId = 0
        Me.txtRptId.ZTableName = Nothing
        '
        'SwLabel4
        '
        Me.SwLabel4.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel4.Location = New System.Drawing.Point(8, 120)
        Me.SwLabel4.Name = "SwLabel4"
        Me.SwLabel4.Size = New System.Drawing.Size(120, 23)
        Me.SwLabel4.TabIndex = 7
        Me.SwLabel4.Text = "Rpt Id:"
        Me.SwLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbSplit
        '
        Me.pbSplit.Location = New System.Drawing.Point(8, 160)
        Me.pbSplit.Name = "pbSplit"
        Me.pbSplit.Size = New System.Drawing.Size(192, 23)
        Me.pbSplit.TabIndex = 6
        Me.pbSplit.Text = "Split"
        '
        'txtStartId
        '
        Me.txtStartId.Location = New System.Drawing.Point(128, 88)
        Me.txtStartId.Name = "txtStartId"
        Me.txtStartId.Size = New System.Drawing.Size(72, 24)
        Me.txtStartId.TabIndex = 5
        Me.txtStartId.Text = "100000"
        Me.txtStartId.Z_Val_FieldReference = Nothing
        Me.txtStartId.Z_Val_MaskEdit = ""
        Me.txtStartId.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NoPattern
        Me.txtStartId.Z_Val_Required = False
        Me.txtStartId.Z_Val_ShowErrorIcon = False
        Me.txtStartId.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NoValidation
        Me.txtStartId.Z_Val_ValidText = Nothing
        Me.txtStartId.ZColumnName = Nothing
        Me.txtStartId.ZControlId = 0
        Me.txtStartId.ZDataType = Nothing
        Me.txtStartId.ZIsKey = False
        Me.txtStartId.ZNotesMiscKey = False
        Me.txtStartId.ZScreenPartId = 0
        Me.txtStartId.ZTableName = Nothing
        '
        'SwLabel3
        '
        Me.SwLabel3.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel3.Location = New System.Drawing.Point(8, 88)
        Me.SwLabel3.Name = "SwLabel3"
        Me.SwLabel3.Size = New System.Drawing.Size(120, 23)
        Me.SwLabel3.TabIndex = 4
        Me.SwLabel3.Text = "Start Id:"
        Me.SwLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCustomTextId
        '
        Me.txtCustomTextId.Location = New System.Drawing.Point(128, 56)
        Me.txtCustomTextId.Name = "txtCustomTextId"
        Me.txtCustomTextId.Size = New System.Drawing.Size(72, 24)
        Me.txtCustomTextId.TabIndex = 3
        Me.txtCustomTextId.Text = "1"
        Me.txtCustomTextId.Z_Val_FieldReference = Nothing
        Me.txtCustomTextId.Z_Val_MaskEdit = ""
        Me.txtCustomTextId.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NoPattern
        Me.txtCustomTextId.Z_Val_Required = False
        Me.txtCustomTextId.Z_Val_ShowErrorIcon = False
        Me.txtCustomTextId.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NoValidation
        Me.txtCustomTextId.Z_Val_ValidText = Nothing
        Me.txtCustomTextId.ZColumnName = Nothing
        Me.txtCustomTextId.ZControlId = 0
        Me.txtCustomTextId.ZDataType = Nothing
        Me.txtCustomTextId.ZIsKey = False
        Me.txtCustomTextId.ZNotesMiscKey = False
        Me.txtCustomTextId.ZScreenPartId = 0
        Me.txtCustomTextId.ZTableName = Nothing
        '
        'txtLabelId
        '
        Me.txtLabelId.Location = New System.Drawing.Point(128, 24)
        Me.txtLabelId.Name = "txtLabelId"
        Me.txtLabelId.Size = New System.Drawing.Size(72, 24)
        Me.txtLabelId.TabIndex = 2
        Me.txtLabelId.Text = "1100"
        Me.txtLabelId.Z_Val_FieldReference = Nothing
        Me.txtLabelId.Z_Val_MaskEdit = ""
        Me.txtLabelId.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NoPattern
        Me.txtLabelId.Z_Val_Required = False
        Me.txtLabelId.Z_Val_ShowErrorIcon = False
        Me.txtLabelId.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NoValidation
        Me.txtLabelId.Z_Val_ValidText = Nothing
        Me.txtLabelId.ZColumnName = Nothing
        Me.txtLabelId.ZControlId = 0
        Me.txtLabelId.ZDataType = Nothing
        Me.txtLabelId.ZIsKey = False
        Me.txtLabelId.ZNotesMiscKey = False
        Me.txtLabelId.ZScreenPartId = 0
        Me.txtLabelId.ZTableName = Nothing
        '
        'SwLabel2
        '
        Me.SwLabel2.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel2.Location = New System.Drawing.Point(8, 56)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(120, 23)
        Me.SwLabel2.TabIndex = 1
        Me.SwLabel2.Text = "Custom Text Id:"
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Location = New System.Drawing.Point(8, 24)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.TabIndex = 0
        Me.SwLabel1.Text = "Label Id:"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbGenReportScripts
        '
        Me.pbGenReportScripts.Location = New System.Drawing.Point(8, 64)
        Me.pbGenReportScripts.Name = "pbGenReportScripts"
        Me.pbGenReportScripts.Size = New System.Drawing.Size(192, 23)
        Me.pbGenReportScripts.TabIndex = 5
        Me.pbGenReportScripts.Text = "Generate Report  Scripts"
        '
        'SwGroupBox2
        '
        Me.SwGroupBox2.Controls.Add(Me.cbCustomLabels)
        Me.SwGroupBox2.Controls.Add(Me.cbSubSection)
        Me.SwGroupBox2.Controls.Add(Me.cbSection)
        Me.SwGroupBox2.Controls.Add(Me.cbBinds)
        Me.SwGroupBox2.Controls.Add(Me.txtGenReportDt)
        Me.SwGroupBox2.Controls.Add(Me.SwLabel5)
        Me.SwGroupBox2.Controls.Add(Me.pbGenReportScripts)
        Me.SwGroupBox2.Location = New System.Drawing.Point(88, 120)
        Me.SwGroupBox2.Name = "SwGroupBox2"
        Me.SwGroupBox2.Size = New System.Drawing.Size(352, 100)
        Me.SwGroupBox2.TabIndex = 6
        Me.SwGroupBox2.TabStop = False
        Me.SwGroupBox2.Text = "Report Scripts"
        '
        'cbCustomLabels
        '
        Me.cbCustomLabels.BackColor = System.Drawing.Color.Transparent
        Me.cbCustomLabels.Location = New System.Drawing.Point(224, 80)
        Me.cbCustomLabels.Name = "cbCustomLabels"
        Me.cbCustomLabels.Size = New System.Drawing.Size(128, 24)
        Me.cbCustomLabels.TabIndex = 11
        Me.cbCustomLabels.Text = "Custom Labels"
        Me.cbCustomLabels.ZCheckedColor = 0
        Me.cbCustomLabels.ZColumnName = Nothing
        Me.cbCustomLabels.ZControlId = 0
        Me.cbCustomLabels.ZDatabaseValue = Nothing
        Me.cbCustomLabels.ZIsKey = False
        Me.cbCustomLabels.ZSaveValue = Nothing
        Me.cbCustomLabels.ZTableName = Nothing
        '
        'cbSubSection
        '
        Me.cbSubSection.BackColor = System.Drawing.Color.Transparent
        Me.cbSubSection.Location = New System.Drawing.Point(224, 56)
        Me.cbSubSection.Name = "cbSubSection"
        Me.cbSubSection.Size = New System.Drawing.Size(112, 24)
        Me.cbSubSection.TabIndex = 10
        Me.cbSubSection.Text = "Sub Section"
        Me.cbSubSection.ZCheckedColor = 0
        Me.cbSubSection.ZColumnName = Nothing
        Me.cbSubSection.ZControlId = 0
        Me.cbSubSection.ZDatabaseValue = Nothing
        Me.cbSubSection.ZIsKey = False
        Me.cbSubSection.ZSaveValue = Nothing
        Me.cbSubSection.ZTableName = Nothing
        '
        'cbSection
        '
        Me.cbSection.BackColor = System.Drawing.Color.Transparent
        Me.cbSection.Location = New System.Drawing.Point(224, 32)
        Me.cbSection.Name = "cbSection"
        Me.cbSection.TabIndex = 9
        Me.cbSection.Text = "Section"
        Me.cbSection.ZCheckedColor = 0
        Me.cbSection.ZColumnName = Nothing
        Me.cbSection.ZControlId = 0
        Me.cbSection.ZDatabaseValue = Nothing
        Me.cbSection.ZIsKey = False
        Me.cbSection.ZSaveValue = Nothing
        Me.cbSection.ZTableName = Nothing
        '
        'cbBinds
        '
        Me.cbBinds.BackColor = System.Drawing.Color.Transparent
        Me.cbBinds.Location = New System.Drawing.Point(224, 8)
        Me.cbBinds.Name = "cbBinds"
        Me.cbBinds.TabIndex = 8
        Me.cbBinds.Text = "Binds"
        Me.cbBinds.ZCheckedColor = 0
        Me.cbBinds.ZColumnName = Nothing
        Me.cbBinds.ZControlId = 0
        Me.cbBinds.ZDatabaseValue = Nothing
        Me.cbBinds.ZIsKey = False
        Me.cbBinds.ZSaveValue = Nothing
        Me.cbBinds.ZTableName = Nothing
        '
        'txtGenReportDt
        '
        Me.txtGenReportDt.Location = New System.Drawing.Point(112, 32)
        Me.txtGenReportDt.Name = "txtGenReportDt"
        Me.txtGenReportDt.Size = New System.Drawing.Size(88, 24)
        Me.txtGenReportDt.TabIndex = 7
        Me.txtGenReportDt.Text = ""
        Me.txtGenReportDt.Z_Val_FieldReference = Nothing
        Me.txtGenReportDt.Z_Val_MaskEdit = ""
        Me.txtGenReportDt.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.NoPattern
        Me.txtGenReportDt.Z_Val_Required = False
        Me.txtGenReportDt.Z_Val_ShowErrorIcon = False
        Me.txtGenReportDt.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.NoValidation
        Me.txtGenReportDt.Z_Val_ValidText = Nothing
        Me.txtGenReportDt.ZColumnName = Nothing
        Me.txtGenReportDt.ZControlId = 0
        Me.txtGenReportDt.ZDataType = Nothing
        Me.txtGenReportDt.ZIsKey = False
        Me.txtGenReportDt.ZNotesMiscKey = False
        Me.txtGenReportDt.ZScreenPartId = 0
        Me.txtGenReportDt.ZTableName = Nothing
        '
        'SwLabel5
        '
        Me.SwLabel5.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel5.Location = New System.Drawing.Point(8, 32)
        Me.SwLabel5.Name = "SwLabel5"
        Me.SwLabel5.TabIndex = 6
        Me.SwLabel5.Text = "Date:"
        Me.SwLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AdminDebug
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 17)
        Me.ClientSize = New System.Drawing.Size(450, 464)
        Me.Controls.Add(Me.SwGroupBox2)
        Me.Controls.Add(Me.SwGroupBox1)
        Me.Controls.Add(Me.pbAttachDb)
        Me.Controls.Add(Me.pbRunScript)
        Me.Controls.Add(Me.pbDetchDb)
        Me.Name = "AdminDebug"
        Me.Text = "AdminDebug"
        Me.Controls.SetChildIndex(Me.pbDetchDb, 0)
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.pbRunScript, 0)
        Me.Controls.SetChildIndex(Me.pbAttachDb, 0)
        Me.Controls.SetChildIndex(Me.SwGroupBox1, 0)
        Me.Controls.SetChildIndex(Me.SwGroupBox2, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SwGroupBox1.ResumeLayout(False)
        Me.SwGroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents pbDetchDb As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents pbRunScript As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents pbAttachDb As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SwGroupBox1 As Melralin.Solutions.swWindowControls.swGroupBox
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel2 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel3 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents pbSplit As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents txtStartId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtCustomTextId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtLabelId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtRptId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel4 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents pbGenReportScripts As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents SwGroupBox2 As Melralin.Solutions.swWindowControls.swGroupBox
    Friend WithEvents SwLabel5 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtGenReportDt As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents cbBinds As Melralin.Solutions.swWindowControls.swCheckBox
    Friend WithEvents cbSection As Melralin.Solutions.swWindowControls.swCheckBox
    Friend WithEvents cbCustomLabels As Melralin.Solutions.swWindowControls.swCheckBox
    Friend WithEvents cbSubSection As Melralin.Solutions.swWindowControls.swCheckBox
    Friend WithEvents pbSplitInitial As Melralin.Solutions.swWindowControls.swButton
End Class
