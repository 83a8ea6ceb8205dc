<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WaitingRoom
    Inherits Melralin.Solutions.swfrmWfStandard.swfrmWfStandard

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

    Friend WithEvents lblHeader As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents fgWaitingRoom As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents SwLabel1 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents lblRoom As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents tUpdateTimer As System.Windows.Forms.Timer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WaitingRoom))
        Me.lblHeader = New Melralin.Solutions.swWindowControls.swLabel()
        Me.fgWaitingRoom = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.SwLabel1 = New Melralin.Solutions.swWindowControls.swLabel()
        Me.lblRoom = New Melralin.Solutions.swWindowControls.swLabel()
        Me.tUpdateTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgWaitingRoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHeader
        '
        Me.lblHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblHeader.BackColor = System.Drawing.Color.White
        Me.lblHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(0, 1)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.lblHeader.Size = New System.Drawing.Size(1024, 150)
        Me.lblHeader.TabIndex = 1
        Me.lblHeader.Text = "Welcome to the patient watiting room"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblHeader.ZControlId = 0
        '
        'fgWaitingRoom
        '
        Me.fgWaitingRoom.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgWaitingRoom.AllowEditing = False
        Me.fgWaitingRoom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fgWaitingRoom.BackColor = System.Drawing.Color.White
        Me.fgWaitingRoom.ColumnInfo = resources.GetString("fgWaitingRoom.ColumnInfo")
        Me.fgWaitingRoom.Enabled = False
        Me.fgWaitingRoom.ExtendLastCol = True
        Me.fgWaitingRoom.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgWaitingRoom.Font = New System.Drawing.Font("Microsoft Sans Serif", 45.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgWaitingRoom.ForeColor = System.Drawing.Color.Black
        Me.fgWaitingRoom.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.fgWaitingRoom.Location = New System.Drawing.Point(0, 255)
        Me.fgWaitingRoom.Name = "fgWaitingRoom"
        Me.fgWaitingRoom.Rows.Count = 0
        Me.fgWaitingRoom.Rows.DefaultSize = 74
        Me.fgWaitingRoom.Rows.Fixed = 0
        Me.fgWaitingRoom.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.fgWaitingRoom.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Column
        Me.fgWaitingRoom.Size = New System.Drawing.Size(1024, 465)
        Me.fgWaitingRoom.StyleInfo = resources.GetString("fgWaitingRoom.StyleInfo")
        Me.fgWaitingRoom.TabIndex = 124
        '
        'SwLabel1
        '
        Me.SwLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SwLabel1.AutoSize = True
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 45.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel1.Location = New System.Drawing.Point(116, 185)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(189, 69)
        Me.SwLabel1.TabIndex = 125
        Me.SwLabel1.Text = "Name"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel1.ZControlId = 255
        '
        'lblRoom
        '
        Me.lblRoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRoom.AutoSize = True
        Me.lblRoom.BackColor = System.Drawing.Color.Transparent
        Me.lblRoom.Font = New System.Drawing.Font("Microsoft Sans Serif", 45.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoom.Location = New System.Drawing.Point(738, 185)
        Me.lblRoom.Name = "lblRoom"
        Me.lblRoom.Size = New System.Drawing.Size(189, 69)
        Me.lblRoom.TabIndex = 126
        Me.lblRoom.Text = "Room"
        Me.lblRoom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblRoom.ZControlId = 255
        '
        'tUpdateTimer
        '
        Me.tUpdateTimer.Enabled = True
        Me.tUpdateTimer.Interval = 5000
        '
        'WaitingRoom
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 19)
        Me.ClientSize = New System.Drawing.Size(1024, 720)
        Me.ControlBox = False
        Me.Controls.Add(Me.fgWaitingRoom)
        Me.Controls.Add(Me.lblRoom)
        Me.Controls.Add(Me.SwLabel1)
        Me.Controls.Add(Me.lblHeader)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "WaitingRoom"
        Me.Text = ""
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.lblHeader, 0)
        Me.Controls.SetChildIndex(Me.SwLabel1, 0)
        Me.Controls.SetChildIndex(Me.lblRoom, 0)
        Me.Controls.SetChildIndex(Me.fgWaitingRoom, 0)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgWaitingRoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
