' Provides admin actions against the SQL Server database behind the shared connection
' gDBConnection1. These actions detach and reattach a fixed database, split one report label's
' text on <S>...</S> tags into new label and sub-section rows, and copy report-definition rows
' changed since a typed date to the clipboard as a delete-then-insert script. Each button handler
' works on its own, and each handler that queries first sends a use statement so the shared
' connection points at the fixed database. Both split handlers parse the same way: text before the
' first tag becomes one piece, and each tagged piece through its closing tag is then cut out in
' turn. Each piece gets a new label row and, when a report id is entered, a sub-section row
' numbered from 1.
Imports melralin.solutions.swdbhelper
Imports melralin.solutions.globals
Imports melralin.solutions.globals.swglobals
Public Class AdminDebug
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Detaches the fixed database through the shared connection; the true second argument to
    ''' sp_detach_db tells SQL Server to skip updating statistics before the detach. Any failure
    ''' goes to the shared error handler, and the success message is then not shown.
    ''' </summary>
    Private Sub pbDetchDb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbDetchDb.Click
        Try
            Dim sSql As String
            sSql = "sp_detach_db chirowrite,true"
            dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSql)
            MessageBox.Show("Database detached")
        Catch ex As Exception
            swglobals.GlobalErrorHandler(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick an .mdf file and attaches it under the fixed database name, together with
    ''' a log file whose path is built from the .mdf path. Cancelling the dialog returns before any
    ''' SQL runs. Attach failures show a fixed message rather than going to the shared error
    ''' handler.
    ''' </summary>
    Private Sub pbAttachDb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbAttachDb.Click
        Dim MdfPath As String
        Dim LogfilePath As String
        OpenFileDialog1.InitialDirectory = "c:\"
        OpenFileDialog1.Filter = "mdf files (*.mdf)|*.mdf"

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            MdfPath = OpenFileDialog1.FileName
            ' The last nine characters of the chosen path are replaced by _log.ldf. For example,
            ' C:\x\name_data.mdf loses _data.mdf and gives C:\x\name_log.ldf. A shorter file name
            ' simply loses whatever its last nine characters are.
            LogfilePath = MdfPath.Substring(0, (MdfPath.Length - 9)) & "_log.ldf"
        Else
            Exit Sub
        End If
        Try
            Dim sSql As String
            ' Both paths are embedded in single-quoted literals, so each passes through
            ' FixQuotesForSql first.
            sSql = "sp_attach_db 'chirowrite','" & swglobals.FixQuotesForSql(MdfPath) & "','" & swglobals.FixQuotesForSql(LogfilePath) & "'"
            dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSql)
            MessageBox.Show("Database Attached")
        Catch ex As Exception
            MessageBox.Show("There was an error attaching the database to the system.  Please try again or contact Melralin")
        End Try
    End Sub

    ''' <summary>
    ''' Splits one custom label, chosen by the label id and custom text id boxes, into new
    ''' report_custom_label rows. New ids are taken in sequence from txtStartId. When a report id is
    ''' given, each piece also gets a report_sub_section row in section 1. The source label row
    ''' itself is left unchanged.
    ''' </summary>
    Private Sub pbSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbSplit.Click
        Dim sSql As String
        Dim drLabel As SqlClient.SqlDataReader
        Dim sLabel As String
        Dim iStartId As Integer
        Dim iStartPos As Integer
        Dim iEndPos As Integer
        Dim sLabelStart As String
        Dim iSeq As Integer

        iSeq = 1
        sSql = "use chirowrite"
        dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSql)

        iStartId = txtStartId.Text
        sSql = "select label_desc from report_custom_label where label_id = " & CInt(txtLabelId.Text) & " and custom_txt_id = " & CInt(txtCustomTextId.Text)
        ' If several rows match, the read loop keeps only the last one. If none match, sLabel
        ' stays Nothing, InStr then returns 0, and nothing is written.
        drLabel = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSql)

        While drLabel.Read
            sLabel = swglobals.sNullToEmpty(drLabel(0))
        End While
        drLabel.Close()
        iStartPos = InStr(sLabel, "<S>")
        ' A tag found after position 1 means there is leading text. A label with no tag at all
        ' skips both this block and the loop below, so no rows are written.
        If iStartPos > 1 Then
            'Insert first one
            sLabelStart = sLabel.Substring(0, (iStartPos - 1))
            ' Only the leading text is removed, so the first "<S>" now sits at position 1.
            sLabel = sLabel.Remove(0, iStartPos - 1)
            iStartPos = 1
            ' Leading text becomes its own label row with label_code X, active Y and row_version
            ' 1, under the current txtStartId-based id.
            sSql = "insert into report_custom_label (label_id, lang_id, custom_txt_id, label_code, label_desc, active, row_version) values (" _
                   & iStartId.ToString & ",1, " & CInt(txtCustomTextId.Text) & ",'X', '" & swglobals.FixQuotesForSql(sLabelStart.Trim()) & "', 'Y', 1 )"
            dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSql)

            ' Sub-section rows are written only when a report id is entered. Each one goes in
            ' section 1, with sub_sect_id and seq_no both equal to the running piece count and
            ' label_id equal to the new label's id.
            If (txtRptId.Text <> Nothing) And (txtRptId.Text <> "") Then
                sSql = "insert into report_sub_section (rpt_id, sect_id, sub_sect_id, sub_sect_desc, print_heading, seq_no, label_id) values (" _
                       & CInt(txtRptId.Text) & ",1, " & iSeq.ToString & ",'X', 'N'," & iSeq.ToString & "," & iStartId.ToString & ")"
                dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSql)
            End If

            iStartId = iStartId + 1
            iSeq = iSeq + 1
        End If

        ' Trace of the label "Intro <S>a</S> mid <S>b</S>": the leading text "Intro" was written
        ' above. The first pass finds </S> at 5, cuts 8 characters giving "<S>a</S>", and leaves "
        ' mid <S>b</S>". The next <S> is at 6 and </S> at 10, which cuts "<S>b</S>" and leaves "
        ' mid ". No <S> remains, so the loop ends.
        While iStartPos <> 0
            iEndPos = InStr(sLabel, "</S>")
            If iEndPos = 0 Then
                ' Pieces already inserted stay in the tables, since these statements run one by
                ' one without a transaction.
                MessageBox.Show("There is a missing </S>")
                Exit Sub
            End If
            ' A piece runs from its <S> through the four characters of </S>. InStr positions are
            ' 1-based while Substring and Remove are 0-based, hence the minus one on the start.
            sLabelStart = sLabel.Substring(iStartPos - 1, ((iEndPos - iStartPos) + 4))
            sLabel = sLabel.Remove(iStartPos - 1, (iEndPos - iStartPos) + 4)

            'insert sLabelStart
            sSql = "insert into report_custom_label (label_id, lang_id, custom_txt_id, label_code, label_desc, active, row_version) values (" _
                   & iStartId.ToString & ",1, " & CInt(txtCustomTextId.Text) & ",'X', '" & swglobals.FixQuotesForSql(sLabelStart.Trim()) & "', 'Y', 1 )"
            dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSql)

            If (txtRptId.Text <> Nothing) And (txtRptId.Text <> "") Then
                sSql = "insert into report_sub_section (rpt_id, sect_id, sub_sect_id, sub_sect_desc, print_heading, seq_no, label_id) values (" _
                       & CInt(txtRptId.Text) & ",1, " & iSeq.ToString & ",'X', 'N'," & iSeq.ToString & "," & iStartId.ToString & ")"
                dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSql)
            End If

            iStartId = iStartId + 1
            iSeq = iSeq + 1
            ' Only tagged pieces and leading text are written. Text between or after tagged pieces
            ' stays in sLabel and is dropped once no <S> remains.
            iStartPos = InStr(sLabel, "<S>")
        End While

    End Sub

    ''' <summary>
    ''' Builds a script from the report_bind, report_section, report_sub_section and
    ''' report_custom_label rows whose update_dt is on or after txtGenReportDt. Only tables whose
    ''' check box is ticked are included, always in that order. The script goes to the clipboard;
    ''' this handler writes nothing to the database.
    ''' </summary>
    Private Sub pbGenReportScripts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbGenReportScripts.Click
        Dim sSql As String
        Dim drScript As SqlClient.SqlDataReader
        Dim sScript As String = ""

        sSql = "use chirowrite"
        dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSql)

        If cbBinds.Checked Then
            ' The typed date is embedded as a quoted text literal, so SQL Server converts it when
            ' comparing with update_dt.
            sSql = "select * from report_bind where update_dt >= '" & swglobals.FixQuotesForSql(txtGenReportDt.Text) & "'"
            drScript = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSql)

            While drScript.Read
                ' Each row becomes an existence check and a delete on its key, followed by an
                ' insert of its current values. Running the script therefore replaces a matching
                ' row rather than adding a second copy.
                sScript &= ControlChars.CrLf & "if exists (select * from report_bind where bind = '" & drScript("bind").ToString & "')"
                sScript &= ControlChars.CrLf & "begin " & ControlChars.CrLf
                sScript &= ControlChars.Tab & "delete from report_bind where bind = '" & drScript("bind").ToString & "'"
                sScript &= ControlChars.CrLf & "end"
                sScript &= ControlChars.CrLf & "insert into report_bind ("
                sScript &= "bind, bind_table, bind_column, bind_description, update_dt) " & ControlChars.CrLf & "values ("
                sScript &= ControlChars.CrLf & "'" & drScript("bind").ToString & "',"
                sScript &= ControlChars.CrLf & "'" & drScript("bind_table").ToString & "',"
                sScript &= ControlChars.CrLf & "'" & drScript("bind_column").ToString & "',"
                sScript &= ControlChars.CrLf & "'" & swglobals.FixQuotesForSql(drScript("bind_description").ToString) & "',"
                ' The u format string starts with year, month and day, so its first ten characters
                ' keep only the date part of update_dt.
                sScript &= ControlChars.CrLf & "'" & swglobals.dtNullToEmpty(drScript("update_dt")).ToString("u").Substring(0, 10) & "')"
                ' The same fixed marker line follows every row's statements in the output.
                sScript &= ControlChars.CrLf & ControlChars.CrLf & "PPT_GO_NOW!_PPT_GO_NOW!"
                sScript &= ControlChars.CrLf
            End While
            drScript.Close()
        End If

        If cbSection.Checked Then
            sSql = "select * from report_section where update_dt >= '" & swglobals.FixQuotesForSql(txtGenReportDt.Text) & "'"
            drScript = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSql)

            While drScript.Read
                ' Section rows are keyed on rpt_id and sect_id. Numeric columns are written
                ' unquoted, straight from ToString.
                sScript &= ControlChars.CrLf & "if exists (select * from report_section where rpt_id = " & drScript("rpt_id").ToString & " and sect_id = " & drScript("sect_id").ToString & ")"
                sScript &= ControlChars.CrLf & "begin " & ControlChars.CrLf
                sScript &= ControlChars.Tab & "delete from report_section where rpt_id = " & drScript("rpt_id").ToString & " and sect_id = " & drScript("sect_id").ToString
                sScript &= ControlChars.CrLf & "end"
                sScript &= ControlChars.CrLf & "insert into report_section ("
                sScript &= "rpt_id, sect_id, seq_no, sect_desc, print_heading, form_as_paragraph, modified_by, date_modified, row_version, update_dt, dt_stamp) " & ControlChars.CrLf & "values ("
                sScript &= ControlChars.CrLf & drScript("rpt_id").ToString & ","
                sScript &= ControlChars.CrLf & drScript("sect_id").ToString & ","
                sScript &= ControlChars.CrLf & drScript("seq_no").ToString & ","
                sScript &= ControlChars.CrLf & "'" & swglobals.FixQuotesForSql(drScript("sect_desc").ToString) & "',"
                ' EmptyStringReturnNull writes an empty text column as unquoted null rather than
                ' as an empty quoted string.
                sScript &= ControlChars.CrLf & EmptyStringReturnNull(drScript("print_heading").ToString) & ","
                sScript &= ControlChars.CrLf & EmptyStringReturnNull(drScript("form_as_paragraph").ToString) & ","
                sScript &= ControlChars.CrLf & EmptyStringReturnNull(drScript("modified_by").ToString) & ","
                ' date_modified is always written as null and row_version as 1. dt_stamp takes the
                ' server time at the moment the script is run, not the source row's value.
                sScript &= ControlChars.CrLf & EmptyStringReturnNull("") & ","
                sScript &= ControlChars.CrLf & "1,"
                sScript &= ControlChars.CrLf & "'" & swglobals.dtNullToEmpty(drScript("update_dt")).ToString("u").Substring(0, 10) & "',getdate())"
                sScript &= ControlChars.CrLf & ControlChars.CrLf & "PPT_GO_NOW!_PPT_GO_NOW!"
                sScript &= ControlChars.CrLf
            End While
            drScript.Close()
        End If

        If cbSubSection.Checked Then
            sSql = "select * from report_sub_section where update_dt >= '" & swglobals.FixQuotesForSql(txtGenReportDt.Text) & "'"
            drScript = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSql)

            While drScript.Read
                ' Sub-section rows are keyed on rpt_id, sect_id, sub_sect_id and label_id
                ' together, matching the columns the split handlers fill.
                sScript &= ControlChars.CrLf & "if exists (select * from report_sub_section where rpt_id = " & drScript("rpt_id").ToString & " and sect_id = " & drScript("sect_id").ToString & " and sub_sect_id = " & drScript("sub_sect_id").ToString & " and label_id = " & drScript("label_id").ToString & ")"
                sScript &= ControlChars.CrLf & "begin " & ControlChars.CrLf
                sScript &= ControlChars.Tab & "delete from report_sub_section where rpt_id = " & drScript("rpt_id").ToString & " and sect_id = " & drScript("sect_id").ToString & " and sub_sect_id = " & drScript("sub_sect_id").ToString & " and label_id = " & drScript("label_id").ToString
                sScript &= ControlChars.CrLf & "end"
                sScript &= ControlChars.CrLf & "insert into report_sub_section ("
                sScript &= "rpt_id, sect_id, sub_sect_id, label_id, seq_no, sub_sect_desc, print_heading, modified_by, date_modified, row_version, update_dt) " & ControlChars.CrLf & "values ("
                sScript &= ControlChars.CrLf & drScript("rpt_id").ToString & ","
                sScript &= ControlChars.CrLf & drScript("sect_id").ToString & ","
                sScript &= ControlChars.CrLf & drScript("sub_sect_id").ToString & ","
                sScript &= ControlChars.CrLf & drScript("label_id").ToString & ","
                sScript &= ControlChars.CrLf & drScript("seq_no").ToString & ","
                sScript &= ControlChars.CrLf & "'" & swglobals.FixQuotesForSql(drScript("sub_sect_desc").ToString) & "',"
                sScript &= ControlChars.CrLf & EmptyStringReturnNull(drScript("print_heading").ToString) & ","
                sScript &= ControlChars.CrLf & EmptyStringReturnNull(drScript("modified_by").ToString) & ","
                sScript &= ControlChars.CrLf & EmptyStringReturnNull("") & ","
                sScript &= ControlChars.CrLf & "1,"
                sScript &= ControlChars.CrLf & "'" & swglobals.dtNullToEmpty(drScript("update_dt")).ToString("u").Substring(0, 10) & "')"
                sScript &= ControlChars.CrLf & ControlChars.CrLf & "PPT_GO_NOW!_PPT_GO_NOW!"
                sScript &= ControlChars.CrLf
            End While
            drScript.Close()
        End If

        If cbCustomLabels.Checked Then
            sSql = "select * from report_custom_label where update_dt >= '" & swglobals.FixQuotesForSql(txtGenReportDt.Text) & "'"
            drScript = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSql)

            While drScript.Read
                ' Custom label rows are keyed on label_id, custom_txt_id and lang_id.
                sScript &= ControlChars.CrLf & "if exists (select * from report_custom_label where label_id = " & drScript("label_id").ToString & " and custom_txt_id = " & drScript("custom_txt_id").ToString & " and lang_id = " & drScript("lang_id").ToString & ")"
                sScript &= ControlChars.CrLf & "begin " & ControlChars.CrLf
                sScript &= ControlChars.Tab & "delete from report_custom_label where label_id = " & drScript("label_id").ToString & " and custom_txt_id = " & drScript("custom_txt_id").ToString & " and lang_id = " & drScript("lang_id").ToString
                sScript &= ControlChars.CrLf & "end"
                sScript &= ControlChars.CrLf & "insert into report_custom_label ("
                sScript &= "label_id, lang_id, custom_txt_id, label_code, label_desc, active, row_version, update_dt) " & ControlChars.CrLf & "values ("
                sScript &= ControlChars.CrLf & drScript("label_id").ToString & ","
                sScript &= ControlChars.CrLf & drScript("lang_id").ToString & ","
                sScript &= ControlChars.CrLf & drScript("custom_txt_id").ToString & ","
                sScript &= ControlChars.CrLf & "'" & swglobals.FixQuotesForSql(drScript("label_code").ToString) & "',"
                sScript &= ControlChars.CrLf & "'" & swglobals.FixQuotesForSql(drScript("label_desc").ToString) & "',"
                sScript &= ControlChars.CrLf & "'" & swglobals.FixQuotesForSql(drScript("active").ToString) & "',"
                sScript &= ControlChars.CrLf & "1,"
                sScript &= ControlChars.CrLf & "'" & swglobals.dtNullToEmpty(drScript("update_dt")).ToString("u").Substring(0, 10) & "')"
                sScript &= ControlChars.CrLf & ControlChars.CrLf & "PPT_GO_NOW!_PPT_GO_NOW!"
                sScript &= ControlChars.CrLf
            End While
            drScript.Close()
        End If

        ' The whole accumulated script replaces the clipboard contents in a single call.
        Clipboard.SetDataObject(sScript)

    End Sub

    ''' <summary>
    ''' Returns a SQL literal: unquoted null for an empty string, otherwise the value wrapped in
    ''' single quotes, with quotes inside s doubled.
    ''' </summary>
    Private Function EmptyStringReturnNull(ByVal s As String) As String
        If s = "" Then
            Return "null"
        Else
            Return "'" & swglobals.FixQuotesForSql(s) & "'"
        End If
    End Function

    ''' <summary>
    ''' Splits every tagged label used by the sub-sections of the report in txtRptId. For each
    ''' source sub-section row, new label rows are written under txtCustomTextId, along with new
    ''' sub-section rows named after the source description. The source sub-section row is then
    ''' deleted. Rows whose label has no tag are skipped and kept.
    ''' </summary>
    Private Sub pbSplitInitial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbSplitInitial.Click
        Dim sSql As String
        Dim iStartId As Integer
        Dim iStartPos As Integer
        Dim iEndPos As Integer
        Dim sLabelStart As String
        Dim iSeq As Integer

        iStartId = txtStartId.Text
        iSeq = 1
        sSql = "use chirowrite"
        dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSql)

        'Query initial report labels
        sSql = "select sect_id, sub_sect_id, label_id, sub_sect_desc, print_heading from report_sub_section where rpt_id = " & CInt(txtRptId.Text) & " order by sect_id, seq_no "
        Dim drStart As SqlClient.SqlDataReader
        drStart = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, sSql)

        Dim i_Sect_Id As Integer
        Dim i_Sect_Id_Current As Integer

        ' The reader is closed however the run ends.
        Try
            While drStart.Read()
                i_Sect_Id = swglobals.intNullToEmpty(drStart(0))
                Dim i_sub_sect_id As Integer = swglobals.intNullToEmpty(drStart(1))
                Dim i_Label_Id As Integer = swglobals.intNullToEmpty(drStart(2))
                Dim s_Sub_Sect_Desc As String = swglobals.sNullToEmpty(drStart(3))
                Dim s_Print_Heading As String = swglobals.sNullToEmpty(drStart(4))
                ' iSeq restarts at 1 whenever sect_id changes, so within one section sub_sect_id
                ' and seq_no keep counting across all of its source rows. i_Sect_Id_Current starts
                ' at 0.
                If i_Sect_Id <> i_Sect_Id_Current Then
                    iSeq = 1
                    i_Sect_Id_Current = i_Sect_Id
                End If
                Dim s_label_desc As String
                ' The label text is always read from custom_txt_id 1, whatever txtCustomTextId
                ' holds; only the new rows use txtCustomTextId.
                sSql = "select label_desc from report_custom_label where label_id = " + i_Label_Id.ToString() + " and custom_txt_id = 1"
                Dim dr_Label As SqlClient.SqlDataReader
                dr_Label = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, sSql)
                While dr_Label.Read()
                    s_label_desc = swglobals.sNullToEmpty(dr_Label(0))
                End While
                dr_Label.Close()
                'Split the label
                iStartPos = InStr(s_label_desc, "<S>")
                ' A label with no tag, or no label row, is left as it is.
                If iStartPos = 0 Then Continue While

                If iStartPos <> 1 Then
                    'Insert first one
                    sLabelStart = s_label_desc.Substring(0, (iStartPos - 1))
                    s_label_desc = s_label_desc.Remove(0, iStartPos - 1)
                    iStartPos = 1
                    ' Leading text takes the next txtStartId-based id. i_Label_Id also moves on by
                    ' one, so the tagged pieces start one past the source row's own id.
                    sSql = "insert into report_custom_label (label_id, lang_id, custom_txt_id, label_code, label_desc, active, row_version) values (" _
                           & iStartId.ToString & ",1, " & CInt(txtCustomTextId.Text) & ",'X', '" & swglobals.FixQuotesForSql(sLabelStart.Trim()) & "', 'Y', 1 )"
                    dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSql)
                    If (txtRptId.Text <> Nothing) And (txtRptId.Text <> "") Then
                        sSql = "insert into report_sub_section (rpt_id, sect_id, sub_sect_id, sub_sect_desc, print_heading, seq_no, label_id) values (" _
                               & CInt(txtRptId.Text) & "," & i_Sect_Id.ToString & "," & iSeq.ToString & ",'" & swglobals.FixQuotesForSql(s_Sub_Sect_Desc) & "-" & iSeq.ToString & "','N'," & iSeq.ToString & "," & iStartId.ToString & ")"
                        dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSql)
                    End If
                    iStartId = iStartId + 1
                    i_Label_Id = i_Label_Id + 1
                    iSeq = iSeq + 1

                End If

                While iStartPos <> 0
                    iEndPos = InStr(s_label_desc, "</S>")
                    If iEndPos = 0 Then
                        MessageBox.Show("There is a missing </S>")
                        ' Exit Sub still runs the Finally block, so drStart is closed. Rows
                        ' already written in this run remain.
                        Exit Sub
                    End If
                    sLabelStart = s_label_desc.Substring(iStartPos - 1, ((iEndPos - iStartPos) + 4))
                    s_label_desc = s_label_desc.Remove(iStartPos - 1, (iEndPos - iStartPos) + 4)


                    'insert sLabelStart
                    sSql = "insert into report_custom_label (label_id, lang_id, custom_txt_id, label_code, label_desc, active, row_version) values (" _
                           & i_Label_Id.ToString & ",1, " & CInt(txtCustomTextId.Text) & ",'X', '" & swglobals.FixQuotesForSql(sLabelStart.Trim()) & "', 'Y', 1 )"
                    dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSql)

                    If (txtRptId.Text <> Nothing) And (txtRptId.Text <> "") Then
                        sSql = "insert into report_sub_section (rpt_id, sect_id, sub_sect_id, sub_sect_desc, print_heading, seq_no, label_id) values (" _
                               & CInt(txtRptId.Text) & "," & i_Sect_Id.ToString & "," & iSeq.ToString & ",'" & swglobals.FixQuotesForSql(s_Sub_Sect_Desc) & "-" & iSeq.ToString & "','N'," & iSeq.ToString & "," & i_Label_Id.ToString & ")"
                        dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSql)
                    End If
                    i_Label_Id = i_Label_Id + 1
                    iSeq = iSeq + 1
                    ' As in pbSplit, untagged text between pieces is not written, and the loop
                    ' ends when no <S> is left.
                    iStartPos = InStr(s_label_desc, "<S>")
                End While
                ' The source row itself is removed: its own label_id, read again from the reader, and its
                ' description, which no piece has.
                sSql = "delete from report_sub_section where rpt_id = " & CInt(txtRptId.Text) & " and sect_id = " + i_Sect_Id.ToString() + " and sub_sect_id = " + i_sub_sect_id.ToString() + " and label_id = " + swglobals.intNullToEmpty(drStart(2)).ToString() + " and sub_sect_desc = '" + swglobals.FixQuotesForSql(s_Sub_Sect_Desc) + "'"
                dbHelper.ExecuteNonQuery(swglobals.gDBConnection1, CommandType.Text, sSql)
            End While
        Finally
            drStart.Close()
        End Try
    End Sub
End Class
