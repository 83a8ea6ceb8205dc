Imports System.Data.SqlClient
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper

''' <summary>
''' Replaces an old path prefix with a new one in the image and file path settings. The
''' program reads them at start, so the change shows after the next start.
''' </summary>
Public Class ChangeImageServerPath
    Inherits Form

    Private txtOldPath As New TextBox
    Private txtNewPath As New TextBox
    Private WithEvents btnChange As New Button

    Public Sub New()
        Me.Text = "Change Image Server Path"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ClientSize = New Size(460, 115)
        Me.Controls.Add(New Label With {.Text = "Old Path", .Location = New Point(12, 15), .AutoSize = True})
        Me.Controls.Add(New Label With {.Text = "New Path", .Location = New Point(12, 45), .AutoSize = True})
        txtOldPath.SetBounds(85, 12, 360, 20)
        txtNewPath.SetBounds(85, 42, 360, 20)
        btnChange.Text = "Change"
        btnChange.SetBounds(345, 78, 100, 26)
        Me.Controls.AddRange(New Control() {txtOldPath, txtNewPath, btnChange})
    End Sub

    Private Sub btnChange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnChange.Click
        Dim count As Integer
        If txtOldPath.Text = "" Then Exit Sub

        For Each column As String In New String() {"picture_1_path", "picture_2_path", "picture_3_path", "picture_4_path", _
                "picture_5_path", "treatment_lat_image_path", "image_import_path", "scan_path"}
            count += ChangePath("system_settings", column)
        Next
        For Each column As String In New String() {"images_path", "lab_results_path", "ccr_path"}
            count += ChangePath("mu_setup", column)
        Next

        MessageBox.Show(count.ToString & " path(s) changed.")
    End Sub

    ''' <summary>
    ''' Rewrites each value of the column that starts with the old path (in any case, as
    ''' Windows paths compare).
    ''' </summary>
    Private Function ChangePath(ByVal table As String, ByVal column As String) As Integer
        Dim values As New List(Of String)
        Dim changed As Integer
        Dim rdr As SqlDataReader = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, "select distinct " & column & " from " & table)
        While rdr.Read
            values.Add(swglobals.sNullToEmpty(rdr(0)))
        End While
        rdr.Close()

        For Each value As String In values
            If value.StartsWith(txtOldPath.Text, StringComparison.OrdinalIgnoreCase) Then
                changed += dbHelper.ExecuteNonQuery(swglobals.gDBConnection1, CommandType.Text, _
                    "update " & table & " set " & column & " = @new_path where " & column & " = @old_path", _
                    New SqlParameter("@new_path", txtNewPath.Text & value.Substring(txtOldPath.Text.Length)), New SqlParameter("@old_path", value))
            End If
        Next
        Return changed
    End Function

End Class
