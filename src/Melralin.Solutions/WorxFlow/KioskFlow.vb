Imports System.Data.SqlClient
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper

Namespace Global.Melralin.Solutions.WorxFlow

    ''' <summary>
    ''' Steps with Next and Back through the kiosk workflow that KioskWelcome builds in dsWorkFlow,
    ''' category by category in the order they were added. The step screens are in assemblies
    ''' that are not part of this program, so each step shows its name and params. The Finish
    ''' step checks the patient in, shows the final message for gFinalScreenSeconds
    ''' (milliseconds) and closes.
    ''' </summary>
    Public Class KioskFlow
        Inherits Form

        Private allSteps As New List(Of DataRow)
        Private steps As New List(Of DataRow)
        Private categoryNames As New Dictionary(Of Integer, String)
        Private current As Integer
        Private bFinished As Boolean
        Private patientName As String

        Private lblTitle As New Label
        Private lblStep As New Label
        Private txtParams As New TextBox
        Private WithEvents btnBack As New Button
        Private WithEvents btnNext As New Button
        Private WithEvents tmrFinish As New Timer

        Public Sub New(ByVal wfId As Integer, ByVal firstName As String, ByVal lastName As String)
            Dim pnlButtons As New Panel
            patientName = firstName & " " & lastName
            Me.Text = patientName
            Me.FormBorderStyle = FormBorderStyle.None
            Me.Dock = DockStyle.Fill
            Me.BackColor = Color.WhiteSmoke
            Me.Font = New Font("Microsoft Sans Serif", 20.25!)
            lblTitle.Dock = DockStyle.Top
            lblTitle.Height = 60
            lblTitle.Font = New Font("Microsoft Sans Serif", 27.75!)
            lblStep.Dock = DockStyle.Top
            lblStep.Height = 50
            txtParams.Dock = DockStyle.Fill
            txtParams.Multiline = True
            txtParams.ReadOnly = True
            pnlButtons.Dock = DockStyle.Bottom
            pnlButtons.Height = 90
            btnBack.Text = "Back"
            btnBack.SetBounds(20, 10, 200, 70)
            btnNext.Text = "Next"
            btnNext.SetBounds(240, 10, 200, 70)
            pnlButtons.Controls.AddRange(New Control() {btnBack, btnNext})
            Me.Controls.AddRange(New Control() {txtParams, pnlButtons, lblStep, lblTitle})

            For Each cat As DataRow In dsWorkFlow.Tables("wf_categories").Rows
                Dim categoryId As Integer = CInt(cat("wf_category_id"))
                If CInt(cat("wf_id")) = wfId AndAlso Not categoryNames.ContainsKey(categoryId) Then
                    categoryNames.Add(categoryId, sNullToEmpty(cat("name")))
                    For Each item As DataRow In dsWorkFlow.Tables("wf_items").Rows
                        If CInt(item("wf_category_id")) = categoryId Then allSteps.Add(item)
                    Next
                End If
            Next
            UpdateOutcomes()
        End Sub

        ''' <summary>
        ''' Leaves out the outcome categories (negative ids) that gKioskOutcomeToRun does not list,
        ''' staying on the current step.
        ''' </summary>
        Public Sub UpdateOutcomes()
            Dim currentRow As DataRow = Nothing
            If current < steps.Count Then currentRow = steps(current)
            steps = allSteps.FindAll(Function(row) CInt(row("wf_category_id")) >= 0 OrElse gKioskOutcomeToRun.Contains(CInt(row("wf_category_id"))))
            current = Math.Max(0, steps.IndexOf(currentRow))
            ShowStep()
        End Sub

        Private Sub ShowStep()
            Dim row As DataRow = steps(current)
            lblTitle.Text = patientName & ": " & categoryNames(CInt(row("wf_category_id")))
            lblStep.Text = sNullToEmpty(row("name"))
            txtParams.Text = sNullToEmpty(row("params"))
            btnBack.Enabled = current > 0
            btnNext.Enabled = current < steps.Count - 1
            If sNullToEmpty(row("namespace")).EndsWith(".FinishPatient") Then Finish()
        End Sub

        Private Sub btnBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBack.Click
            current -= 1
            ShowStep()
        End Sub

        Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
            current += 1
            ShowStep()
        End Sub

        ''' <summary>
        ''' KioskWelcome's check-in statement; the exists guard keeps one open check-in.
        ''' </summary>
        Private Sub Finish()
            If bFinished Then Exit Sub
            bFinished = True
            btnBack.Visible = False
            btnNext.Visible = False

            dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, _
                "if not exists (select * from checked_in where patient_id = @patient_id and status = 'CheckedIn') " & _
                " insert into checked_in (patient_id, room_location, status, create_dt, create_employee_id) values (@patient_id, null, 'CheckedIn', getdate(), @employee_id)", _
                New SqlParameter("@patient_id", gnCurrentPatientId), New SqlParameter("@employee_id", gnEmployeeId))
            If gExportCheckinFile Then ExportCheckinToExternalSystems(gnCurrentPatientId, gnCurrentCaseId)

            tmrFinish.Interval = gFinalScreenSeconds
            tmrFinish.Start()
        End Sub

        Private Sub tmrFinish_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrFinish.Tick
            tmrFinish.Stop()
            Me.Close()
        End Sub

        ''' <summary>
        ''' The welcome screen was reset when the flow opened; it takes the next patient.
        ''' </summary>
        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            tmrFinish.Dispose()
            gProcessingCheckIn = False
            MyBase.OnFormClosed(e)
        End Sub

    End Class

End Namespace
