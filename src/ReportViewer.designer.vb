<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportViewer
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
    Friend WithEvents tb As System.Windows.Forms.ToolBar
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents visitReportViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.visitReportViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Name = "pnlStandard"
        Me.pnlStandard.Size = New System.Drawing.Size(80, 604)
        '
        'swButtonClose
        '
        Me.swButtonClose.Name = "swButtonClose"
        '
        'myDataset
        '
        Me.myDataset.DataSetName = "dsOffice"
        '
        'visitReportViewer
        '
        Me.visitReportViewer.ActiveViewIndex = -1
        Me.visitReportViewer.DisplayGroupTree = False
        Me.visitReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.visitReportViewer.Location = New System.Drawing.Point(80, 0)
        Me.visitReportViewer.Name = "visitReportViewer"
        Me.visitReportViewer.ReportSource = Nothing
        Me.visitReportViewer.ShowCloseButton = False
        Me.visitReportViewer.ShowExportButton = False
        Me.visitReportViewer.ShowRefreshButton = False
        Me.visitReportViewer.ShowTextSearchButton = False
        Me.visitReportViewer.Size = New System.Drawing.Size(898, 604)
        Me.visitReportViewer.TabIndex = 6
        '
        'ReportViewer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 17)
        Me.ClientSize = New System.Drawing.Size(978, 604)
        Me.Controls.Add(Me.visitReportViewer)
        Me.Name = "ReportViewer"
        Me.Text = "ReportViewer"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.visitReportViewer, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
