<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomDictionaryEdit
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
        Me.txtCustomId = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtWord = New Melralin.Solutions.swWindowControls.swTextBox
        Me.lblAddress = New Melralin.Solutions.swWindowControls.swLabel
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Size = New System.Drawing.Size(80, 184)
        '
        'txtCustomId
        '
        Me.txtCustomId.Location = New System.Drawing.Point(86, 191)
        Me.txtCustomId.Name = "txtCustomId"
        Me.txtCustomId.Size = New System.Drawing.Size(56, 24)
        Me.txtCustomId.TabIndex = 30
        Me.txtCustomId.Visible = False
        Me.txtCustomId.Z_Val_FieldReference = Nothing
        Me.txtCustomId.Z_Val_MaskEdit = ""
        Me.txtCustomId.Z_Val_RegExPattern = 0
        Me.txtCustomId.Z_Val_Required = False
        Me.txtCustomId.Z_Val_ShowErrorIcon = False
        Me.txtCustomId.Z_Val_ValidationMode = 0
        Me.txtCustomId.Z_Val_ValidText = Nothing
        Me.txtCustomId.ZColumnName = "custom_id"
        Me.txtCustomId.ZControlId = 0
        Me.txtCustomId.ZDataType = "Number"
        Me.txtCustomId.ZIsKey = True
        Me.txtCustomId.ZNotesMiscKey = False
        Me.txtCustomId.ZScreenPartId = 0
        Me.txtCustomId.ZTableName = Nothing
        '
        'txtWord
        '
        Me.txtWord.Location = New System.Drawing.Point(89, 55)
        Me.txtWord.MaxLength = 50
        Me.txtWord.Name = "txtWord"
        Me.txtWord.Size = New System.Drawing.Size(407, 24)
        Me.txtWord.TabIndex = 31
        Me.txtWord.Z_Val_FieldReference = Nothing
        Me.txtWord.Z_Val_MaskEdit = ""
        Me.txtWord.Z_Val_RegExPattern = 0
        Me.txtWord.Z_Val_Required = False
        Me.txtWord.Z_Val_ShowErrorIcon = False
        Me.txtWord.Z_Val_ValidationMode = 0
        Me.txtWord.Z_Val_ValidText = Nothing
        Me.txtWord.ZColumnName = "word"
        Me.txtWord.ZControlId = 0
        Me.txtWord.ZDataType = ""
        Me.txtWord.ZIsKey = False
        Me.txtWord.ZNotesMiscKey = False
        Me.txtWord.ZScreenPartId = 0
        Me.txtWord.ZTableName = Nothing
        '
        'lblAddress
        '
        Me.lblAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress.Location = New System.Drawing.Point(86, 18)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(132, 23)
        Me.lblAddress.TabIndex = 32
        Me.lblAddress.Text = "Custom Word:"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAddress.ZControlId = 0
        '
        'CustomDictionaryEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 184)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.txtWord)
        Me.Controls.Add(Me.txtCustomId)
        Me.Name = "CustomDictionaryEdit"
        Me.Text = "CustomDictionaryEdit"
        Me.ZTableName = "custom_dictionary"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.txtCustomId, 0)
        Me.Controls.SetChildIndex(Me.txtWord, 0)
        Me.Controls.SetChildIndex(Me.lblAddress, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCustomId As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtWord As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents lblAddress As Melralin.Solutions.swWindowControls.swLabel
End Class
