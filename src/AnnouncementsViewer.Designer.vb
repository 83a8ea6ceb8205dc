<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnnouncementsViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnnouncementsViewer))
        Me.wB = New AxSHDocVw.AxWebBrowser
        Me.SwGroupBox1 = New Melralin.Solutions.swWindowControls.swGroupBox
        Me.lblPageCount = New Melralin.Solutions.swWindowControls.swLabel
        Me.cbDontShow = New Melralin.Solutions.swWindowControls.swCheckBox
        Me.btnNext = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.btnPrev = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SwGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Size = New System.Drawing.Size(80, 486)
        '
        'wB
        '
        Me.wB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wB.Enabled = True
        Me.wB.Location = New System.Drawing.Point(80, 0)
        Me.wB.OcxState = CType(resources.GetObject("wB.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wB.Size = New System.Drawing.Size(813, 411)
        Me.wB.TabIndex = 0
        '
        'SwGroupBox1
        '
        Me.SwGroupBox1.Controls.Add(Me.lblPageCount)
        Me.SwGroupBox1.Controls.Add(Me.cbDontShow)
        Me.SwGroupBox1.Controls.Add(Me.btnNext)
        Me.SwGroupBox1.Controls.Add(Me.btnPrev)
        Me.SwGroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SwGroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwGroupBox1.Location = New System.Drawing.Point(80, 411)
        Me.SwGroupBox1.Name = "SwGroupBox1"
        Me.SwGroupBox1.Size = New System.Drawing.Size(813, 75)
        Me.SwGroupBox1.TabIndex = 8
        Me.SwGroupBox1.TabStop = False
        '
        'lblPageCount
        '
        Me.lblPageCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPageCount.BackColor = System.Drawing.Color.Transparent
        Me.lblPageCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPageCount.Location = New System.Drawing.Point(356, 16)
        Me.lblPageCount.Name = "lblPageCount"
        Me.lblPageCount.Size = New System.Drawing.Size(101, 48)
        Me.lblPageCount.TabIndex = 61
        Me.lblPageCount.Text = "1 of 1"
        Me.lblPageCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPageCount.ZControlId = 0
        '
        'cbDontShow
        '
        Me.cbDontShow.BackColor = System.Drawing.Color.Transparent
        Me.cbDontShow.Location = New System.Drawing.Point(99, 17)
        Me.cbDontShow.Name = "cbDontShow"
        Me.cbDontShow.Size = New System.Drawing.Size(149, 48)
        Me.cbDontShow.TabIndex = 1
        Me.cbDontShow.Text = "Don't Show Again"
        Me.cbDontShow.UseVisualStyleBackColor = False
        Me.cbDontShow.ZCheckedColor = 0
        Me.cbDontShow.ZColumnName = "capture_insurance"
        Me.cbDontShow.ZControlId = 0
        Me.cbDontShow.ZDatabaseValue = Nothing
        Me.cbDontShow.ZIsKey = False
        Me.cbDontShow.ZSaveValue = "Y"
        Me.cbDontShow.ZTableName = Nothing
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.Location = New System.Drawing.Point(747, 16)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(54, 48)
        Me.btnNext.TabIndex = 2
        Me.btnNext.ZControlId = 0
        '
        'btnPrev
        '
        Me.btnPrev.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPrev.Image = CType(resources.GetObject("btnPrev.Image"), System.Drawing.Image)
        Me.btnPrev.Location = New System.Drawing.Point(6, 16)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(54, 48)
        Me.btnPrev.TabIndex = 0
        Me.btnPrev.ZControlId = 0
        '
        'AnnouncementsViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(893, 486)
        Me.Controls.Add(Me.wB)
        Me.Controls.Add(Me.SwGroupBox1)
        Me.Name = "AnnouncementsViewer"
        Me.Text = "Announcements Viewer"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.SwGroupBox1, 0)
        Me.Controls.SetChildIndex(Me.wB, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SwGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents wB As AxSHDocVw.AxWebBrowser
    Friend WithEvents SwGroupBox1 As Melralin.Solutions.swWindowControls.swGroupBox
    Friend WithEvents btnNext As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents btnPrev As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents cbDontShow As Melralin.Solutions.swWindowControls.swCheckBox
    Friend WithEvents lblPageCount As Melralin.Solutions.swWindowControls.swLabel
End Class
