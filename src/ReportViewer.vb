' Shows a visit summary report in a Crystal Reports viewer and writes an audit record when some
' toolbar buttons are clicked. The constructor stores the dataset and date range, then finds the
' viewer's toolbar so its clicks reach tb_ButtonClick. On load, GetOffice reads the office name,
' and the form's Load builds the report, sets three parameters, binds the dataset and hands the
' report to the viewer.
Imports Melralin.Solutions.swdbhelper
Imports Melralin.Solutions.globals.swglobals
Imports CrystalDecisions.Shared

Public Class ReportViewer
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    ''' <summary>
    ''' Dataset given to the constructor; bound as the report's data source when the form loads.
    ''' </summary>
    Dim _reportData As DataSet
    Dim _dtpFromDate As Date
    Dim _dtpToDate As Date
    Dim dsOfficeName As String

    Public Sub New(ByVal reportData As DataSet, _
                   ByVal dtpFromDate As Date, _
                   ByVal dtpToDate As Date)
        InitializeComponent()
        Me._reportData = reportData
        Me._dtpFromDate = dtpFromDate
        Me._dtpToDate = dtpToDate
        ' Runs after InitializeComponent, because the viewer's child controls must already exist
        ' to be searched.
        AttachEventToPrintButton()
    End Sub

    'Get the Office Name

    Sub GetOffice()
        Dim rdrOfficeInfo As SqlClient.SqlDataReader
        Dim strSQL As String = "select name from offices where office_id = 1"

        rdrOfficeInfo = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, strSQL)

        ' Only the first row is read, so a row must exist for office_id 1.
        rdrOfficeInfo.Read()
        dsOfficeName = rdrOfficeInfo("name")
        rdrOfficeInfo.Close()


    End Sub


#Region " Visit Report Load "
    Private Sub visitReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles visitReportViewer.Load
        Call GetOffice()
    End Sub
#End Region

    Private Sub ReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim oRpt As New visitReport


        Dim paramFromDate As New ParameterValues

        Dim fromDate As New ParameterDiscreteValue

        Dim paramToDate As New ParameterValues
        Dim toDate As New ParameterDiscreteValue

        Dim paramOfficeName As New ParameterValues
        Dim officeName As New ParameterDiscreteValue

        officeName.Value = dsOfficeName
        ' Both dates go to the report as strings in the current culture's short date format.
        fromDate.Value = _dtpFromDate.ToShortDateString

        toDate.Value = _dtpToDate.ToShortDateString

        paramOfficeName.Add(officeName)
        ' Each lookup name must match a parameter defined in visitReport.
        oRpt.DataDefinition.ParameterFields("@OfficeName").ApplyCurrentValues(paramOfficeName)

        paramFromDate.Add(fromDate)
        oRpt.DataDefinition.ParameterFields("@FromDate").ApplyCurrentValues(paramFromDate)

        paramToDate.Add(toDate)
        oRpt.DataDefinition.ParameterFields("@ToDate").ApplyCurrentValues(paramToDate)

        oRpt.SetDataSource(Me._reportData)
        Me.visitReportViewer.ShowGroupTreeButton = False
        Me.visitReportViewer.ReportSource = oRpt

    End Sub


#Region "Attach Print Button Event"
    Public Sub AttachEventToPrintButton()
        For Each ctl As Control In visitReportViewer.Controls
            If TypeOf ctl Is ToolBar Then
                ' If more than one toolbar is found, the last one replaces the earlier ones in tb.
                Me.tb = CType(ctl, ToolBar)
            End If
        Next
    End Sub

#Region " Add Audit Track for Print Report "

    Private Sub tb_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tb.ButtonClick


        ' Only the buttons at positions 5 and 6 of the toolbar's collection are audited; clicks on
        ' any other button do nothing here.
        If (tb.Buttons.IndexOf(e.Button) = 5) Or (tb.Buttons.IndexOf(e.Button) = 6) Then

            Dim strDate As String
            Dim strAudit As String
            Dim strToDate As String

            strDate = visitReportViewer.ReportSource.DataDefinition.ParameterFields("@FromDate").CurrentValues(0).Value
            strToDate = visitReportViewer.ReportSource.DataDefinition.ParameterFields("@ToDate").CurrentValues(0).Value

            strAudit = "Patient Visit Summary"

            ' Records the report title and date range against the current patient and this
            ' screen's id.
            AuditInsert(Me.ZScreenId, gnCurrentPatientId, 0, 0, strAudit & " - " & _dtpFromDate.ToString & " to " & _dtpToDate, "", "patient", "Print Report", "P")

        End If

    End Sub


#End Region

#End Region
    
End Class
