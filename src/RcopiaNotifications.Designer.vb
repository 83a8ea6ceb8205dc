Partial Class RcopiaNotifications
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RcopiaNotifications))
        Me.wB = New AxSHDocVw.AxWebBrowser
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'swButtonClose
        '
        Me.swButtonClose.Name = "swButtonClose"
        '
        'pnlStandard
        '
        Me.pnlStandard.Name = "pnlStandard"
        Me.pnlStandard.Size = New System.Drawing.Size(80, 624)
        '
        'wB
        '
        Me.wB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wB.Enabled = True
        Me.wB.Location = New System.Drawing.Point(80, 0)
        Me.wB.OcxState = CType(resources.GetObject("wB.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wB.Size = New System.Drawing.Size(930, 624)
        Me.wB.TabIndex = 6
        '
        'RcopiaNotifications
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 17)
        Me.ClientSize = New System.Drawing.Size(1010, 624)
        Me.Controls.Add(Me.wB)
        Me.Name = "RcopiaNotifications"
        Me.Text = "Rcopia Notifications"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.wB, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wB As AxSHDocVw.AxWebBrowser
End Class
