Imports System.Data.SqlClient
Imports Melralin.Solutions.swWindowControls
Imports Melralin.Solutions.inkcontrols

Namespace Global.Melralin.Solutions.swfrmBase

    ''' <summary>
    ''' Base of the program's forms. When it loads, a form with a ZTableName reads the row named by
    ''' its key controls (ZIsKey; their Text as set before Show) into myDataset.Tables(ZTableName),
    ''' or starts a new row when there is none, and shows the row in every control that has a
    ''' ZColumnName. Then LoadComplete runs.
    ''' </summary>
    Public Class swfrmBase
        Inherits Form

        Public myDataset As DataSet
        Public ZTableName As String
        Public ZScreenId As Integer
        ' Checked radio buttons show their ZCheckedColor.
        Public ColorCheckedControls As Boolean
        ' The bound row is not in the database yet.
        Protected bNewRow As Boolean

        Public Sub New()
            myDataset = New DataSet
            Font = New Font("Microsoft Sans Serif", 11.25!)
        End Sub

        ''' <summary>
        ''' Runs once the form has loaded and its row is bound; bnew tells that no row was found.
        ''' The result is not used: overrides that end without Return are no failure.
        ''' </summary>
        Public Overridable Function LoadComplete(ByVal bnew As Boolean) As Boolean
            Return True
        End Function

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            bNewRow = True
            If ZTableName <> "" Then LoadRow()
            If ColorCheckedControls Then
                For Each c As Control In AllControls(Me)
                    If TypeOf c Is swRadioButton Then
                        CType(c, swRadioButton).bInitialized = True
                        CType(c, swRadioButton).ShowCheckedColor()
                    End If
                Next
            End If
            LoadComplete(bNewRow)
        End Sub

        Private Sub LoadRow()
            Dim keys As List(Of Control) = BoundControls(True)
            Dim sql As String = "select * from " & ZTableName
            For i As Integer = 0 To keys.Count - 1
                sql &= If(i = 0, " where ", " and ") & ColumnOf(keys(i)) & " = @k" & i
            Next
            Dim da As New SqlDataAdapter(sql, Global.Melralin.Solutions.globals.swglobals.gDBConnection1)
            ' An empty key is null, which matches no row.
            For i As Integer = 0 To keys.Count - 1
                da.SelectCommand.Parameters.Add(New SqlParameter("@k" & i, ValueOf(keys(i))))
            Next
            If myDataset.Tables.Contains(ZTableName) Then myDataset.Tables(ZTableName).Clear()
            da.Fill(myDataset, ZTableName)

            Dim table As DataTable = myDataset.Tables(ZTableName)
            bNewRow = (table.Rows.Count = 0)
            If bNewRow Then
                Dim row As DataRow = table.NewRow
                For Each c As Control In keys
                    row(ColumnOf(c)) = ValueOf(c)
                Next
                table.Rows.Add(row)
            End If
            ShowRow()
        End Sub

        ' Shows the current row of myDataset.Tables(ZTableName) in the bound controls.
        Protected Sub ShowRow()
            Dim row As DataRowView = CType(BindingContext(myDataset, ZTableName).Current, DataRowView)
            For Each c As Control In BoundControls(False)
                ShowValue(c, row(ColumnOf(c)))
            Next
        End Sub

        ' Puts the bound controls' values into the current row.
        Protected Sub ReadControls()
            Dim row As DataRowView = CType(BindingContext(myDataset, ZTableName).Current, DataRowView)
            For Each c As Control In BoundControls(False)
                ' A radio button gives the value of its column only when it is checked.
                If TypeOf c Is swRadioButton AndAlso Not CType(c, swRadioButton).Checked Then Continue For
                row(ColumnOf(c)) = ValueOf(c)
            Next
        End Sub

        ''' <summary>
        ''' Stores the bound columns of the current row: an insert for a new row, else an update
        ''' keyed by the key controls' columns.
        ''' </summary>
        Protected Sub WriteRow()
            Dim cm As BindingManagerBase = BindingContext(myDataset, ZTableName)
            cm.EndCurrentEdit()
            Dim row As DataRow = CType(cm.Current, DataRowView).Row
            Dim cols As New List(Of String)
            Dim keys As New List(Of String)
            For Each c As Control In BoundControls(False)
                Dim col As String = ColumnOf(c)
                If cols.Contains(col) OrElse keys.Contains(col) Then Continue For
                If IsKey(c) Then keys.Add(col) Else cols.Add(col)
            Next
            Dim all As New List(Of String)(cols)
            all.AddRange(keys)
            Dim params As New List(Of SqlParameter)
            Dim names As New List(Of String)
            For i As Integer = 0 To all.Count - 1
                params.Add(New SqlParameter("@p" & i, row(all(i))))
                names.Add("@p" & i)
            Next

            Dim sql As String
            If bNewRow Then
                sql = "insert into " & ZTableName & " (" & String.Join(", ", all) & ") values (" & String.Join(", ", names) & ")"
            Else
                Dim sets As New List(Of String)
                Dim wheres As New List(Of String)
                For i As Integer = 0 To all.Count - 1
                    If i < cols.Count Then sets.Add(all(i) & " = " & names(i)) Else wheres.Add(all(i) & " = " & names(i))
                Next
                sql = "update " & ZTableName & " set " & String.Join(", ", sets) & " where " & String.Join(" and ", wheres)
            End If
            Global.Melralin.Solutions.swdbhelper.dbHelper.ExecuteNonQuery(Global.Melralin.Solutions.globals.swglobals.gDBConnection1, CommandType.Text, sql, params.ToArray)
            row.AcceptChanges()
            bNewRow = False
            ShowRow()
        End Sub

        Private Function AllControls(ByVal parent As Control) As List(Of Control)
            Dim list As New List(Of Control)
            For Each c As Control In parent.Controls
                list.Add(c)
                list.AddRange(AllControls(c))
            Next
            Return list
        End Function

        ' The controls with a ZColumnName, or only the key controls among them.
        Private Function BoundControls(ByVal keysOnly As Boolean) As List(Of Control)
            Dim list As New List(Of Control)
            For Each c As Control In AllControls(Me)
                If ColumnOf(c) <> "" AndAlso (Not keysOnly OrElse IsKey(c)) Then list.Add(c)
            Next
            Return list
        End Function

        Private Shared Function ColumnOf(ByVal c As Control) As String
            If TypeOf c Is swTextBox OrElse TypeOf c Is swComboBox OrElse TypeOf c Is swRadioButton OrElse TypeOf c Is swCheckBox _
                OrElse TypeOf c Is swDateTimePicker OrElse TypeOf c Is swInkPicture OrElse TypeOf c Is swInkEdit Then
                Dim o As Object = c
                Return CStr(o.ZColumnName)
            End If
            Return ""
        End Function

        Private Shared Function IsKey(ByVal c As Control) As Boolean
            If TypeOf c Is swInkPicture Then Return False
            Dim o As Object = c
            Return CBool(o.ZIsKey)
        End Function

        ' The control's value for its column; empty is null.
        Private Shared Function ValueOf(ByVal c As Control) As Object
            If TypeOf c Is swComboBox Then
                If CType(c, swComboBox).SelectedIndex < 0 Then Return DBNull.Value
                Return CType(c, swComboBox).SelectedValue
            ElseIf TypeOf c Is swRadioButton Then
                Return CType(c, swRadioButton).ZDatabaseValue
            ElseIf TypeOf c Is swCheckBox Then
                If CType(c, swCheckBox).Checked Then Return CheckedValue(CType(c, swCheckBox))
                Return DBNull.Value
            ElseIf TypeOf c Is swDateTimePicker Then
                Return CType(c, swDateTimePicker).Value
            ElseIf TypeOf c Is swInkPicture Then
                Return CType(c, swInkPicture).InkBytes
            End If
            If c.Text = "" Then Return DBNull.Value
            Dim n As Integer
            If TypeOf c Is swTextBox AndAlso CType(c, swTextBox).ZDataType = "Number" AndAlso Integer.TryParse(c.Text, n) Then Return n
            Return c.Text
        End Function

        Private Shared Sub ShowValue(ByVal c As Control, ByVal value As Object)
            If TypeOf c Is swComboBox Then
                Dim cb As swComboBox = CType(c, swComboBox)
                cb.SelectedIndex = -1
                If IsDBNull(value) Then Exit Sub
                ' Compared as text, so an Int64 column still finds an Int32 item.
                For i As Integer = 0 To cb.Items.Count - 1
                    Dim item As DataRowView = TryCast(cb.Items(i), DataRowView)
                    If item IsNot Nothing AndAlso CStr(item(cb.ValueMember)) = CStr(value) Then
                        cb.SelectedIndex = i
                        Exit For
                    End If
                Next
            ElseIf TypeOf c Is swRadioButton Then
                CType(c, swRadioButton).Checked = Not IsDBNull(value) AndAlso CStr(value) = CType(c, swRadioButton).ZDatabaseValue
            ElseIf TypeOf c Is swCheckBox Then
                CType(c, swCheckBox).Checked = Not IsDBNull(value) AndAlso CStr(value) = CheckedValue(CType(c, swCheckBox))
            ElseIf TypeOf c Is swDateTimePicker Then
                If TypeOf value Is Date Then CType(c, swDateTimePicker).Value = CDate(value)
            ElseIf TypeOf c Is swInkPicture Then
                CType(c, swInkPicture).InkBytes = value
            ElseIf IsDBNull(value) Then
                c.Text = ""
            Else
                c.Text = CStr(value)
            End If
        End Sub

        Private Shared Function CheckedValue(ByVal cb As swCheckBox) As String
            If cb.ZDatabaseValue <> "" Then Return cb.ZDatabaseValue
            Return cb.ZSaveValue
        End Function

    End Class

End Namespace
