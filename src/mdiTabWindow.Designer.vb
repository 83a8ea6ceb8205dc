<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdiTabWindow
    Inherits System.Windows.Forms.Form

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
        Me.mdiMainTab = New C1.Win.C1Command.C1DockingTab
        CType(Me.mdiMainTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mdiMainTab
        '
        Me.mdiMainTab.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.mdiMainTab.CanCloseTabs = True
        Me.mdiMainTab.CanMoveTabs = True
        Me.mdiMainTab.CloseBox = C1.Win.C1Command.CloseBoxPositionEnum.AllPages
        Me.mdiMainTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mdiMainTab.KeepClosedPages = False
        Me.mdiMainTab.Location = New System.Drawing.Point(0, 0)
        Me.mdiMainTab.Name = "mdiMainTab"
        Me.mdiMainTab.SelectedTabBold = True
        Me.mdiMainTab.Size = New System.Drawing.Size(604, 446)
        Me.mdiMainTab.TabIndex = 0
        Me.mdiMainTab.TabsSpacing = -10
        Me.mdiMainTab.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2003
        Me.mdiMainTab.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Black
        '
        'mdiTabWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(604, 446)
        Me.ControlBox = False
        Me.Controls.Add(Me.mdiMainTab)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "mdiTabWindow"
        CType(Me.mdiMainTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mdiMainTab As C1.Win.C1Command.C1DockingTab

End Class
