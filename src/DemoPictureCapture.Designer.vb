<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DemoPictureCapture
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
        Me.cameraControl = New Camera_NET.CameraControl()
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Size = New System.Drawing.Size(80, 692)
        '
        'cameraControl
        '
        Me.cameraControl.DirectShowLogFilepath = ""
        Me.cameraControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cameraControl.Location = New System.Drawing.Point(80, 0)
        Me.cameraControl.Margin = New System.Windows.Forms.Padding(6)
        Me.cameraControl.Name = "cameraControl"
        Me.cameraControl.Size = New System.Drawing.Size(927, 692)
        Me.cameraControl.TabIndex = 7
        '
        'DemoPictureCapture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1007, 692)
        Me.Controls.Add(Me.cameraControl)
        Me.Name = "DemoPictureCapture"
        Me.Text = "DemoPictureCapture"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.cameraControl, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cameraControl As Camera_NET.CameraControl
End Class
