' Lists medication codes from the medication_code table in a grid and lets the user add, edit or
' delete them. New and Edit open a MedicationCodesEdit window and subscribe Populate to its
' Populate event, so the grid reloads once that window raises it after a save. Remove deletes the
' selected row's record by id, then drops the row from the grid.
Imports MelraLin.Solutions

Public Class MedicationCodes

    Public Sub New()
        MyBase.new()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

        Call Populate()

    End Sub

    Public Sub Populate()

        ' Setting the count to 1 drops every data row and keeps only row 0, the header, so each
        ' reload starts empty; this is also why a selected row below 1 means nothing is chosen.
        fgMedicationCodes.Rows.Count = 1

        Dim strSQL As String
        Dim myReader As SqlClient.SqlDataReader
        Dim myRow As C1.Win.C1FlexGrid.Row

        strSQL = "SELECT * FROM medication_code ORDER BY description "

        myReader = MelraLin.Solutions.swdbhelper.dbHelper.ExecuteReader(MelraLin.Solutions.globals.swglobals.gDBConnection1, CommandType.Text, strSQL)

        ' Each record becomes one grid row, in description order, with null columns passed through
        ' the swglobals null helpers before being stored.
        While myReader.Read

            myRow = fgMedicationCodes.Rows.Add

            fgMedicationCodes.Item(myRow.Index, "medication_code_id") = MelraLin.Solutions.globals.swglobals.intNullToEmpty(myReader("medication_code_id"))
            fgMedicationCodes.Item(myRow.Index, "description") = MelraLin.Solutions.globals.swglobals.sNullToEmpty(myReader("description"))
            fgMedicationCodes.Item(myRow.Index, "code") = MelraLin.Solutions.globals.swglobals.sNullToEmpty(myReader("code"))

        End While

        myReader.Close()

    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click

        ' An id of 0 makes the edit window leave its id unset, so it starts as a new record.
        Dim myMed As New MedicationCodesEdit(0)

        MelraLin.Solutions.globals.swglobals.CenterMdiWindow(myMed)

        AddHandler myMed.Populate, AddressOf Populate

        myMed.Show()

    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click

        If fgMedicationCodes.Row < 1 Then

            MessageBox.Show("Please select a row first.")

        Else

            Dim myMed As New MedicationCodesEdit(CInt(fgMedicationCodes.Item(fgMedicationCodes.Row, "medication_code_id")))

            MelraLin.Solutions.globals.swglobals.CenterMdiWindow(myMed)

            AddHandler myMed.Populate, AddressOf Populate

            myMed.Show()

        End If

    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

        Dim strSQL As String

        If fgMedicationCodes.Row < 1 Then

            MessageBox.Show("Please select a row first.")

        Else

            If MessageBox.Show("Do you wish to remove this medication?", "Validation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' A row with no id is only removed from the grid; otherwise the database record is
                ' deleted first and then the row.
                If fgMedicationCodes.Item(fgMedicationCodes.Row, "medication_code_id") = Nothing Then

                    fgMedicationCodes.RemoveItem(fgMedicationCodes.Row)

                Else

                    strSQL = "DELETE FROM medication_code WHERE medication_code_id = " & CInt(fgMedicationCodes.Item(fgMedicationCodes.Row, "medication_code_id")).ToString

                    Call MelraLin.Solutions.swdbhelper.dbHelper.ExecuteNonQuery(MelraLin.Solutions.globals.swglobals.gDBConnection1, CommandType.Text, strSQL)

                    fgMedicationCodes.RemoveItem(fgMedicationCodes.Row)

                End If

            End If

        End If

    End Sub
End Class
