' Lists the words in the custom_dictionary table in a grid and lets the user add, edit or remove
' them. Populate clears the grid and refills it, sorted by word. It runs when the form is built,
' and again whenever an edit form opened from Add or Edit raises its Populate event. Remove
' deletes the selected word by custom_id and then drops its grid row.
Imports Melralin.Solutions
Imports Melralin.Solutions.globals.swglobals
Imports Melralin.Solutions.swDBHelper
Imports System.Data.SqlClient

Public Class CustomDictionary
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Populate()
    End Sub

    Public Sub Populate()
        ' A count of 1 keeps only the header row, so calling this again to refresh does not
        ' duplicate words.
        fgWords.Rows.Count = 1

        Dim SqlStr As String = "SELECT * FROM custom_dictionary ORDER BY word "

        Dim newRow As C1.Win.C1FlexGrid.Row

        Dim mydatareader As SqlDataReader
        mydatareader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, SqlStr)
        ' Each record becomes one grid row, with null values turned into empty values by the
        ' helpers.
        While mydatareader.Read()
            newRow = fgWords.Rows.Add()

            fgWords.Item(newRow.Index, "custom_id") = intNullToEmpty(mydatareader("custom_id"))
            fgWords.Item(newRow.Index, "word") = sNullToEmpty(mydatareader("word"))
        End While
        mydatareader.Close()
    End Sub

    Private Sub fgWords_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgWords.AfterEdit
        fgWords.Item(e.Row, "edited") = True
    End Sub

    Private Sub fgWords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgWords.Click

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim frm As New CustomDictionaryEdit(0)
        CenterMdiWindow(frm)
        ' Subscribing here means a save in the edit form reloads this grid.
        AddHandler frm.Populate, AddressOf Populate
        frm.Show()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' Row 0 is the header, so any value below 1 means no word row is selected.
        If fgWords.Row < 1 Then
            MessageBox.Show("Please select a row first.")
            Exit Sub
        End If

        If MessageBox.Show("Do you wish to remove this word from the custom dictionary?", "Validation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' A row with no id has no database record, so it is only removed from the grid.
            If fgWords.Item(fgWords.Row, "custom_id") = Nothing Then
                fgWords.RemoveItem(fgWords.Row)
                Exit Sub
            End If

            Dim SqlStr As String = "DELETE FROM custom_dictionary WHERE custom_id = @custom_id"
            dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, SqlStr, New SqlParameter("@custom_id", fgWords.Item(fgWords.Row, "custom_id")))
            fgWords.RemoveItem(fgWords.Row)
        End If
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If fgWords.Row < 1 Then
            MessageBox.Show("Please select a row first.")
            Exit Sub
        End If

        ' The selected row's id is passed to the form, which loads that word instead of starting a
        ' new one.
        Dim frm As New CustomDictionaryEdit(fgWords.Item(fgWords.Row, "custom_id"))
        CenterMdiWindow(frm)
        AddHandler frm.Populate, AddressOf Populate
        frm.Show()
    End Sub
End Class
