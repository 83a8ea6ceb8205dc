' Lets the user assign one room, one provider and one visit type to a single checked_in row,
' identified by patient id and check-in id. Each choice is held only as a row style. Populate
' fills the three grids and paints the stored choice with the green "Selected" style. Clicks
' toggle that style through SetRowsOnOff, and UpdateCheckedIn reads it back on save. LoadComplete
' must add the "Selected" styles before Populate or any click looks them up. The PopulateCheckin
' event is raised only after a successful update.
Imports System.Data.SqlClient
Imports Melralin.Solutions.swdbhelper.dbHelper
Imports melralin.solutions.globals.swglobals
Imports C1.Win.C1FlexGrid


Partial Public Class CheckInAssign

    Public Event PopulateCheckin()
    ''' <summary>
    ''' Together with _CheckedInId, identifies the checked_in row that Populate reads and
    ''' UpdateCheckedIn writes.
    ''' </summary>
    Private _PatientId As Integer
    Private _CheckedInId As Integer

    ''' <summary>
    ''' Name is appended after the label's existing text, separated by a space.
    ''' </summary>
    Public Sub New(ByVal PatientId As Integer, ByVal CheckedInId As Integer, ByVal Name As String)
        MyBase.New()
        InitializeComponent()
        _PatientId = PatientId
        _CheckedInId = CheckedInId
        Me.bManualSave = True
        Me.lblName.Text = Me.lblName.Text & " " & Name
    End Sub

    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean

        ' Each grid needs its own "Selected" style before Populate and the click handlers fetch it
        ' by name. UpdateCheckedIn tests the style name, not the colour.
        Me.fgRooms.Styles.Add("Selected")
        Me.fgRooms.Styles.Item("Selected").BackColor = Color.PaleGreen
        Me.fgProviders.Styles.Add("Selected")
        Me.fgProviders.Styles.Item("Selected").BackColor = Color.PaleGreen
        Me.fgVisitReasons.Styles.Add("Selected")
        Me.fgVisitReasons.Styles.Item("Selected").BackColor = Color.PaleGreen

        Me.fgRooms.Styles.EmptyArea.BackColor = Color.White
        Me.fgProviders.Styles.EmptyArea.BackColor = Color.White
        Me.fgVisitReasons.Styles.EmptyArea.BackColor = Color.White
        Populate()

        Me.ZTableName = "XXX"
    End Function

    Public Overrides Function SaveComplete() As Boolean
        ' When the update fails this returns False before raising the event, so listeners refresh
        ' only after a saved change.
        If Not UpdateCheckedIn() Then Return False
        RaiseEvent PopulateCheckin()
        Return True
    End Function


    Public Sub Populate()
        ' Every row is cleared first, so calling Populate again rebuilds the grids without
        ' duplicating entries.
        Me.fgRooms.Rows.RemoveRange(0, Me.fgRooms.Rows.Count)
        Me.fgProviders.Rows.RemoveRange(0, Me.fgProviders.Rows.Count)
        Me.fgVisitReasons.Rows.RemoveRange(0, Me.fgVisitReasons.Rows.Count)
        Dim row As C1.Win.C1FlexGrid.Row
        Dim Crs As SqlDataReader
        Dim strSQL As String

        ' In each grid, column 0 holds the id used for matching and saving, and column 1 holds the
        ' text shown. This query sorts by room_code.
        strSQL = "select room_id, room_code, description from rooms order by 2"
        Crs = ExecuteReader(gDBConnection1, CommandType.Text, strSQL)
        Do While Crs.Read
            row = Me.fgRooms.Rows.Add
            row.Style = Me.fgRooms.Styles.Item("Normal")
            row(0) = intNullToEmpty(Crs.Item("room_id"))
            row(1) = sNullToEmpty(Crs.Item("room_code"))
        Loop
        Crs.Close()

        strSQL = "select provider_id, first_name, last_name from providers order by 3"
        Crs = ExecuteReader(gDBConnection1, CommandType.Text, strSQL)
        Do While Crs.Read
            row = Me.fgProviders.Rows.Add
            row.Style = Me.fgProviders.Styles.Item("Normal")
            row(0) = intNullToEmpty(Crs.Item("provider_id"))
            ' When there is no first name, only the last name is shown, which avoids a leading
            ' space.
            If sNullToEmpty(Crs.Item("first_name")) <> "" Then
                row(1) = sNullToEmpty(Crs.Item("first_name")) & " " & sNullToEmpty(Crs.Item("last_name"))
            Else
                row(1) = sNullToEmpty(Crs.Item("last_name"))
            End If
        Loop
        Crs.Close()

        strSQL = "select visit_type_id, description from visit_type order by 2"
        Crs = ExecuteReader(gDBConnection1, CommandType.Text, strSQL)
        Do While Crs.Read
            row = Me.fgVisitReasons.Rows.Add
            row.Style = Me.fgVisitReasons.Styles.Item("Normal")
            row(0) = intNullToEmpty(Crs.Item("visit_type_id"))
            row(1) = sNullToEmpty(Crs.Item("description"))
        Loop
        Crs.Close()

        ' Reads the current assignment. A null column leaves that grid with no highlighted row,
        ' and when no row is found none of the grids is highlighted.
        strSQL = "select room_id, provider_id, visit_type_id " & _
                 "from checked_in " & _
                 "where patient_id = " & _PatientId.ToString & " " & _
                   "and checked_in_id = " & _CheckedInId.ToString
        Crs = ExecuteReader(gDBConnection1, CommandType.Text, strSQL)
        If Crs.Read Then

            If Not Crs.IsDBNull(0) Then
                For Each row In Me.fgRooms.Rows
                    ' Compares the id in column 0 with the saved id and highlights every row that
                    ' matches.
                    If row(0) = Crs.GetInt32(0) Then
                        row.Style = Me.fgRooms.Styles("Selected")
                    End If
                Next
            End If

            If Not Crs.IsDBNull(1) Then
                For Each row In Me.fgProviders.Rows
                    If row(0) = Crs.GetInt32(1) Then
                        row.Style = Me.fgProviders.Styles("Selected")
                    End If
                Next
            End If

            If Not Crs.IsDBNull(2) Then
                For Each row In Me.fgVisitReasons.Rows
                    If row(0) = Crs.GetInt32(2) Then
                        row.Style = Me.fgVisitReasons.Styles("Selected")
                    End If
                Next
            End If

        End If
        Crs.Close()
    End Sub

    Private Function UpdateCheckedIn() As Boolean
        Dim row As C1.Win.C1FlexGrid.Row
        ' Each value stays the SQL literal null when its grid has no highlighted row, so saving
        ' clears that column.
        Dim strRoom As String = "null"
        Dim strProvider As String = "null"
        Dim strVisitType As String = "null"
        Dim SQL As String
        Dim ex As Exception

        ' If several rows were highlighted, the last one scanned would win. SetRowsOnOff keeps at
        ' most one highlighted row per grid.
        For Each row In Me.fgRooms.Rows
            If row.Style.Name = "Selected" Then
                strRoom = row(0).ToString
            End If
        Next
        For Each row In Me.fgProviders.Rows
            If row.Style.Name = "Selected" Then
                strProvider = row(0).ToString
            End If
        Next
        For Each row In Me.fgVisitReasons.Rows
            If row.Style.Name = "Selected" Then
                strVisitType = row(0).ToString
            End If
        Next
        ' For example, room 3 with no provider and visit type 5 produces "set room_id = 3,
        ' provider_id = null, visit_type_id = 5" followed by the where clause.
        SQL = "update checked_in set room_id = " & strRoom
        SQL = SQL & ", provider_id = " & strProvider
        SQL = SQL & ", visit_type_id = " & strVisitType
        SQL = SQL & " where patient_id = " & _PatientId.ToString & " and checked_in_id = " & _CheckedInId.ToString

        ' A failed update is shown in a message box and returns False, so the form stays open.
        Try
            ExecuteNonQuery(gDBConnection1, CommandType.Text, SQL)
        Catch ex
            MessageBox.Show(ex.ToString)
            Return False
        End Try
        Return True
    End Function

    Private Sub fgRooms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgRooms.Click
        SetRowsOnOff(fgRooms)
    End Sub

    Private Sub fgProviders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgProviders.Click
        SetRowsOnOff(fgProviders)
    End Sub

    Private Sub fgVisitReasons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgVisitReasons.Click
        SetRowsOnOff(fgVisitReasons)
    End Sub

    ''' <summary>
    ''' Keeps at most one highlighted row. Clicking the highlighted row clears every row, and
    ''' clicking any other row makes it the only highlighted one.
    ''' </summary>
    Private Sub SetRowsOnOff(ByVal Grid As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim row As C1.Win.C1FlexGrid.Row
        Dim index As Integer

        Dim Setting As Boolean = True

        index = Grid.Row
        ' Grid.Row is negative when no row is current, so the click changes nothing.
        If index < 0 Then
            Exit Sub
        End If

        ' The current state must be read before the reset loop below, because that loop sets every
        ' row back to "Normal".
        If Grid.Rows.Item(index).Style.Name = "Selected" Then
            Setting = False
        End If
        For Each row In Grid.Rows
            row.Style = Grid.Styles.Item("Normal")
        Next

        If Setting Then
            Grid.Rows.Item(index).Style = Grid.Styles.Item("Selected")
        End If

    End Sub

End Class
