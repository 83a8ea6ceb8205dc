' Lists announcements in a grid, newest first, and opens a viewer for the selected one. Loading
' the form fills the grid. The view button or a double-click passes that row's id, link and
' dont_show values to the viewer, whose Populate event refills this grid.
Imports melralin.solutions.swdbhelper
Imports melralin.solutions.globals.swglobals

Public Class Announcements
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    Sub New()
        InitializeComponent()
    End Sub


    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean
        Call Populate()
    End Function

    Private Sub Populate()
        With fgAnnouncements
            ' Keeps row 0, the header, and clears the rest so a refill doesn't duplicate entries;
            ' with only the header present it removes nothing.
            .Rows.RemoveRange(1, .Rows.Count - 1)
            Dim strSQL As String
            Dim dr As SqlClient.SqlDataReader
            Dim rRow As C1.Win.C1FlexGrid.Row

            strSQL = "select a.announcement_id, a.subject, a.link, a.dont_show, a.create_dt "
            strSQL += " from announcements a "
            strSQL += " order by a.create_dt DESC"

            dr = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, strSQL)

            Do While dr.Read = True
                rRow = .Rows.Add()
                rRow.Item("id") = intNullToEmpty(dr.Item("announcement_id"))
                rRow.Item("date") = dtNullToEmpty(dr.Item("create_dt")).ToShortDateString
                rRow.Item("subject") = sNullToEmpty(dr.Item("subject"))
                rRow.Item("link") = sNullToEmpty(dr.Item("link"))
                rRow.Item("dont_show") = sNullToEmpty(dr.Item("dont_show"))
            Loop

            dr.Close()
        End With
    End Sub

    Private Sub pbView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbView.Click

        ' A value of 0 means the header and -1 means no selection, so both are rejected.
        If fgAnnouncements.Row <= 0 Then
            MessageBox.Show("Please select a row before trying to view.")
            Exit Sub
        End If

        ' Each value is wrapped in a one-item ArrayList.
        Dim child As AnnouncementsViewer = New AnnouncementsViewer(New ArrayList(New Object() {fgAnnouncements.Item(fgAnnouncements.Row, "id")}), New ArrayList(New Object() {fgAnnouncements.Item(fgAnnouncements.Row, "link")}), New ArrayList(New Object() {fgAnnouncements.Item(fgAnnouncements.Row, "dont_show")}))

        ' Refills the grid whenever the viewer raises Populate.
        AddHandler child.Populate, AddressOf Populate
        CenterMdiWindow(child)
        child.Show()


    End Sub

    Private Sub fgAnnouncements_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgAnnouncements.DoubleClick
        ' Reuses the button's path, including its selection check.
        pbView.PerformClick()
    End Sub
End Class
