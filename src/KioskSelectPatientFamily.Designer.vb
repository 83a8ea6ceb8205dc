<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KioskSelectPatientFamily
    Inherits Melralin.Solutions.swfrmBase.swfrmBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pbSave As Melralin.Solutions.swWindowControls.swButton
    Friend WithEvents SwLabel4 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents fgNames As C1.Win.C1FlexGrid.C1FlexGrid
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KioskSelectPatientFamily))
        Me.pbSave = New Melralin.Solutions.swWindowControls.swButton
        Me.SwLabel4 = New Melralin.Solutions.swWindowControls.swLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.fgNames = New C1.Win.C1FlexGrid.C1FlexGrid
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.fgNames, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbSave
        '
        Me.pbSave.BackColor = System.Drawing.Color.GreenYellow
        Me.pbSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pbSave.Location = New System.Drawing.Point(128, 360)
        Me.pbSave.Name = "pbSave"
        Me.pbSave.Size = New System.Drawing.Size(272, 72)
        Me.pbSave.TabIndex = 46
        Me.pbSave.Text = "Continue"
        Me.pbSave.UseVisualStyleBackColor = False
        Me.pbSave.ZControlId = 240
        '
        'SwLabel4
        '
        Me.SwLabel4.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.SwLabel4.Location = New System.Drawing.Point(120, 40)
        Me.SwLabel4.Name = "SwLabel4"
        Me.SwLabel4.Size = New System.Drawing.Size(544, 104)
        Me.SwLabel4.TabIndex = 50
        Me.SwLabel4.Text = "Please Select Which Members To Check-In"
        Me.SwLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.SwLabel4.ZControlId = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.fgNames)
        Me.Panel1.Controls.Add(Me.pbSave)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(120, 160)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(544, 472)
        Me.Panel1.TabIndex = 49
        '
        'fgNames
        '
        Me.fgNames.AllowEditing = False
        Me.fgNames.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.fgNames.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgNames.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgNames.ColumnInfo = resources.GetString("fgNames.ColumnInfo")
        Me.fgNames.ExtendLastCol = True
        Me.fgNames.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgNames.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.fgNames.Location = New System.Drawing.Point(16, 16)
        Me.fgNames.Name = "fgNames"
        Me.fgNames.Rows.Count = 1
        Me.fgNames.Rows.DefaultSize = 48
        Me.fgNames.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgNames.Size = New System.Drawing.Size(520, 312)
        Me.fgNames.StyleInfo = resources.GetString("fgNames.StyleInfo")
        Me.fgNames.TabIndex = 58
        '
        'KioskSelectPatientFamily
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 19)
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(784, 664)
        Me.ControlBox = False
        Me.Controls.Add(Me.SwLabel4)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "KioskSelectPatientFamily"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kiosk Password"
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.SwLabel4, 0)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgNames, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
