Imports System.Data.SqlClient
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper

Namespace Global.DbViewer

    ''' <summary>
    ''' Lists the database's tables and shows the rows of the chosen one.
    ''' </summary>
    Public Class DbViewer
        Inherits Form

        Private WithEvents lstTables As New ListBox
        Private dgRows As New DataGridView

        Public Sub New()
            Me.Text = "Database Viewer"
            Me.ClientSize = New Size(800, 500)
            lstTables.Dock = DockStyle.Left
            lstTables.Width = 200
            dgRows.Dock = DockStyle.Fill
            dgRows.ReadOnly = True
            dgRows.AllowUserToAddRows = False
            Me.Controls.Add(dgRows)
            Me.Controls.Add(lstTables)

            Dim rdr As SqlDataReader = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, _
                "select name from sysobjects where xtype = 'U' order by name")
            While rdr.Read
                lstTables.Items.Add(swglobals.sNullToEmpty(rdr(0)))
            End While
            rdr.Close()
        End Sub

        Private Sub lstTables_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstTables.SelectedIndexChanged
            If lstTables.SelectedItem Is Nothing Then Exit Sub
            ' The name comes from the list above, not from the user.
            Dim ds As New DataSet
            Dim da As New SqlDataAdapter("select * from [" & lstTables.SelectedItem.ToString & "]", swglobals.gDBConnection1)
            da.Fill(ds, "rows")
            dgRows.DataSource = ds.Tables("rows")
        End Sub

    End Class

End Namespace
