' Stands in for SQL Server's SqlDataAdapter: Fill only, from the batch's first SELECT. A table already
' in the DataSet gets the rows added; a repeated column name gets a number (name1), as SQL Server's does.

Namespace Global.System.Data.SqlClient

    Public Class SqlDataAdapter

        Public Property SelectCommand As SqlCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As SqlConnection)
            SelectCommand = New SqlCommand(selectCommandText, selectConnection)
        End Sub

        ' A closed connection is opened for the fill and closed again.
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            If Not dataSet.Tables.Contains(srcTable) Then dataSet.Tables.Add(srcTable)
            Dim dataTable As DataTable = dataSet.Tables(srcTable)
            Dim conn As SqlConnection = SelectCommand.Connection
            Dim wasClosed As Boolean = conn.State <> ConnectionState.Open
            If wasClosed Then conn.Open()
            Dim count As Integer = 0
            Using r As SqlDataReader = SelectCommand.ExecuteReader()
                Dim cols(r.FieldCount - 1) As DataColumn
                Dim names As New List(Of String)
                For i As Integer = 0 To r.FieldCount - 1
                    Dim name As String = r.GetName(i), n As Integer = 0
                    While names.Contains(If(n = 0, name, name & n).ToLower)
                        n += 1
                    End While
                    If n > 0 Then name &= n
                    names.Add(name.ToLower)
                    cols(i) = If(dataTable.Columns(name), dataTable.Columns.Add(name, r.GetFieldType(i)))
                Next
                While r.Read()
                    Dim row As DataRow = dataTable.NewRow()
                    For i As Integer = 0 To cols.Length - 1
                        row(cols(i)) = r.GetValue(i)
                    Next
                    dataTable.Rows.Add(row)
                    count += 1
                End While
            End Using
            If wasClosed Then conn.Close()
            Return count
        End Function

    End Class

End Namespace
