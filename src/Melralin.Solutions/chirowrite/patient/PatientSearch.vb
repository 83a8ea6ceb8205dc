Imports System.Data.SqlClient
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper

Namespace Global.Melralin.Solutions.chirowrite.patient

    ''' <summary>
    ''' Finds patients by name; Select reports the chosen patient through the PatientSearch
    ''' event and closes. Every mode searches the same way.
    ''' </summary>
    Public Class PatientSearch
        Inherits Form

        Public Event PatientSearch(ByVal PatientId As Integer)

        Private txtLastName As New TextBox
        Private txtFirstName As New TextBox
        Private WithEvents btnFind As New Button
        Private WithEvents btnSelect As New Button
        Private WithEvents lvPatients As New ListView

        Public Sub New(ByVal mode As Integer)
            Me.Text = "Patient Search"
            Me.ClientSize = New Size(440, 360)
            Me.Controls.Add(New Label With {.Text = "Last Name", .Location = New Point(12, 15), .AutoSize = True})
            Me.Controls.Add(New Label With {.Text = "First Name", .Location = New Point(12, 45), .AutoSize = True})
            txtLastName.SetBounds(95, 12, 220, 20)
            txtFirstName.SetBounds(95, 42, 220, 20)
            btnFind.Text = "Find"
            btnFind.SetBounds(330, 10, 95, 26)
            btnSelect.Text = "Select"
            btnSelect.SetBounds(330, 320, 95, 26)
            lvPatients.SetBounds(12, 75, 413, 235)
            lvPatients.View = View.Details
            lvPatients.FullRowSelect = True
            lvPatients.MultiSelect = False
            lvPatients.Columns.Add("Id", 60)
            lvPatients.Columns.Add("Last Name", 170)
            lvPatients.Columns.Add("First Name", 170)
            Me.Controls.AddRange(New Control() {txtLastName, txtFirstName, btnFind, btnSelect, lvPatients})
            Me.AcceptButton = btnFind
        End Sub

        Private Sub btnFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFind.Click
            Dim rdr As SqlDataReader = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, _
                "select patient_id, last_name, first_name from patient where last_name like @last_name and first_name like @first_name order by last_name, first_name", _
                New SqlParameter("@last_name", txtLastName.Text.Trim & "%"), New SqlParameter("@first_name", txtFirstName.Text.Trim & "%"))
            lvPatients.Items.Clear()
            While rdr.Read
                lvPatients.Items.Add(New ListViewItem(New String() {swglobals.intNullToEmpty(rdr(0)).ToString, _
                    swglobals.sNullToEmpty(rdr(1)), swglobals.sNullToEmpty(rdr(2))}))
            End While
            rdr.Close()
            If lvPatients.Items.Count > 0 Then lvPatients.Items(0).Selected = True
        End Sub

        Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelect.Click, lvPatients.DoubleClick
            If lvPatients.SelectedItems.Count = 0 Then
                MessageBox.Show("Please choose a patient before pressing Select")
                Exit Sub
            End If
            RaiseEvent PatientSearch(CInt(lvPatients.SelectedItems(0).Text))
            Me.Close()
        End Sub

    End Class

End Namespace
