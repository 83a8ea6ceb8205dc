<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShowDemo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents rbGreat As Melralin.Solutions.swWindowControls.swRadioButton
    Friend WithEvents rbOk As Melralin.Solutions.swWindowControls.swRadioButton
    Friend WithEvents rbLousy As Melralin.Solutions.swWindowControls.swRadioButton
    Friend WithEvents Panel2 As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents InkToolBar1 As Leszynski.Ink.InkToolBar
    Friend WithEvents InkPictureEx1 As Engworks.Ink.InkPictureEx
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbYes As Melralin.Solutions.swWindowControls.swRadioButton
    Friend WithEvents rbNo As Melralin.Solutions.swWindowControls.swRadioButton
    Friend WithEvents txtShowsAttended As melralin.solutions.inkcontrols.swInkEdit
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ShowDemo))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New Melralin.Solutions.swWindowControls.swPanel
        Me.rbGreat = New Melralin.Solutions.swWindowControls.swRadioButton
        Me.rbOk = New Melralin.Solutions.swWindowControls.swRadioButton
        Me.rbLousy = New Melralin.Solutions.swWindowControls.swRadioButton
        Me.Panel2 = New Melralin.Solutions.swWindowControls.swPanel
        Me.rbYes = New Melralin.Solutions.swWindowControls.swRadioButton
        Me.rbNo = New Melralin.Solutions.swWindowControls.swRadioButton
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.InkToolBar1 = New Leszynski.Ink.InkToolBar
        Me.InkPictureEx1 = New Engworks.Ink.InkPictureEx
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtShowsAttended = New melralin.solutions.inkcontrols.swInkEdit
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Current Condition:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Enjoying Show:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Location:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.rbGreat)
        Me.Panel1.Controls.Add(Me.rbOk)
        Me.Panel1.Controls.Add(Me.rbLousy)
        Me.Panel1.Location = New System.Drawing.Point(168, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(472, 40)
        Me.Panel1.TabIndex = 1
        Me.Panel1.ZPanelType = Melralin.Solutions.swWindowControls.enumPanelType.Custom1
        '
        'rbGreat
        '
        Me.rbGreat.BackColor = System.Drawing.Color.Transparent
        Me.rbGreat.Location = New System.Drawing.Point(16, 8)
        Me.rbGreat.Name = "rbGreat"
        Me.rbGreat.Size = New System.Drawing.Size(136, 24)
        Me.rbGreat.TabIndex = 0
        Me.rbGreat.Text = "Feeling Great"
        Me.rbGreat.ZColumnName = Nothing
        Me.rbGreat.ZControlId = 0
        Me.rbGreat.ZDatabaseValue = Nothing
        Me.rbGreat.ZFamily = Melralin.Solutions.swWindowControls.enumFieldFamilyY.None
        Me.rbGreat.ZIsKey = False
        Me.rbGreat.ZSaveValue = Nothing
        Me.rbGreat.ZTableName = Nothing
        '
        'rbOk
        '
        Me.rbOk.BackColor = System.Drawing.Color.Transparent
        Me.rbOk.Location = New System.Drawing.Point(176, 8)
        Me.rbOk.Name = "rbOk"
        Me.rbOk.Size = New System.Drawing.Size(136, 24)
        Me.rbOk.TabIndex = 1
        Me.rbOk.Text = "Feeling Ok"
        Me.rbOk.ZColumnName = Nothing
        Me.rbOk.ZControlId = 0
        Me.rbOk.ZDatabaseValue = Nothing
        Me.rbOk.ZFamily = Melralin.Solutions.swWindowControls.enumFieldFamilyY.None
        Me.rbOk.ZIsKey = False
        Me.rbOk.ZSaveValue = Nothing
        Me.rbOk.ZTableName = Nothing
        '
        'rbLousy
        '
        Me.rbLousy.BackColor = System.Drawing.Color.Transparent
        Me.rbLousy.Location = New System.Drawing.Point(320, 8)
        Me.rbLousy.Name = "rbLousy"
        Me.rbLousy.Size = New System.Drawing.Size(136, 24)
        Me.rbLousy.TabIndex = 2
        Me.rbLousy.Text = "Feeling Lousy"
        Me.rbLousy.ZColumnName = Nothing
        Me.rbLousy.ZControlId = 0
        Me.rbLousy.ZDatabaseValue = Nothing
        Me.rbLousy.ZFamily = Melralin.Solutions.swWindowControls.enumFieldFamilyY.None
        Me.rbLousy.ZIsKey = False
        Me.rbLousy.ZSaveValue = Nothing
        Me.rbLousy.ZTableName = Nothing
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.rbYes)
        Me.Panel2.Controls.Add(Me.rbNo)
        Me.Panel2.Location = New System.Drawing.Point(168, 48)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(304, 40)
        Me.Panel2.TabIndex = 3
        Me.Panel2.ZPanelType = Melralin.Solutions.swWindowControls.enumPanelType.Custom1
        '
        'rbYes
        '
        Me.rbYes.BackColor = System.Drawing.Color.Transparent
        Me.rbYes.Location = New System.Drawing.Point(16, 8)
        Me.rbYes.Name = "rbYes"
        Me.rbYes.TabIndex = 6
        Me.rbYes.Text = "Yes"
        Me.rbYes.ZColumnName = Nothing
        Me.rbYes.ZControlId = 0
        Me.rbYes.ZDatabaseValue = Nothing
        Me.rbYes.ZFamily = Melralin.Solutions.swWindowControls.enumFieldFamilyY.None
        Me.rbYes.ZIsKey = False
        Me.rbYes.ZSaveValue = Nothing
        Me.rbYes.ZTableName = Nothing
        '
        'rbNo
        '
        Me.rbNo.BackColor = System.Drawing.Color.Transparent
        Me.rbNo.Location = New System.Drawing.Point(176, 8)
        Me.rbNo.Name = "rbNo"
        Me.rbNo.TabIndex = 7
        Me.rbNo.Text = "No"
        Me.rbNo.ZColumnName = Nothing
        Me.rbNo.ZControlId = 0
        Me.rbNo.ZDatabaseValue = Nothing
        Me.rbNo.ZFamily = Melralin.Solutions.swWindowControls.enumFieldFamilyY.None
        Me.rbNo.ZIsKey = False
        Me.rbNo.ZSaveValue = Nothing
        Me.rbNo.ZTableName = Nothing
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(184, 96)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(216, 28)
        Me.ComboBox1.TabIndex = 5
        '
        'InkToolBar1
        '
        Me.InkToolBar1.ButtonSize = New System.Drawing.Size(31, 30)
        Me.InkToolBar1.Dock = System.Windows.Forms.DockStyle.None
        Me.InkToolBar1.InkPictureBinding = Me.InkPictureEx1
        Me.InkToolBar1.Location = New System.Drawing.Point(16, 176)
        Me.InkToolBar1.Name = "InkToolBar1"
        Me.InkToolBar1.Size = New System.Drawing.Size(176, 34)
        Me.InkToolBar1.TabIndex = 8
        '
        'InkPictureEx1
        '
        Me.InkPictureEx1.BackColor = System.Drawing.Color.White
        Me.InkPictureEx1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InkPictureEx1.Image = CType(resources.GetObject("InkPictureEx1.Image"), System.Drawing.Image)
        Me.InkPictureEx1.Location = New System.Drawing.Point(16, 216)
        Me.InkPictureEx1.MarginX = -2147483648
        Me.InkPictureEx1.MarginY = -2147483648
        Me.InkPictureEx1.Name = "InkPictureEx1"
        Me.InkPictureEx1.Size = New System.Drawing.Size(624, 344)
        Me.InkPictureEx1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.InkPictureEx1.TabIndex = 14
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(560, 184)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Print"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 23)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Shows Attended:"
        '
        'txtShowsAttended
        '
        Me.txtShowsAttended.Location = New System.Drawing.Point(184, 136)
        Me.txtShowsAttended.Name = "txtShowsAttended"
        Me.txtShowsAttended.Size = New System.Drawing.Size(100, 32)
        Me.txtShowsAttended.TabIndex = 7
        Me.txtShowsAttended.Text = ""
        Me.txtShowsAttended.ZColumnName = Nothing
        Me.txtShowsAttended.ZControlId = 0
        Me.txtShowsAttended.ZDataType = Nothing
        Me.txtShowsAttended.ZIsKey = False
        Me.txtShowsAttended.ZTableName = Nothing
        '
        'ShowDemo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 19)
        Me.ClientSize = New System.Drawing.Size(656, 566)
        Me.Controls.Add(Me.txtShowsAttended)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.InkToolBar1)
        Me.Controls.Add(Me.InkPictureEx1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ShowDemo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Show Demo"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
