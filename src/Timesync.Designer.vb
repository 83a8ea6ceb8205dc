<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeSync
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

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
        Me.SwLabel41 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtNIST = New Melralin.Solutions.swWindowControls.swTextBox
        Me.btnSync = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel2 = New Melralin.Solutions.swWindowControls.swLabel
        Me.SwLabel3 = New Melralin.Solutions.swWindowControls.swLabel
        Me.txtNistTime = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtDbTime = New Melralin.Solutions.swWindowControls.swTextBox
        Me.txtLmTime = New System.Windows.Forms.TextBox
        Me.txtInfo = New System.Windows.Forms.TextBox
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Controls.Add(Me.btnSync)
        Me.pnlStandard.Size = New System.Drawing.Size(80, 249)
        Me.pnlStandard.Controls.SetChildIndex(Me.swButtonClose, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.btnSync, 0)
        '
        'SwLabel41
        '
        Me.SwLabel41.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel41.Location = New System.Drawing.Point(94, 33)
        Me.SwLabel41.Name = "SwLabel41"
        Me.SwLabel41.Size = New System.Drawing.Size(156, 24)
        Me.SwLabel41.TabIndex = 33
        Me.SwLabel41.Text = "NIST Server Address:"
        Me.SwLabel41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel41.ZControlId = 0
        '
        'txtNIST
        '
        Me.txtNIST.Location = New System.Drawing.Point(306, 33)
        Me.txtNIST.MaxLength = 40
        Me.txtNIST.Name = "txtNIST"
        Me.txtNIST.Size = New System.Drawing.Size(240, 24)
        Me.txtNIST.TabIndex = 34
        Me.txtNIST.Text = "time-b.nist.gov"
        Me.txtNIST.Z_Val_FieldReference = Nothing
        Me.txtNIST.Z_Val_MaskEdit = ""
        Me.txtNIST.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.Off
        Me.txtNIST.Z_Val_Required = False
        Me.txtNIST.Z_Val_ShowErrorIcon = False
        Me.txtNIST.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.Off
        Me.txtNIST.Z_Val_ValidText = Nothing
        Me.txtNIST.ZColumnName = ""
        Me.txtNIST.ZControlId = 0
        Me.txtNIST.ZDataType = Nothing
        Me.txtNIST.ZIsKey = False
        Me.txtNIST.ZNotesMiscKey = False
        Me.txtNIST.ZScreenPartId = 0
        Me.txtNIST.ZTableName = Nothing
        '
        'btnSync
        '
        Me.btnSync.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSync.Location = New System.Drawing.Point(8, 96)
        Me.btnSync.Name = "btnSync"
        Me.btnSync.Size = New System.Drawing.Size(64, 64)
        Me.btnSync.TabIndex = 4
        Me.btnSync.Text = "Sync"
        Me.btnSync.ZControlId = 0
        '
        'timer1
        '
        Me.timer1.Enabled = True
        Me.timer1.Interval = 4000
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Location = New System.Drawing.Point(94, 63)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(156, 24)
        Me.SwLabel1.TabIndex = 35
        Me.SwLabel1.Text = "NIST Server Time:"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel1.ZControlId = 0
        '
        'SwLabel2
        '
        Me.SwLabel2.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel2.Location = New System.Drawing.Point(94, 93)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(174, 24)
        Me.SwLabel2.TabIndex = 36
        Me.SwLabel2.Text = "Database Server Time:"
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel2.ZControlId = 0
        '
        'SwLabel3
        '
        Me.SwLabel3.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel3.Location = New System.Drawing.Point(94, 123)
        Me.SwLabel3.Name = "SwLabel3"
        Me.SwLabel3.Size = New System.Drawing.Size(156, 24)
        Me.SwLabel3.TabIndex = 37
        Me.SwLabel3.Text = "Local Machine Time:"
        Me.SwLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel3.ZControlId = 0
        '
        'txtNistTime
        '
        Me.txtNistTime.Location = New System.Drawing.Point(306, 63)
        Me.txtNistTime.MaxLength = 40
        Me.txtNistTime.Name = "txtNistTime"
        Me.txtNistTime.ReadOnly = True
        Me.txtNistTime.Size = New System.Drawing.Size(240, 24)
        Me.txtNistTime.TabIndex = 38
        Me.txtNistTime.Z_Val_FieldReference = Nothing
        Me.txtNistTime.Z_Val_MaskEdit = ""
        Me.txtNistTime.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.Off
        Me.txtNistTime.Z_Val_Required = False
        Me.txtNistTime.Z_Val_ShowErrorIcon = False
        Me.txtNistTime.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.Off
        Me.txtNistTime.Z_Val_ValidText = Nothing
        Me.txtNistTime.ZColumnName = ""
        Me.txtNistTime.ZControlId = 0
        Me.txtNistTime.ZDataType = Nothing
        Me.txtNistTime.ZIsKey = False
        Me.txtNistTime.ZNotesMiscKey = False
        Me.txtNistTime.ZScreenPartId = 0
        Me.txtNistTime.ZTableName = Nothing
        '
        'txtDbTime
        '
        Me.txtDbTime.Location = New System.Drawing.Point(306, 93)
        Me.txtDbTime.MaxLength = 40
        Me.txtDbTime.Name = "txtDbTime"
        Me.txtDbTime.ReadOnly = True
        Me.txtDbTime.Size = New System.Drawing.Size(240, 24)
        Me.txtDbTime.TabIndex = 39
        Me.txtDbTime.Z_Val_FieldReference = Nothing
        Me.txtDbTime.Z_Val_MaskEdit = ""
        Me.txtDbTime.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.Off
        Me.txtDbTime.Z_Val_Required = False
        Me.txtDbTime.Z_Val_ShowErrorIcon = False
        Me.txtDbTime.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.Off
        Me.txtDbTime.Z_Val_ValidText = Nothing
        Me.txtDbTime.ZColumnName = ""
        Me.txtDbTime.ZControlId = 0
        Me.txtDbTime.ZDataType = Nothing
        Me.txtDbTime.ZIsKey = False
        Me.txtDbTime.ZNotesMiscKey = False
        Me.txtDbTime.ZScreenPartId = 0
        Me.txtDbTime.ZTableName = Nothing
        '
        'txtLmTime
        '
        Me.txtLmTime.Location = New System.Drawing.Point(306, 123)
        Me.txtLmTime.Name = "txtLmTime"
        Me.txtLmTime.ReadOnly = True
        Me.txtLmTime.Size = New System.Drawing.Size(240, 24)
        Me.txtLmTime.TabIndex = 41
        '
        'txtInfo
        '
        Me.txtInfo.BackColor = System.Drawing.SystemColors.Control
        Me.txtInfo.ForeColor = System.Drawing.Color.Red
        Me.txtInfo.Location = New System.Drawing.Point(97, 165)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        Me.txtInfo.Size = New System.Drawing.Size(449, 75)
        Me.txtInfo.TabIndex = 42
        '
        'TimeSync
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(558, 249)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.txtLmTime)
        Me.Controls.Add(Me.txtDbTime)
        Me.Controls.Add(Me.txtNistTime)
        Me.Controls.Add(Me.SwLabel3)
        Me.Controls.Add(Me.SwLabel2)
        Me.Controls.Add(Me.SwLabel1)
        Me.Controls.Add(Me.SwLabel41)
        Me.Controls.Add(Me.txtNIST)
        Me.Name = "TimeSync"
        Me.Text = "Time Sync"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.txtNIST, 0)
        Me.Controls.SetChildIndex(Me.SwLabel41, 0)
        Me.Controls.SetChildIndex(Me.SwLabel1, 0)
        Me.Controls.SetChildIndex(Me.SwLabel2, 0)
        Me.Controls.SetChildIndex(Me.SwLabel3, 0)
        Me.Controls.SetChildIndex(Me.txtNistTime, 0)
        Me.Controls.SetChildIndex(Me.txtDbTime, 0)
        Me.Controls.SetChildIndex(Me.txtLmTime, 0)
        Me.Controls.SetChildIndex(Me.txtInfo, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SwLabel41 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtNIST As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents btnSync As Melralin.Solutions.swWindowControls.swButtonGeneric
    Private WithEvents timer1 As System.Windows.Forms.Timer
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel2 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel3 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents txtNistTime As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtDbTime As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents txtLmTime As System.Windows.Forms.TextBox
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
End Class
