' Shows a read-only summary of one patient visit in a form whose four panels sit in a two-by-two
' grid. The constructor sizes the form and panels. LoadComplete then fills them: a case-type image
' with its ink, the visit's treatments and tolerance note, and the patient's latest diagnoses. All
' database reads share the SQL and dr fields, and each reader is closed before the next query
' reuses dr. VisitId limits the treatment queries, while the diagnosis query uses the patient id
' stored in txtPatientId.
Option Strict Off
Option Explicit On

Imports Microsoft.Ink
Imports System.ComponentModel
Imports melralin.solutions.swfrmStandard
Imports melralin.solutions.swfrmStandardSave
Imports melralin.solutions.inkcontrols
Imports melralin.solutions.Globals
Imports melralin.solutions.globals.swglobals
Imports Melralin.Solutions.swdbhelper
Imports melralin.solutions.swWindowControls
Imports C1.Win.C1FlexGrid
Imports System.Runtime.Serialization.Formatters.Soap.SoapFormatter
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Soap


Partial Public Class Summary
    ''' <summary>
    ''' Holds the current query text, rebuilt before each reader is opened.
    ''' </summary>
    Private SQL As String
    Private dr As SqlClient.SqlDataReader
    Private VisitId As Integer
    Private _mdiHeight As Integer
    Private _mdiWidth As Integer
    Private _Height As Integer
    Private _Width As Integer
    Private _PanelHeight As Integer
    Private _PanelWidth As Integer

    Public Sub New(ByVal pnPatientId As Integer, ByVal pnCaseId As Integer, ByVal pnVisitId As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The combo must be loaded before LoadCorrectImage uses its SelectedIndex.
        cmbCaseType.LoadComboBox()

        txtPatientId.Text = pnPatientId.ToString
        txtCaseId.Text = pnCaseId.ToString
        ' Later queries read the patient id back from txtPatientId.Text, so that text box must
        ' hold the id.
        VisitId = pnVisitId

        _mdiHeight = System.Windows.Forms.Screen.GetBounds(gMdiWindowHandle).Height
        _mdiWidth = System.Windows.Forms.Screen.GetBounds(gMdiWindowHandle).Width

        Me.Width = _mdiWidth - 12
        Me.Height = _mdiHeight - 140

        _Height = SwTabControl1.Height
        _Width = SwTabControl1.Width - 20

        ' Dividing gives a Double, which Option Strict Off rounds back to Integer. For example, a
        ' height of 601 gives 300.5, stored as 300.
        _PanelHeight = _Height / 2
        _PanelWidth = _Width / 2
        pnlPicture.Width = _PanelWidth
        pnlPicture.Height = _PanelHeight
        pnlChiefComplaint.Width = _PanelWidth
        pnlChiefComplaint.Height = _PanelHeight
        pnlMisc.Width = _PanelWidth
        ' The misc panel is 50 pixels shorter than the others, leaving space under the
        ' bottom-right cell.
        pnlMisc.Height = _PanelHeight - 50
        pnlTreatments.Width = _PanelWidth
        pnlTreatments.Height = _PanelHeight

        ' The chief complaint panel sits one pixel right of the picture panel, the treatments
        ' panel one pixel below it, and the misc panel below chief complaint.
        pnlChiefComplaint.Location = New Point(pnlPicture.Location.X + pnlPicture.Width + 1, pnlPicture.Location.Y)
        pnlTreatments.Location = New Point(pnlPicture.Location.X, pnlPicture.Location.Y + pnlPicture.Height + 1)
        pnlMisc.Location = New Point(pnlChiefComplaint.Location.X, pnlChiefComplaint.Location.Y + pnlChiefComplaint.Height + 1)

        ' Both ink pictures get the same fixed size, so strokes copied between them keep their
        ' positions.
        ipMain.Width = 632
        ipMain.Height = 536
        ipMain2.Width = 632
        ipMain2.Height = 536

    End Sub

    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean
        ' Collects ipMain's strokes so they can be added to ipMain2.
        Dim LoadAllInk As New Microsoft.Ink.Ink

        ' The case image is set before the strokes are copied and the combined image is made.
        LoadCorrectImage()

        Dim p As Microsoft.Ink.Strokes
        p = ipMain.Ink.Strokes
        If p.Count > 0 Then
            ' Adding the strokes at their own bounding box keeps them where they were.
            LoadAllInk.AddStrokesAtRectangle(p, p.GetBoundingBox)
            ipMain2.Ink.AddStrokesAtRectangle(LoadAllInk.Strokes, LoadAllInk.Strokes.GetBoundingBox)
            ' Renders ipMain2's image and ink into one bitmap, stretched to fit picMain. With no
            ' strokes, picMain is left unchanged.
            picMain.Image = ipMain2.GenerateCombinedImage()
            picMain.SizeMode = PictureBoxSizeMode.StretchImage
        End If

        LoadDailyTreatments()
        Me.fgTreatments.Styles.EmptyArea.BackColor = Color.White
        LoadDiagnosis()
    End Function
    Private Sub LoadDailyTreatments()
        Dim r As C1.Win.C1FlexGrid.Row

        ' ORDER BY 2 sorts by the second column, area. daily_id is selected but never placed in
        ' the grid.
        SQL = "select daily_id, area, area_location, b.description, b.treatment_id " & _
            " from phys_exam_daily_treatments_detail a, treatments b " & _
            " where visit_id = " & VisitId.ToString & " and a.treatment_id = b.treatment_id order by 2"

        dr = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, SQL)

        Do While dr.Read
            r = Me.fgTreatments.Rows.Add
            With Me.fgTreatments
                ' Grid columns 0 to 3 hold area, location, treatment description and treatment id.
                .Item(r.Index, 0) = sNullToEmpty(dr("area"))
                .Item(r.Index, 1) = sNullToEmpty(dr("area_location"))
                .Item(r.Index, 2) = sNullToEmpty(dr("description"))
                .Item(r.Index, 3) = CStr(dr("treatment_id"))
            End With
        Loop
        dr.Close()
        SQL = "select tolerated from phys_exam_daily_treatments where visit_id = " & VisitId.ToString

        dr = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, SQL)
        ' Only the first tolerated row is shown. If there is none, the text box keeps its current
        ' text.
        If dr.Read Then
            Me.txtTolerated.Text = sNullToEmpty(dr("tolerated"))
        End If
        dr.Close()
    End Sub
    Private Sub LoadDiagnosis()
        Dim diag As String
        SQL = "select b.code, b.description " & _
            "from phys_exam_diagnosis a, diagnostic_codes b " & _
            "where a.diagnostic_id = b.diagnostic_id and visit_id = "
        ' Uses the highest visit_id among this patient's visits that have diagnoses, which may
        ' differ from VisitId.
        SQL = SQL & "(select max(a.visit_id) from visits a, phys_exam_diagnosis b " & _
                          "where a.patient_id = " & Me.txtPatientId.Text & " and a.visit_id = b.visit_id )"

        dr = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, SQL)

        Do While dr.Read
            If diag = "" Or diag = Nothing Then
                ' Each diagnosis becomes "code<TAB>description", and rows are joined with CRLF.
                diag = sNullToEmpty(dr.Item(0)) & vbTab & sNullToEmpty(dr.Item(1))
            Else
                diag = diag & vbCrLf & sNullToEmpty(dr.Item(0)) & vbTab & sNullToEmpty(dr.Item(1))
            End If

        Loop

        dr.Close()
        ' When no rows come back, diag stays Nothing and txtDiagnosis is left unchanged.
        If diag <> Nothing Then
            Me.txtDiagnosis.Text = diag
        End If
    End Sub

    Private Sub pbExpandContract_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbExpandContract.Click
        ' The button's caption stores the toggle state.
        If pbExpandContract.Text = "Expand" Then
            pnlPicture.Width = 635
            pnlPicture.Height = 520
            pbExpandContract.Text = "Shrink"
            ' Bringing the panel to front lets the enlarged picture cover the neighbouring panels.
            pnlPicture.BringToFront()
        Else
            ' Restores the half-size cell computed in the constructor.
            pnlPicture.Width = _PanelWidth
            pnlPicture.Height = _PanelHeight
            pbExpandContract.Text = "Expand"
        End If
    End Sub

    Private Sub LoadCorrectImage()
        If cmbCaseType.SelectedIndex <> -1 Then
            Dim p As Image
            ' The combo's index selects the matching image from gCaseImages. A missing image
            ' leaves ipMain's current image in place.
            p = gCaseImages(cmbCaseType.SelectedIndex)
            If Not p Is Nothing Then
                ipMain.Image = p
            End If
        End If

    End Sub
End Class
