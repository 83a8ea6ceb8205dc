Partial Public Class Summary
    Inherits melralin.solutions.swfrmStandard.swfrmStandard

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
    Friend WithEvents pnlPicture As melralin.solutions.swWindowControls.swPanel
    Friend WithEvents pnlTreatments As melralin.solutions.swWindowControls.swPanel
    Friend WithEvents pnlChiefComplaint As melralin.solutions.swWindowControls.swPanel
    Friend WithEvents pnlMisc As melralin.solutions.swWindowControls.swPanel
    Friend WithEvents txtCaseId As melralin.solutions.swWindowControls.swTextBox
    Friend WithEvents txtPatientId As melralin.solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel1 As melralin.solutions.swWindowControls.swLabel
    Friend WithEvents SwPanel1 As melralin.solutions.swWindowControls.swPanel
    Friend WithEvents SwTextBox1 As melralin.solutions.swWindowControls.swTextBox
    Friend WithEvents SwPanel2 As melralin.solutions.swWindowControls.swPanel
    Friend WithEvents SwLabel2 As melralin.solutions.swWindowControls.swLabel
    Friend WithEvents SwPanel3 As melralin.solutions.swWindowControls.swPanel
    Friend WithEvents SwLabel3 As melralin.solutions.swWindowControls.swLabel
    Friend WithEvents SwPanel4 As melralin.solutions.swWindowControls.swPanel
    Friend WithEvents SwPanel5 As melralin.solutions.swWindowControls.swPanel
    Friend WithEvents SwLabel4 As melralin.solutions.swWindowControls.swLabel
    Friend WithEvents SwTextBox2 As melralin.solutions.swWindowControls.swTextBox
    Friend WithEvents SwPanel6 As melralin.solutions.swWindowControls.swPanel
    Friend WithEvents ipMain As melralin.solutions.inkcontrols.swInkPicture
    Friend WithEvents ipMain2 As Engworks.Ink.InkPictureEx
    Friend WithEvents picMain As System.Windows.Forms.PictureBox
    Friend WithEvents fgTreatments As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents SwPanel7 As melralin.solutions.swWindowControls.swPanel
    Friend WithEvents pbExpandContract As melralin.solutions.swWindowControls.swButton
    Friend WithEvents SwPanel8 As melralin.solutions.swWindowControls.swPanel
    Friend WithEvents SwLabel5 As melralin.solutions.swWindowControls.swLabel
    Friend WithEvents txtTolerated As melralin.solutions.swWindowControls.swTextBox
    Friend WithEvents txtDiagnosis As melralin.solutions.swWindowControls.swTextBox
    Friend WithEvents cmbCaseType As melralin.solutions.swWindowControls.swComboBox
    Friend WithEvents SwTabControl1 As melralin.solutions.swWindowControls.swTabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtContraindications As melralin.solutions.swWindowControls.swTextBox
    Friend WithEvents SwLabel6 As melralin.solutions.swWindowControls.swLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Summary))
        Me.pnlPicture = New melralin.solutions.swWindowControls.swPanel
        Me.SwPanel7 = New melralin.solutions.swWindowControls.swPanel
        Me.pbExpandContract = New melralin.solutions.swWindowControls.swButton
        Me.picMain = New System.Windows.Forms.PictureBox
        Me.ipMain2 = New Engworks.Ink.InkPictureEx
        Me.ipMain = New melralin.solutions.inkcontrols.swInkPicture
        Me.pnlTreatments = New melralin.solutions.swWindowControls.swPanel
        Me.txtTolerated = New melralin.solutions.swWindowControls.swTextBox
        Me.SwLabel5 = New melralin.solutions.swWindowControls.swLabel
        Me.SwPanel8 = New melralin.solutions.swWindowControls.swPanel
        Me.fgTreatments = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.SwPanel2 = New melralin.solutions.swWindowControls.swPanel
        Me.SwLabel2 = New melralin.solutions.swWindowControls.swLabel
        Me.pnlChiefComplaint = New melralin.solutions.swWindowControls.swPanel
        Me.SwTextBox1 = New melralin.solutions.swWindowControls.swTextBox
        Me.SwPanel1 = New melralin.solutions.swWindowControls.swPanel
        Me.SwLabel1 = New melralin.solutions.swWindowControls.swLabel
        Me.pnlMisc = New melralin.solutions.swWindowControls.swPanel
        Me.SwPanel6 = New melralin.solutions.swWindowControls.swPanel
        Me.txtDiagnosis = New melralin.solutions.swWindowControls.swTextBox
        Me.SwPanel5 = New melralin.solutions.swWindowControls.swPanel
        Me.SwLabel4 = New melralin.solutions.swWindowControls.swLabel
        Me.SwPanel4 = New melralin.solutions.swWindowControls.swPanel
        Me.SwTextBox2 = New melralin.solutions.swWindowControls.swTextBox
        Me.SwPanel3 = New melralin.solutions.swWindowControls.swPanel
        Me.SwLabel3 = New melralin.solutions.swWindowControls.swLabel
        Me.txtCaseId = New melralin.solutions.swWindowControls.swTextBox
        Me.txtPatientId = New melralin.solutions.swWindowControls.swTextBox
        Me.cmbCaseType = New melralin.solutions.swWindowControls.swComboBox
        Me.SwTabControl1 = New melralin.solutions.swWindowControls.swTabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.txtContraindications = New melralin.solutions.swWindowControls.swTextBox
        Me.SwLabel6 = New melralin.solutions.swWindowControls.swLabel
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPicture.SuspendLayout()
        Me.SwPanel7.SuspendLayout()
        Me.pnlTreatments.SuspendLayout()
        Me.SwPanel8.SuspendLayout()
        CType(Me.fgTreatments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SwPanel2.SuspendLayout()
        Me.pnlChiefComplaint.SuspendLayout()
        Me.SwPanel1.SuspendLayout()
        Me.pnlMisc.SuspendLayout()
        Me.SwPanel6.SuspendLayout()
        Me.SwPanel5.SuspendLayout()
        Me.SwPanel4.SuspendLayout()
        Me.SwPanel3.SuspendLayout()
        Me.SwTabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Name = "pnlStandard"
        Me.pnlStandard.Size = New System.Drawing.Size(80, 520)
        '
        'swButtonClose
        '
        Me.swButtonClose.Name = "swButtonClose"
        '
        'pnlPicture
        '
        Me.pnlPicture.BackColor = System.Drawing.Color.Transparent
        Me.pnlPicture.Controls.Add(Me.SwPanel7)
        Me.pnlPicture.Controls.Add(Me.picMain)
        Me.pnlPicture.Controls.Add(Me.ipMain2)
        Me.pnlPicture.Controls.Add(Me.ipMain)
        Me.pnlPicture.Location = New System.Drawing.Point(0, 0)
        Me.pnlPicture.Name = "pnlPicture"
        Me.pnlPicture.Size = New System.Drawing.Size(336, 240)
        Me.pnlPicture.TabIndex = 1
        Me.pnlPicture.ZPanelType = melralin.solutions.swWindowControls.swPanel.PanelTypes.NonScrolling
        '
        'SwPanel7
        '
        Me.SwPanel7.BackColor = System.Drawing.Color.Transparent
        Me.SwPanel7.Controls.Add(Me.pbExpandContract)
        Me.SwPanel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.SwPanel7.Location = New System.Drawing.Point(0, 0)
        Me.SwPanel7.Name = "SwPanel7"
        Me.SwPanel7.Size = New System.Drawing.Size(336, 32)
        Me.SwPanel7.TabIndex = 17
        Me.SwPanel7.ZPanelType = melralin.solutions.swWindowControls.swPanel.PanelTypes.NonScrolling
        '
        'pbExpandContract
        '
        Me.pbExpandContract.Location = New System.Drawing.Point(0, 8)
        Me.pbExpandContract.Name = "pbExpandContract"
        Me.pbExpandContract.TabIndex = 0
        Me.pbExpandContract.Text = "Expand"
        '
        'picMain
        '
        Me.picMain.BackColor = System.Drawing.Color.White
        Me.picMain.Location = New System.Drawing.Point(80, 136)
        Me.picMain.Name = "picMain"
        Me.picMain.Size = New System.Drawing.Size(136, 112)
        Me.picMain.TabIndex = 16
        Me.picMain.TabStop = False
        Me.picMain.Visible = False
        '
        'ipMain2
        '
        Me.ipMain2.BackColor = System.Drawing.Color.White
        Me.ipMain2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ipMain2.Image = CType(resources.GetObject("ipMain2.Image"), System.Drawing.Image)
        Me.ipMain2.Location = New System.Drawing.Point(16, 96)
        Me.ipMain2.MarginX = -2147483648
        Me.ipMain2.MarginY = -2147483648
        Me.ipMain2.Name = "ipMain2"
        Me.ipMain2.Size = New System.Drawing.Size(64, 72)
        Me.ipMain2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ipMain2.TabIndex = 15
        Me.ipMain2.Visible = False
        '
        'ipMain
        '
        Me.ipMain.BackColor = System.Drawing.Color.White
        Me.ipMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ipMain.Enabled = False
        Me.ipMain.Image = CType(resources.GetObject("ipMain.Image"), System.Drawing.Image)
        Me.ipMain.Location = New System.Drawing.Point(0, 0)
        Me.ipMain.MarginX = -2147483648
        Me.ipMain.MarginY = -2147483648
        Me.ipMain.Name = "ipMain"
        Me.ipMain.Size = New System.Drawing.Size(336, 240)
        Me.ipMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ipMain.TabIndex = 0
        Me.ipMain.ZColumnName = "summary_image"
        Me.ipMain.ZControlId = CType(0, Long)
        Me.ipMain.ZTableName = Nothing
        '
        'pnlTreatments
        '
        Me.pnlTreatments.BackColor = System.Drawing.Color.Transparent
        Me.pnlTreatments.Controls.Add(Me.txtTolerated)
        Me.pnlTreatments.Controls.Add(Me.SwLabel5)
        Me.pnlTreatments.Controls.Add(Me.SwPanel8)
        Me.pnlTreatments.Controls.Add(Me.SwPanel2)
        Me.pnlTreatments.Location = New System.Drawing.Point(16, 264)
        Me.pnlTreatments.Name = "pnlTreatments"
        Me.pnlTreatments.Size = New System.Drawing.Size(328, 240)
        Me.pnlTreatments.TabIndex = 2
        Me.pnlTreatments.ZPanelType = melralin.solutions.swWindowControls.swPanel.PanelTypes.NonScrolling
        '
        'txtTolerated
        '
        Me.txtTolerated.BackColor = System.Drawing.Color.White
        Me.txtTolerated.Location = New System.Drawing.Point(200, 200)
        Me.txtTolerated.Name = "txtTolerated"
        Me.txtTolerated.ReadOnly = True
        Me.txtTolerated.Size = New System.Drawing.Size(120, 24)
        Me.txtTolerated.TabIndex = 7
        Me.txtTolerated.Text = ""
        Me.txtTolerated.Z_Val_FieldReference = Nothing
        Me.txtTolerated.Z_Val_MaskEdit = ""
        Me.txtTolerated.Z_Val_RegExPattern = melralin.solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtTolerated.Z_Val_Required = False
        Me.txtTolerated.Z_Val_ShowErrorIcon = False
        Me.txtTolerated.Z_Val_ValidationMode = melralin.solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtTolerated.Z_Val_ValidText = Nothing
        Me.txtTolerated.ZColumnName = Nothing
        Me.txtTolerated.ZControlId = CType(0, Long)
        Me.txtTolerated.ZDataType = Nothing
        Me.txtTolerated.ZIsKey = False
        Me.txtTolerated.ZNotesMiscKey = False
        Me.txtTolerated.ZScreenPartId = CType(0, Long)
        Me.txtTolerated.ZTableName = Nothing
        '
        'SwLabel5
        '
        Me.SwLabel5.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel5.Location = New System.Drawing.Point(8, 200)
        Me.SwLabel5.Name = "SwLabel5"
        Me.SwLabel5.Size = New System.Drawing.Size(192, 23)
        Me.SwLabel5.TabIndex = 6
        Me.SwLabel5.Text = "Treatments Tolerated With:"
        Me.SwLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SwPanel8
        '
        Me.SwPanel8.BackColor = System.Drawing.Color.Transparent
        Me.SwPanel8.Controls.Add(Me.fgTreatments)
        Me.SwPanel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.SwPanel8.Location = New System.Drawing.Point(0, 32)
        Me.SwPanel8.Name = "SwPanel8"
        Me.SwPanel8.Size = New System.Drawing.Size(328, 152)
        Me.SwPanel8.TabIndex = 5
        Me.SwPanel8.ZPanelType = melralin.solutions.swWindowControls.swPanel.PanelTypes.NonScrolling
        '
        'fgTreatments
        '
        Me.fgTreatments.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgTreatments.BackColor = System.Drawing.Color.White
        Me.fgTreatments.ColumnInfo = "4,0,0,0,0,105,Columns:0{Width:94;Caption:""Area"";AllowEditing:False;TextAlign:Le" & _
            "ftCenter;ImageAlign:CenterCenter;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:65;Caption:""L/R/B"";AllowEditing:False;DataType:System.String;TextA" & _
            "lign:LeftCenter;ImageAlign:CenterCenter;}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Width:200;Caption:""Treatment"";AllowEditing:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Visible:Fal" & _
            "se;}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.fgTreatments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgTreatments.ExtendLastCol = True
        Me.fgTreatments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fgTreatments.Location = New System.Drawing.Point(0, 0)
        Me.fgTreatments.Name = "fgTreatments"
        Me.fgTreatments.Rows.Count = 1
        Me.fgTreatments.Size = New System.Drawing.Size(328, 152)
        Me.fgTreatments.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 11.25pt;BackColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fixed{BackColor:Control;ForeColor:Con" & _
            "trolText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highligh" & _
            "t;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,Control" & _
            "DarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Whi" & _
            "te;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;Fo" & _
            "reColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;" & _
            "ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.fgTreatments.TabIndex = 4
        '
        'SwPanel2
        '
        Me.SwPanel2.BackColor = System.Drawing.Color.Transparent
        Me.SwPanel2.Controls.Add(Me.SwLabel2)
        Me.SwPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.SwPanel2.Location = New System.Drawing.Point(0, 0)
        Me.SwPanel2.Name = "SwPanel2"
        Me.SwPanel2.Size = New System.Drawing.Size(328, 32)
        Me.SwPanel2.TabIndex = 0
        Me.SwPanel2.ZPanelType = melralin.solutions.swWindowControls.swPanel.PanelTypes.NonScrolling
        '
        'SwLabel2
        '
        Me.SwLabel2.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel2.Location = New System.Drawing.Point(0, 8)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(176, 23)
        Me.SwLabel2.TabIndex = 0
        Me.SwLabel2.Text = "Last Visit Treatments"
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlChiefComplaint
        '
        Me.pnlChiefComplaint.BackColor = System.Drawing.Color.Transparent
        Me.pnlChiefComplaint.Controls.Add(Me.SwTextBox1)
        Me.pnlChiefComplaint.Controls.Add(Me.SwPanel1)
        Me.pnlChiefComplaint.Location = New System.Drawing.Point(368, 24)
        Me.pnlChiefComplaint.Name = "pnlChiefComplaint"
        Me.pnlChiefComplaint.Size = New System.Drawing.Size(272, 200)
        Me.pnlChiefComplaint.TabIndex = 3
        Me.pnlChiefComplaint.ZPanelType = melralin.solutions.swWindowControls.swPanel.PanelTypes.NonScrolling
        '
        'SwTextBox1
        '
        Me.SwTextBox1.BackColor = System.Drawing.Color.White
        Me.SwTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SwTextBox1.Location = New System.Drawing.Point(0, 32)
        Me.SwTextBox1.Multiline = True
        Me.SwTextBox1.Name = "SwTextBox1"
        Me.SwTextBox1.ReadOnly = True
        Me.SwTextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.SwTextBox1.Size = New System.Drawing.Size(272, 168)
        Me.SwTextBox1.TabIndex = 2
        Me.SwTextBox1.Text = ""
        Me.SwTextBox1.Z_Val_FieldReference = Nothing
        Me.SwTextBox1.Z_Val_MaskEdit = ""
        Me.SwTextBox1.Z_Val_RegExPattern = melralin.solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.SwTextBox1.Z_Val_Required = False
        Me.SwTextBox1.Z_Val_ShowErrorIcon = False
        Me.SwTextBox1.Z_Val_ValidationMode = melralin.solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.SwTextBox1.Z_Val_ValidText = Nothing
        Me.SwTextBox1.ZColumnName = "chief_complaint"
        Me.SwTextBox1.ZControlId = CType(0, Long)
        Me.SwTextBox1.ZDataType = Nothing
        Me.SwTextBox1.ZIsKey = False
        Me.SwTextBox1.ZNotesMiscKey = False
        Me.SwTextBox1.ZScreenPartId = CType(0, Long)
        Me.SwTextBox1.ZTableName = Nothing
        '
        'SwPanel1
        '
        Me.SwPanel1.BackColor = System.Drawing.Color.Transparent
        Me.SwPanel1.Controls.Add(Me.SwLabel1)
        Me.SwPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SwPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SwPanel1.Name = "SwPanel1"
        Me.SwPanel1.Size = New System.Drawing.Size(272, 32)
        Me.SwPanel1.TabIndex = 1
        Me.SwPanel1.ZPanelType = melralin.solutions.swWindowControls.swPanel.PanelTypes.NonScrolling
        '
        'SwLabel1
        '
        Me.SwLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel1.Location = New System.Drawing.Point(0, 8)
        Me.SwLabel1.Name = "SwLabel1"
        Me.SwLabel1.Size = New System.Drawing.Size(128, 23)
        Me.SwLabel1.TabIndex = 0
        Me.SwLabel1.Text = "Chief Complaint"
        Me.SwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlMisc
        '
        Me.pnlMisc.BackColor = System.Drawing.Color.Transparent
        Me.pnlMisc.Controls.Add(Me.SwPanel6)
        Me.pnlMisc.Controls.Add(Me.SwPanel5)
        Me.pnlMisc.Controls.Add(Me.SwPanel4)
        Me.pnlMisc.Controls.Add(Me.SwPanel3)
        Me.pnlMisc.Location = New System.Drawing.Point(368, 264)
        Me.pnlMisc.Name = "pnlMisc"
        Me.pnlMisc.Size = New System.Drawing.Size(272, 200)
        Me.pnlMisc.TabIndex = 4
        Me.pnlMisc.ZPanelType = melralin.solutions.swWindowControls.swPanel.PanelTypes.NonScrolling
        '
        'SwPanel6
        '
        Me.SwPanel6.BackColor = System.Drawing.Color.Transparent
        Me.SwPanel6.Controls.Add(Me.txtDiagnosis)
        Me.SwPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SwPanel6.Location = New System.Drawing.Point(0, 136)
        Me.SwPanel6.Name = "SwPanel6"
        Me.SwPanel6.Size = New System.Drawing.Size(272, 64)
        Me.SwPanel6.TabIndex = 3
        Me.SwPanel6.ZPanelType = melralin.solutions.swWindowControls.swPanel.PanelTypes.NonScrolling
        '
        'txtDiagnosis
        '
        Me.txtDiagnosis.BackColor = System.Drawing.Color.White
        Me.txtDiagnosis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDiagnosis.Location = New System.Drawing.Point(0, 0)
        Me.txtDiagnosis.Multiline = True
        Me.txtDiagnosis.Name = "txtDiagnosis"
        Me.txtDiagnosis.ReadOnly = True
        Me.txtDiagnosis.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDiagnosis.Size = New System.Drawing.Size(272, 64)
        Me.txtDiagnosis.TabIndex = 0
        Me.txtDiagnosis.Text = ""
        Me.txtDiagnosis.WordWrap = False
        Me.txtDiagnosis.Z_Val_FieldReference = Nothing
        Me.txtDiagnosis.Z_Val_MaskEdit = ""
        Me.txtDiagnosis.Z_Val_RegExPattern = melralin.solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtDiagnosis.Z_Val_Required = False
        Me.txtDiagnosis.Z_Val_ShowErrorIcon = False
        Me.txtDiagnosis.Z_Val_ValidationMode = melralin.solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtDiagnosis.Z_Val_ValidText = Nothing
        Me.txtDiagnosis.ZColumnName = ""
        Me.txtDiagnosis.ZControlId = CType(0, Long)
        Me.txtDiagnosis.ZDataType = Nothing
        Me.txtDiagnosis.ZIsKey = False
        Me.txtDiagnosis.ZNotesMiscKey = False
        Me.txtDiagnosis.ZScreenPartId = CType(0, Long)
        Me.txtDiagnosis.ZTableName = Nothing
        '
        'SwPanel5
        '
        Me.SwPanel5.BackColor = System.Drawing.Color.Transparent
        Me.SwPanel5.Controls.Add(Me.SwLabel4)
        Me.SwPanel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.SwPanel5.Location = New System.Drawing.Point(0, 104)
        Me.SwPanel5.Name = "SwPanel5"
        Me.SwPanel5.Size = New System.Drawing.Size(272, 32)
        Me.SwPanel5.TabIndex = 2
        Me.SwPanel5.ZPanelType = melralin.solutions.swWindowControls.swPanel.PanelTypes.NonScrolling
        '
        'SwLabel4
        '
        Me.SwLabel4.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel4.Location = New System.Drawing.Point(0, 8)
        Me.SwLabel4.Name = "SwLabel4"
        Me.SwLabel4.TabIndex = 0
        Me.SwLabel4.Text = "Diagnosis"
        Me.SwLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SwPanel4
        '
        Me.SwPanel4.BackColor = System.Drawing.Color.Transparent
        Me.SwPanel4.Controls.Add(Me.SwTextBox2)
        Me.SwPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.SwPanel4.Location = New System.Drawing.Point(0, 32)
        Me.SwPanel4.Name = "SwPanel4"
        Me.SwPanel4.Size = New System.Drawing.Size(272, 72)
        Me.SwPanel4.TabIndex = 1
        Me.SwPanel4.ZPanelType = melralin.solutions.swWindowControls.swPanel.PanelTypes.NonScrolling
        '
        'SwTextBox2
        '
        Me.SwTextBox2.BackColor = System.Drawing.Color.White
        Me.SwTextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SwTextBox2.Location = New System.Drawing.Point(0, 0)
        Me.SwTextBox2.Multiline = True
        Me.SwTextBox2.Name = "SwTextBox2"
        Me.SwTextBox2.ReadOnly = True
        Me.SwTextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.SwTextBox2.Size = New System.Drawing.Size(272, 72)
        Me.SwTextBox2.TabIndex = 0
        Me.SwTextBox2.Text = ""
        Me.SwTextBox2.Z_Val_FieldReference = Nothing
        Me.SwTextBox2.Z_Val_MaskEdit = ""
        Me.SwTextBox2.Z_Val_RegExPattern = melralin.solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.SwTextBox2.Z_Val_Required = False
        Me.SwTextBox2.Z_Val_ShowErrorIcon = False
        Me.SwTextBox2.Z_Val_ValidationMode = melralin.solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.SwTextBox2.Z_Val_ValidText = Nothing
        Me.SwTextBox2.ZColumnName = "medical_history"
        Me.SwTextBox2.ZControlId = CType(0, Long)
        Me.SwTextBox2.ZDataType = Nothing
        Me.SwTextBox2.ZIsKey = False
        Me.SwTextBox2.ZNotesMiscKey = False
        Me.SwTextBox2.ZScreenPartId = CType(0, Long)
        Me.SwTextBox2.ZTableName = Nothing
        '
        'SwPanel3
        '
        Me.SwPanel3.BackColor = System.Drawing.Color.Transparent
        Me.SwPanel3.Controls.Add(Me.SwLabel3)
        Me.SwPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.SwPanel3.Location = New System.Drawing.Point(0, 0)
        Me.SwPanel3.Name = "SwPanel3"
        Me.SwPanel3.Size = New System.Drawing.Size(272, 32)
        Me.SwPanel3.TabIndex = 0
        Me.SwPanel3.ZPanelType = melralin.solutions.swWindowControls.swPanel.PanelTypes.NonScrolling
        '
        'SwLabel3
        '
        Me.SwLabel3.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel3.Location = New System.Drawing.Point(0, 8)
        Me.SwLabel3.Name = "SwLabel3"
        Me.SwLabel3.Size = New System.Drawing.Size(128, 23)
        Me.SwLabel3.TabIndex = 0
        Me.SwLabel3.Text = "Medical History"
        Me.SwLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCaseId
        '
        Me.txtCaseId.Location = New System.Drawing.Point(568, 488)
        Me.txtCaseId.Name = "txtCaseId"
        Me.txtCaseId.TabIndex = 5
        Me.txtCaseId.Text = ""
        Me.txtCaseId.Visible = False
        Me.txtCaseId.Z_Val_FieldReference = Nothing
        Me.txtCaseId.Z_Val_MaskEdit = ""
        Me.txtCaseId.Z_Val_RegExPattern = melralin.solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtCaseId.Z_Val_Required = False
        Me.txtCaseId.Z_Val_ShowErrorIcon = False
        Me.txtCaseId.Z_Val_ValidationMode = melralin.solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtCaseId.Z_Val_ValidText = Nothing
        Me.txtCaseId.ZColumnName = "case_id"
        Me.txtCaseId.ZControlId = CType(0, Long)
        Me.txtCaseId.ZDataType = "Number"
        Me.txtCaseId.ZIsKey = True
        Me.txtCaseId.ZNotesMiscKey = False
        Me.txtCaseId.ZScreenPartId = CType(0, Long)
        Me.txtCaseId.ZTableName = Nothing
        '
        'txtPatientId
        '
        Me.txtPatientId.Location = New System.Drawing.Point(456, 488)
        Me.txtPatientId.Name = "txtPatientId"
        Me.txtPatientId.TabIndex = 6
        Me.txtPatientId.Text = ""
        Me.txtPatientId.Visible = False
        Me.txtPatientId.Z_Val_FieldReference = Nothing
        Me.txtPatientId.Z_Val_MaskEdit = ""
        Me.txtPatientId.Z_Val_RegExPattern = melralin.solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtPatientId.Z_Val_Required = False
        Me.txtPatientId.Z_Val_ShowErrorIcon = False
        Me.txtPatientId.Z_Val_ValidationMode = melralin.solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtPatientId.Z_Val_ValidText = Nothing
        Me.txtPatientId.ZColumnName = "patient_id"
        Me.txtPatientId.ZControlId = CType(0, Long)
        Me.txtPatientId.ZDataType = "Number"
        Me.txtPatientId.ZIsKey = True
        Me.txtPatientId.ZNotesMiscKey = False
        Me.txtPatientId.ZScreenPartId = CType(0, Long)
        Me.txtPatientId.ZTableName = Nothing
        '
        'cmbCaseType
        '
        Me.cmbCaseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaseType.Location = New System.Drawing.Point(472, 472)
        Me.cmbCaseType.Name = "cmbCaseType"
        Me.cmbCaseType.Size = New System.Drawing.Size(121, 26)
        Me.cmbCaseType.TabIndex = 7
        Me.cmbCaseType.Visible = False
        Me.cmbCaseType.ZColumnName = "case_type_id"
        Me.cmbCaseType.ZComboBoxId = CType(4, Long)
        Me.cmbCaseType.ZControlId = CType(0, Long)
        Me.cmbCaseType.ZDataType = "Number"
        Me.cmbCaseType.ZIsKey = False
        Me.cmbCaseType.ZTableName = Nothing
        '
        'SwTabControl1
        '
        Me.SwTabControl1.Controls.Add(Me.TabPage1)
        Me.SwTabControl1.Controls.Add(Me.TabPage2)
        Me.SwTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SwTabControl1.Location = New System.Drawing.Point(80, 0)
        Me.SwTabControl1.Name = "SwTabControl1"
        Me.SwTabControl1.SelectedIndex = 0
        Me.SwTabControl1.Size = New System.Drawing.Size(842, 520)
        Me.SwTabControl1.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pnlPicture)
        Me.TabPage1.Controls.Add(Me.pnlMisc)
        Me.TabPage1.Controls.Add(Me.pnlChiefComplaint)
        Me.TabPage1.Controls.Add(Me.pnlTreatments)
        Me.TabPage1.Location = New System.Drawing.Point(4, 27)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(834, 489)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Summary 1"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtContraindications)
        Me.TabPage2.Controls.Add(Me.SwLabel6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 27)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(834, 489)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Summary 2"
        '
        'txtContraindications
        '
        Me.txtContraindications.BackColor = System.Drawing.Color.White
        Me.txtContraindications.Location = New System.Drawing.Point(0, 32)
        Me.txtContraindications.Multiline = True
        Me.txtContraindications.Name = "txtContraindications"
        Me.txtContraindications.ReadOnly = True
        Me.txtContraindications.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtContraindications.Size = New System.Drawing.Size(824, 168)
        Me.txtContraindications.TabIndex = 4
        Me.txtContraindications.Text = ""
        Me.txtContraindications.Z_Val_FieldReference = Nothing
        Me.txtContraindications.Z_Val_MaskEdit = ""
        Me.txtContraindications.Z_Val_RegExPattern = melralin.solutions.swWindowControls.swTextBox.RegularExpressionModes.None
        Me.txtContraindications.Z_Val_Required = False
        Me.txtContraindications.Z_Val_ShowErrorIcon = False
        Me.txtContraindications.Z_Val_ValidationMode = melralin.solutions.swWindowControls.swTextBox.ValidationModes.None
        Me.txtContraindications.Z_Val_ValidText = Nothing
        Me.txtContraindications.ZColumnName = "contraindications"
        Me.txtContraindications.ZControlId = CType(0, Long)
        Me.txtContraindications.ZDataType = Nothing
        Me.txtContraindications.ZIsKey = False
        Me.txtContraindications.ZNotesMiscKey = False
        Me.txtContraindications.ZScreenPartId = CType(0, Long)
        Me.txtContraindications.ZTableName = Nothing
        '
        'SwLabel6
        '
        Me.SwLabel6.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel6.Location = New System.Drawing.Point(0, 8)
        Me.SwLabel6.Name = "SwLabel6"
        Me.SwLabel6.Size = New System.Drawing.Size(160, 23)
        Me.SwLabel6.TabIndex = 3
        Me.SwLabel6.Text = "Contra Indications"
        Me.SwLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Summary
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 17)
        Me.ClientSize = New System.Drawing.Size(922, 520)
        Me.Controls.Add(Me.SwTabControl1)
        Me.Controls.Add(Me.cmbCaseType)
        Me.Controls.Add(Me.txtPatientId)
        Me.Controls.Add(Me.txtCaseId)
        Me.Name = "Summary"
        Me.Text = "Patient Summary"
        Me.ZTableName = "cases"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.txtCaseId, 0)
        Me.Controls.SetChildIndex(Me.txtPatientId, 0)
        Me.Controls.SetChildIndex(Me.cmbCaseType, 0)
        Me.Controls.SetChildIndex(Me.SwTabControl1, 0)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPicture.ResumeLayout(False)
        Me.SwPanel7.ResumeLayout(False)
        Me.pnlTreatments.ResumeLayout(False)
        Me.SwPanel8.ResumeLayout(False)
        CType(Me.fgTreatments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SwPanel2.ResumeLayout(False)
        Me.pnlChiefComplaint.ResumeLayout(False)
        Me.SwPanel1.ResumeLayout(False)
        Me.pnlMisc.ResumeLayout(False)
        Me.SwPanel6.ResumeLayout(False)
        Me.SwPanel5.ResumeLayout(False)
        Me.SwPanel4.ResumeLayout(False)
        Me.SwPanel3.ResumeLayout(False)
        Me.SwTabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
