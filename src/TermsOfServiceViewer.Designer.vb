<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TermsOfServiceViewer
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

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TermsOfServiceViewer))
        Me.wB = New AxSHDocVw.AxWebBrowser
        Me.SwGroupBox1 = New Melralin.Solutions.swWindowControls.swGroupBox
        Me.btnSelect = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.SwGroupBox2 = New Melralin.Solutions.swWindowControls.swGroupBox
        Me.SwLabel2 = New Melralin.Solutions.swWindowControls.swLabel
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SwGroupBox1.SuspendLayout()
        Me.SwGroupBox2.SuspendLayout()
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
        Me.wB.Location = New System.Drawing.Point(80, 75)
        Me.wB.OcxState = CType(resources.GetObject("wB.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wB.Size = New System.Drawing.Size(813, 336)
        Me.wB.TabIndex = 0
        '
        'SwGroupBox1
        '
        Me.SwGroupBox1.Controls.Add(Me.btnSelect)
        Me.SwGroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SwGroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwGroupBox1.Location = New System.Drawing.Point(80, 411)
        Me.SwGroupBox1.Name = "SwGroupBox1"
        Me.SwGroupBox1.Size = New System.Drawing.Size(813, 75)
        Me.SwGroupBox1.TabIndex = 8
        Me.SwGroupBox1.TabStop = False
        '
        'btnSelect
        '
        Me.btnSelect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect.Location = New System.Drawing.Point(6, 23)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(801, 46)
        Me.btnSelect.TabIndex = 4
        Me.btnSelect.Text = "Accept Terms Of Service"
        Me.btnSelect.ZControlId = CType(0, Short)
        '
        'SwGroupBox2
        '
        Me.SwGroupBox2.Controls.Add(Me.SwLabel2)
        Me.SwGroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.SwGroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwGroupBox2.Location = New System.Drawing.Point(80, 0)
        Me.SwGroupBox2.Name = "SwGroupBox2"
        Me.SwGroupBox2.Size = New System.Drawing.Size(813, 75)
        Me.SwGroupBox2.TabIndex = 9
        Me.SwGroupBox2.TabStop = False
        '
        'SwLabel2
        '
        Me.SwLabel2.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SwLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel2.Location = New System.Drawing.Point(3, 20)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(807, 52)
        Me.SwLabel2.TabIndex = 16
        Me.SwLabel2.Text = "We have updated our terms of service to reflect new offerings available.  Please " & _
            "take a moment to review and accept the Terms Of Service.  This message will stop" & _
            " appearing once the terms are accepted."
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel2.ZControlId = CType(0, Short)
        '
        'TermsOfServiceViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(893, 486)
        Me.Controls.Add(Me.wB)
        Me.Controls.Add(Me.SwGroupBox2)
        Me.Controls.Add(Me.SwGroupBox1)
        Me.Name = "TermsOfServiceViewer"
        Me.Text = "Announcements Viewer"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.SwGroupBox1, 0)
        Me.Controls.SetChildIndex(Me.SwGroupBox2, 0)
        Me.Controls.SetChildIndex(Me.wB, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SwGroupBox1.ResumeLayout(False)
        Me.SwGroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents wB As AxSHDocVw.AxWebBrowser
    Friend WithEvents SwGroupBox1 As Melralin.Solutions.swWindowControls.swGroupBox
    Friend WithEvents btnSelect As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents SwGroupBox2 As Melralin.Solutions.swWindowControls.swGroupBox
    Friend WithEvents SwLabel2 As Melralin.Solutions.swWindowControls.swLabel

End Class
