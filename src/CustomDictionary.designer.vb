<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomDictionary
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomDictionary))
        Me.fgWords = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.btnRemove = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.btnNew = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.btnEdit = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgWords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Controls.Add(Me.btnEdit)
        Me.pnlStandard.Controls.Add(Me.btnNew)
        Me.pnlStandard.Controls.Add(Me.btnRemove)
        Me.pnlStandard.Size = New System.Drawing.Size(80, 328)
        Me.pnlStandard.Controls.SetChildIndex(Me.swButtonClose, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.btnRemove, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.btnNew, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.btnEdit, 0)
        '
        'fgWords
        '
        Me.fgWords.ColumnInfo = resources.GetString("fgWords.ColumnInfo")
        Me.fgWords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgWords.ExtendLastCol = True
        Me.fgWords.Location = New System.Drawing.Point(80, 0)
        Me.fgWords.Name = "fgWords"
        Me.fgWords.Rows.DefaultSize = 23
        Me.fgWords.Size = New System.Drawing.Size(432, 328)
        Me.fgWords.StyleInfo = resources.GetString("fgWords.StyleInfo")
        Me.fgWords.TabIndex = 6
        '
        'btnRemove
        '
        Me.btnRemove.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemove.Location = New System.Drawing.Point(8, 226)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(64, 64)
        Me.btnRemove.TabIndex = 4
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.ZControlId = 0
        '
        'btnNew
        '
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNew.Location = New System.Drawing.Point(8, 86)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(64, 64)
        Me.btnNew.TabIndex = 5
        Me.btnNew.Text = "New"
        Me.btnNew.ZControlId = 0
        '
        'btnEdit
        '
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEdit.Location = New System.Drawing.Point(8, 156)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(64, 64)
        Me.btnEdit.TabIndex = 6
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.ZControlId = 0
        '
        'CustomDictionary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 328)
        Me.Controls.Add(Me.fgWords)
        Me.Name = "CustomDictionary"
        Me.Text = "CustomDictionary"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.fgWords, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgWords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fgWords As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnRemove As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents btnNew As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents btnEdit As Melralin.Solutions.swWindowControls.swButtonGeneric
End Class
