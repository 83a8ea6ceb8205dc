Partial Public Class CheckInAssign
    Inherits Melralin.Solutions.swfrmStandardSave.swfrmStandardSave

    Friend WithEvents SwLabel2 As melralin.solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel1 As melralin.solutions.swWindowControls.swLabel
    Friend WithEvents fgRooms As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblName As melralin.solutions.swWindowControls.swLabel
    Friend WithEvents SwLabel3 As melralin.solutions.swWindowControls.swLabel
    Friend WithEvents fgProviders As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgVisitReasons As C1.Win.C1FlexGrid.C1FlexGrid

    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fgRooms = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.SwLabel2 = New melralin.solutions.swWindowControls.swLabel
        Me.SwLabel1 = New melralin.solutions.swWindowControls.swLabel
        Me.fgProviders = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.SwLabel3 = New melralin.solutions.swWindowControls.swLabel
        Me.fgVisitReasons = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lblName = New melralin.solutions.swWindowControls.swLabel
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgRooms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgProviders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgVisitReasons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Name = "pnlStandard"
        Me.pnlStandard.Size = New System.Drawing.Size(80, 416)
        '
        'swButtonClose
        '
        Me.swButtonClose.Name = "swButtonClose"
        '
        'fgRooms
        '
        Me.fgRooms.AllowEditing = False
        Me.fgRooms.BackColor = System.Drawing.SystemColors.Window
        Me.fgRooms.ColumnInfo = "2,0,0,0,0,115,Columns:0{Visible:False;DataType:System.Int32;TextAlign:RightCent" & _
        "er;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:58;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgRooms.ExtendLastCol = True
        Me.fgRooms.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgRooms.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fgRooms.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.fgRooms.Location = New System.Drawing.Point(96, 80)
        Me.fgRooms.Name = "fgRooms"
        Me.fgRooms.Rows.Fixed = 0
        Me.fgRooms.Size = New System.Drawing.Size(120, 328)
        Me.fgRooms.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 12pt;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fixed{BackColor:Control;ForeColo" & _
        "r:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeC" & _
        "olor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor" & _
        ":Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppW" & _
        "orkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColo" & _
        "r:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:Con" & _
        "trolDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:Whit" & _
        "e;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlD" & _
        "arkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.fgRooms.TabIndex = 6
        '
        'SwLabel2
        '
        Me.SwLabel2.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.SwLabel2.Location = New System.Drawing.Point(104, 48)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(55, 24)
        Me.SwLabel2.TabIndex = 16
        Me.SwLabel2.Text = "Room"
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.SwLabel1.Location = New System.Drawing.Point(248, 48)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(80, 24)
        Me.SwLabel1.TabIndex = 18
        Me.SwLabel1.Text = "Provider"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fgProviders
        '
        Me.fgProviders.AllowEditing = False
        Me.fgProviders.BackColor = System.Drawing.SystemColors.Window
        Me.fgProviders.ColumnInfo = "2,0,0,0,0,115,Columns:0{Visible:False;DataType:System.Int32;TextAlign:RightCent" & _
        "er;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgProviders.ExtendLastCol = True
        Me.fgProviders.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgProviders.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fgProviders.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.fgProviders.Location = New System.Drawing.Point(232, 80)
        Me.fgProviders.Name = "fgProviders"
        Me.fgProviders.Rows.Fixed = 0
        Me.fgProviders.Size = New System.Drawing.Size(216, 328)
        Me.fgProviders.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 12pt;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fixed{BackColor:Control;ForeColo" & _
        "r:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeC" & _
        "olor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor" & _
        ":Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppW" & _
        "orkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColo" & _
        "r:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:Con" & _
        "trolDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:Whit" & _
        "e;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlD" & _
        "arkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.fgProviders.TabIndex = 17
        '
        'SwLabel3
        '
        Me.SwLabel3.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.SwLabel3.Location = New System.Drawing.Point(480, 48)
        Me.SwLabel3.Name = "SwLabel3"
        Me.SwLabel3.Size = New System.Drawing.Size(176, 24)
        Me.SwLabel3.TabIndex = 20
        Me.SwLabel3.Text = "Visit Reason"
        Me.SwLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fgVisitReasons
        '
        Me.fgVisitReasons.AllowEditing = False
        Me.fgVisitReasons.BackColor = System.Drawing.SystemColors.Window
        Me.fgVisitReasons.ColumnInfo = "2,0,0,0,0,115,Columns:0{Visible:False;DataType:System.Int32;TextAlign:RightCent" & _
        "er;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgVisitReasons.ExtendLastCol = True
        Me.fgVisitReasons.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgVisitReasons.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fgVisitReasons.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.fgVisitReasons.Location = New System.Drawing.Point(464, 80)
        Me.fgVisitReasons.Name = "fgVisitReasons"
        Me.fgVisitReasons.Rows.Fixed = 0
        Me.fgVisitReasons.Size = New System.Drawing.Size(248, 328)
        Me.fgVisitReasons.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 12pt;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fixed{BackColor:Control;ForeColo" & _
        "r:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeC" & _
        "olor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor" & _
        ":Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppW" & _
        "orkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColo" & _
        "r:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:Con" & _
        "trolDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:Whit" & _
        "e;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlD" & _
        "arkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.fgVisitReasons.TabIndex = 19
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.Transparent
        Me.lblName.Location = New System.Drawing.Point(104, 16)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(552, 20)
        Me.lblName.TabIndex = 21
        Me.lblName.Text = "Checkin Assignments For :"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckInAssign
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 17)
        Me.ClientSize = New System.Drawing.Size(746, 416)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.SwLabel3)
        Me.Controls.Add(Me.fgVisitReasons)
        Me.Controls.Add(Me.SwLabel1)
        Me.Controls.Add(Me.fgProviders)
        Me.Controls.Add(Me.SwLabel2)
        Me.Controls.Add(Me.fgRooms)
        Me.Name = "CheckInAssign"
        Me.Text = "Check In Assignments"
        Me.ZTableName = ""
        Me.Controls.SetChildIndex(Me.fgRooms, 0)
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.SwLabel2, 0)
        Me.Controls.SetChildIndex(Me.fgProviders, 0)
        Me.Controls.SetChildIndex(Me.SwLabel1, 0)
        Me.Controls.SetChildIndex(Me.fgVisitReasons, 0)
        Me.Controls.SetChildIndex(Me.SwLabel3, 0)
        Me.Controls.SetChildIndex(Me.lblName, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgRooms, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgProviders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgVisitReasons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
