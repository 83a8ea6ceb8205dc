<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PendingPatientImages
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PendingPatientImages))
        Me.fgPatientImages = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgPatientImages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlStandard.Size = New System.Drawing.Size(80, 477)
        '
        'swButtonClose
        '
        Me.swButtonClose.Margin = New System.Windows.Forms.Padding(4)
        '
        'fgPatientImages
        '
        Me.fgPatientImages.ColumnInfo = resources.GetString("fgPatientImages.ColumnInfo")
        Me.fgPatientImages.ExtendLastCol = True
        Me.fgPatientImages.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgPatientImages.Location = New System.Drawing.Point(87, 8)
        Me.fgPatientImages.Name = "fgPatientImages"
        Me.fgPatientImages.Rows.Count = 1
        Me.fgPatientImages.Rows.DefaultSize = 25
        Me.fgPatientImages.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgPatientImages.Size = New System.Drawing.Size(648, 459)
        Me.fgPatientImages.StyleInfo = resources.GetString("fgPatientImages.StyleInfo")
        Me.fgPatientImages.TabIndex = 6
        '
        'PendingPatientImages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(744, 477)
        Me.Controls.Add(Me.fgPatientImages)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "PendingPatientImages"
        Me.Text = "Pending Patient Images"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.fgPatientImages, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgPatientImages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fgPatientImages As C1.Win.C1FlexGrid.C1FlexGrid
End Class
