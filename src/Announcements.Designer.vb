<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Announcements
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Announcements))
        Me.fgAnnouncements = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pbView = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgAnnouncements, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Controls.Add(Me.pbView)
        Me.pnlStandard.Size = New System.Drawing.Size(80, 321)
        Me.pnlStandard.Controls.SetChildIndex(Me.swButtonClose, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.pbView, 0)
        '
        'fgAnnouncements
        '
        Me.fgAnnouncements.AllowEditing = False
        Me.fgAnnouncements.ColumnInfo = resources.GetString("fgAnnouncements.ColumnInfo")
        Me.fgAnnouncements.ExtendLastCol = True
        Me.fgAnnouncements.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgAnnouncements.Location = New System.Drawing.Point(86, 8)
        Me.fgAnnouncements.Name = "fgAnnouncements"
        Me.fgAnnouncements.Rows.Count = 1
        Me.fgAnnouncements.Rows.DefaultSize = 25
        Me.fgAnnouncements.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgAnnouncements.Size = New System.Drawing.Size(569, 305)
        Me.fgAnnouncements.StyleInfo = resources.GetString("fgAnnouncements.StyleInfo")
        Me.fgAnnouncements.TabIndex = 21
        '
        'pbView
        '
        Me.pbView.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbView.Location = New System.Drawing.Point(8, 96)
        Me.pbView.Name = "pbView"
        Me.pbView.Size = New System.Drawing.Size(64, 64)
        Me.pbView.TabIndex = 6
        Me.pbView.Text = "View"
        Me.pbView.ZControlId = 0
        '
        'Announcements
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(663, 321)
        Me.Controls.Add(Me.fgAnnouncements)
        Me.Name = "Announcements"
        Me.Text = "Announcements"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.fgAnnouncements, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgAnnouncements, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fgAnnouncements As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pbView As Melralin.Solutions.swWindowControls.swButtonGeneric
End Class
