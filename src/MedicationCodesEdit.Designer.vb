<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MedicationCodesEdit
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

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
        Me.txtDescription = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtMedicationCodeId = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtCode = New Melralin.Solutions.swWindowControls.swTextBox
        Me.lblAddress = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Size = New System.Drawing.Size(80, 181)
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(209, 37)
        Me.txtDescription.MaxLength = 50
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(425, 24)
        Me.txtDescription.TabIndex = 33
        Me.txtDescription.Z_Val_FieldReference = Nothing
        Me.txtDescription.Z_Val_MaskEdit = ""
        Me.txtDescription.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtDescription.Z_Val_Required = False
        Me.txtDescription.Z_Val_ShowErrorIcon = False
        Me.txtDescription.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtDescription.Z_Val_ValidText = Nothing
        Me.txtDescription.ZColumnName = "description"
        Me.txtDescription.ZControlId = 0
        Me.txtDescription.ZDataType = ""
        Me.txtDescription.ZIsKey = False
        Me.txtDescription.ZNotesMiscKey = False
        Me.txtDescription.ZScreenPartId = 0
        Me.txtDescription.ZTableName = Nothing
        '
        'txtMedicationCodeId
        '
        Me.txtMedicationCodeId.Location = New System.Drawing.Point(101, 185)
        Me.txtMedicationCodeId.Name = "txtMedicationCodeId"
        Me.txtMedicationCodeId.Size = New System.Drawing.Size(56, 24)
        Me.txtMedicationCodeId.TabIndex = 32
        Me.txtMedicationCodeId.Visible = False
        Me.txtMedicationCodeId.Z_Val_FieldReference = Nothing
        Me.txtMedicationCodeId.Z_Val_MaskEdit = ""
        Me.txtMedicationCodeId.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtMedicationCodeId.Z_Val_Required = False
        Me.txtMedicationCodeId.Z_Val_ShowErrorIcon = False
        Me.txtMedicationCodeId.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtMedicationCodeId.Z_Val_ValidText = Nothing
        Me.txtMedicationCodeId.ZColumnName = "medication_code_id"
        Me.txtMedicationCodeId.ZControlId = 0
        Me.txtMedicationCodeId.ZDataType = "Number"
        Me.txtMedicationCodeId.ZIsKey = True
        Me.txtMedicationCodeId.ZNotesMiscKey = False
        Me.txtMedicationCodeId.ZScreenPartId = 0
        Me.txtMedicationCodeId.ZTableName = Nothing
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(209, 77)
        Me.txtCode.MaxLength = 30
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(425, 24)
        Me.txtCode.TabIndex = 34
        Me.txtCode.Z_Val_FieldReference = Nothing
        Me.txtCode.Z_Val_MaskEdit = ""
        Me.txtCode.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtCode.Z_Val_Required = False
        Me.txtCode.Z_Val_ShowErrorIcon = False
        Me.txtCode.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtCode.Z_Val_ValidText = Nothing
        Me.txtCode.ZColumnName = "code"
        Me.txtCode.ZControlId = 0
        Me.txtCode.ZDataType = ""
        Me.txtCode.ZIsKey = False
        Me.txtCode.ZNotesMiscKey = False
        Me.txtCode.ZScreenPartId = 0
        Me.txtCode.ZTableName = Nothing
        '
        'lblAddress
        '
        Me.lblAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress.Location = New System.Drawing.Point(86, 37)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(117, 23)
        Me.lblAddress.TabIndex = 35
        Me.lblAddress.Text = "Medication:"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAddress.ZControlId = 0
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Location = New System.Drawing.Point(86, 77)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(117, 23)
        Me.SwLabel1.TabIndex = 36
        Me.SwLabel1.Text = "Code:"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel1.ZControlId = 0
        '
        'MedicationCodesEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(650, 181)
        Me.Controls.Add(Me.SwLabel1)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.txtMedicationCodeId)
        Me.Name = "MedicationCodesEdit"
        Me.Text = "MedicationCodesEdit"
        Me.ZTableName = "medication_code"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.txtMedicationCodeId, 0)
        Me.Controls.SetChildIndex(Me.txtDescription, 0)
        Me.Controls.SetChildIndex(Me.txtCode, 0)
        Me.Controls.SetChildIndex(Me.lblAddress, 0)
        Me.Controls.SetChildIndex(Me.SwLabel1, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDescription As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtMedicationCodeId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtCode As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents lblAddress As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
End Class
