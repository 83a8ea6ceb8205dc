<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
    Friend WithEvents lblVersion As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents Label2 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents Label4 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents pbResize As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents lblFramework As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblServicePack As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents pbAdmin As Melralin.Solutions.swWindowControls.swButtonGeneric

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
        Me.lblVersion = New Melralin.Solutions.swWindowControls.swLabel
        Me.Label2 = New Melralin.Solutions.swWindowControls.swLabel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label3 = New Melralin.Solutions.swWindowControls.swLabel
        Me.Label4 = New Melralin.Solutions.swWindowControls.swLabel
        Me.pbAdmin = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pbResize = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.lblFramework = New Melralin.Solutions.swWindowControls.swLabel
        Me.lblServicePack = New Melralin.Solutions.swWindowControls.swLabel
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Controls.Add(Me.pbResize)
        Me.pnlStandard.Controls.Add(Me.pbAdmin)
        Me.pnlStandard.Controls.SetChildIndex(Me.pbAdmin, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.swButtonClose, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.pbResize, 0)
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(96, 104)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(408, 24)
        Me.lblVersion.TabIndex = 1
        Me.lblVersion.Text = "ChiroWrite 2.2.0.0"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblVersion.ZControlId = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(96, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(408, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Copyright 2003-2014 Melralin Solutions"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.ZControlId = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(200, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(182, 63)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(96, 248)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(408, 80)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = resources.GetString("Label3.Text")
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.ZControlId = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(96, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(408, 24)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "All Rights Reserved"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.ZControlId = 0
        '
        'pbAdmin
        '
        Me.pbAdmin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbAdmin.Location = New System.Drawing.Point(8, 96)
        Me.pbAdmin.Name = "pbAdmin"
        Me.pbAdmin.Size = New System.Drawing.Size(64, 64)
        Me.pbAdmin.TabIndex = 1
        Me.pbAdmin.Text = "Admin"
        Me.pbAdmin.ZControlId = 0
        '
        'pbResize
        '
        Me.pbResize.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbResize.Location = New System.Drawing.Point(8, 255)
        Me.pbResize.Name = "pbResize"
        Me.pbResize.Size = New System.Drawing.Size(64, 64)
        Me.pbResize.TabIndex = 2
        Me.pbResize.Text = "Resize"
        Me.pbResize.ZControlId = 0
        '
        'lblFramework
        '
        Me.lblFramework.BackColor = System.Drawing.Color.Transparent
        Me.lblFramework.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFramework.Location = New System.Drawing.Point(96, 224)
        Me.lblFramework.Name = "lblFramework"
        Me.lblFramework.Size = New System.Drawing.Size(400, 24)
        Me.lblFramework.TabIndex = 6
        Me.lblFramework.Text = "Framework:"
        Me.lblFramework.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFramework.ZControlId = 0
        '
        'lblServicePack
        '
        Me.lblServicePack.BackColor = System.Drawing.Color.Transparent
        Me.lblServicePack.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServicePack.Location = New System.Drawing.Point(414, 192)
        Me.lblServicePack.Name = "lblServicePack"
        Me.lblServicePack.Size = New System.Drawing.Size(82, 24)
        Me.lblServicePack.TabIndex = 7
        Me.lblServicePack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblServicePack.ZControlId = 0
        '
        'About
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 17)
        Me.ClientSize = New System.Drawing.Size(512, 342)
        Me.Controls.Add(Me.lblServicePack)
        Me.Controls.Add(Me.lblFramework)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblVersion)
        Me.Name = "About"
        Me.Text = "About"
        Me.Controls.SetChildIndex(Me.lblVersion, 0)
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.PictureBox1, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.lblFramework, 0)
        Me.Controls.SetChildIndex(Me.lblServicePack, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
