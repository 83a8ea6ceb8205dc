Imports System.Data.SqlClient
Imports System.IO
Imports System.Security.Cryptography
Imports Melralin.Solutions.swdbhelper

Namespace Global.Melralin.Solutions.globals

    Partial Public Module swglobals

        ' The program's own passphrase for the files it encrypts (EncryptionAESFile).
        Private Const FilePassphrase As String = "chirowrite output files"
        Private ReadOnly FileSalt As Byte() = System.Text.Encoding.ASCII.GetBytes("chirowrite.salt")

#Region " Values read from the database "

        ' The ...NullToEmpty functions also take what SQLite gives for expressions (Int64, date text).
        Public Function sNullToEmpty(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return value.ToString
        End Function

        Public Function intNullToEmpty(ByVal value As Object) As Integer
            If value Is Nothing OrElse IsDBNull(value) OrElse value.ToString = "" Then Return 0
            Return CInt(value)
        End Function

        Public Function dtNullToEmpty(ByVal value As Object) As Date
            If value Is Nothing OrElse IsDBNull(value) OrElse value.ToString = "" Then Return Date.MinValue
            Return CDate(value)
        End Function

        Public Function decNullToZero(ByVal value As Object) As Decimal
            If value Is Nothing OrElse IsDBNull(value) OrElse value.ToString = "" Then Return 0
            Return CDec(value)
        End Function

        Public Function FixQuotesForSql(ByVal value As String) As String
            If value Is Nothing Then Return ""
            Return value.Replace("'", "''")
        End Function

        ''' <summary>
        ''' The next key of a table: max(column) + 1, or 1 when the table is empty. The names come
        ''' from the program's code, never from what the user types.
        ''' </summary>
        Public Function GetKey(ByVal tableName As String, ByVal columnName As String) As Integer
            Dim dr As SqlDataReader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, "select max(" & columnName & ") from " & tableName)
            Dim key As Integer
            If dr.Read Then key = intNullToEmpty(dr(0))
            dr.Close()
            Return key + 1
        End Function

        Public Sub AuditInsert(ByVal screenId As Integer, ByVal patientId As Integer, ByVal caseId As Integer, ByVal visitId As Integer, ByVal description As String, ByVal oldValue As String, ByVal tableName As String, ByVal action As String, ByVal actionCode As String)
            Dim sql As String = "insert into audit (audit_id, screen_id, patient_id, case_id, visit_id, description, old_value, table_name, action, action_code, employee_id, create_dt) " & _
                "values (@audit_id, @screen_id, @patient_id, @case_id, @visit_id, @description, @old_value, @table_name, @action, @action_code, @employee_id, getdate())"
            dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sql, New SqlParameter("@audit_id", GetKey("audit", "audit_id")), _
                New SqlParameter("@screen_id", screenId), New SqlParameter("@patient_id", patientId), New SqlParameter("@case_id", caseId), _
                New SqlParameter("@visit_id", visitId), New SqlParameter("@description", description), New SqlParameter("@old_value", oldValue), _
                New SqlParameter("@table_name", tableName), New SqlParameter("@action", action), New SqlParameter("@action_code", actionCode), _
                New SqlParameter("@employee_id", gnEmployeeId))
        End Sub

        Private Sub FillTable(ByVal ds As DataSet, ByVal tableName As String, ByVal sql As String)
            Dim da As New SqlDataAdapter(sql, gDBConnection1)
            da.Fill(ds, tableName)
        End Sub

        Public Sub LoadComboBoxValues()
            FillTable(dsComboBoxes, "combo_boxes", "select combo_box_id, sql_text from combo_boxes")
        End Sub

        Public Sub LoadComboBoxStaticValues()
            FillTable(dsComboBoxes, "static_combo_values", "select combo_box_id, display, value, sequence_no from static_combo_values")
        End Sub

        ''' <summary>
        ''' A combo box's items: column 0 is shown, column 1 is the value. A positive id runs the
        ''' combo's stored sql_text; a negative id gives its static_combo_values rows by sequence_no.
        ''' An unknown id gives no rows.
        ''' </summary>
        Public Function GetComboBoxData(ByVal comboBoxId As Integer) As DataTable
            Dim result As New DataTable("combo")
            result.Columns.Add("display")
            result.Columns.Add("value")
            If comboBoxId > 0 Then
                If dsComboBoxes.Tables.Contains("combo_boxes") Then
                    For Each row As DataRow In dsComboBoxes.Tables("combo_boxes").Select("combo_box_id = " & comboBoxId)
                        Dim ds As New DataSet
                        FillTable(ds, "combo", sNullToEmpty(row("sql_text")))
                        Return ds.Tables("combo")
                    Next
                End If
            ElseIf dsComboBoxes.Tables.Contains("static_combo_values") Then
                For Each row As DataRow In dsComboBoxes.Tables("static_combo_values").Select("combo_box_id = " & comboBoxId, "sequence_no")
                    result.Rows.Add(row("display"), row("value"))
                Next
            End If
            Return result
        End Function

        Public Sub LoadDailyLiving()
            Try
                FillTable(dsDailyLiving, "daily_living_text", "select * from daily_living_text")
            Catch ex As Exception
                ' A database without daily_living_text has no daily living texts.
            End Try
        End Sub

        ''' <summary>
        ''' The statement that copies a visit's rows of a table to a new visit, built from the
        ''' table's own columns: run with @visit_id (the visit copied) and @new_visit_id.
        ''' </summary>
        Public Function BuildVisitCopySql(ByVal tableName As String) As String
            Dim ds As New DataSet
            Try
                FillTable(ds, tableName, "select * from " & tableName & " where 1 = 0")
            Catch ex As Exception
                ' A table this database lacks has nothing to copy.
                Return ""
            End Try
            Dim columns As New List(Of String)
            Dim values As New List(Of String)
            For Each col As DataColumn In ds.Tables(tableName).Columns
                columns.Add(col.ColumnName)
                values.Add(If(col.ColumnName.ToLower = "visit_id", "@new_visit_id", col.ColumnName))
            Next
            Return "insert into " & tableName & " (" & String.Join(", ", columns) & ") select " & String.Join(", ", values) & _
                " from " & tableName & " where visit_id = @visit_id"
        End Function

        ' One line per check-in for outside systems: patient id, case id, date and time.
        Public Sub ExportCheckinToExternalSystems(ByVal patientId As Integer, ByVal caseId As Integer)
            File.AppendAllText(gApplicationDirectory & "checkin_export.txt", patientId & "," & caseId & "," & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & Environment.NewLine)
        End Sub

#End Region

#Region " Kiosk translations "

        ''' <summary>
        ''' The control's text in the language; the English text when that language has none, and
        ''' "" for a control without translations.
        ''' </summary>
        Public Function GetControlLanguageTranslation(ByVal languageId As Integer, ByVal controlId As Integer) As String
            For Each item As TranslationControlItemStruct In gLanguageTranslationsArray
                If item.ControlId = controlId AndAlso item.TranslationArray IsNot Nothing Then
                    For Each translation As TranslationItemStruct In item.TranslationArray
                        If translation.LanguageId = languageId AndAlso translation.TranslationString <> "" Then Return translation.TranslationString
                    Next
                    For Each translation As TranslationItemStruct In item.TranslationArray
                        If translation.EnglishString <> "" Then Return translation.EnglishString
                    Next
                End If
            Next
            Return ""
        End Function

        ' The kiosk texts of the language, or of the first language loaded when it has none.
        Public Function GetInstructionTranslationItem(ByVal languageId As Integer) As InstructionsTranslationItem
            For Each item As TranslationItemStruct In gInstructionsTranslationsArray
                If item.LanguageId = languageId Then Return item.KioskInstructions
            Next
            If gInstructionsTranslationsArray.Count > 0 Then Return CType(gInstructionsTranslationsArray(0), TranslationItemStruct).KioskInstructions
            Return New InstructionsTranslationItem
        End Function

        ' Sets the Text of each control on the form that has a ZControlId with a translation.
        Public Sub UpdateControlTranslations(ByVal frm As Form, ByVal languageId As Integer)
            TranslateControls(frm.Controls, languageId)
        End Sub

        Private Sub TranslateControls(ByVal controls As Control.ControlCollection, ByVal languageId As Integer)
            For Each ctl As Control In controls
                Dim prop As Reflection.PropertyInfo = ctl.GetType().GetProperty("ZControlId")
                If prop IsNot Nothing Then
                    Dim controlId As Integer = CInt(prop.GetValue(ctl, Nothing))
                    If controlId <> 0 Then
                        Dim text As String = GetControlLanguageTranslation(languageId, controlId)
                        If text <> "" Then ctl.Text = text
                    End If
                End If
                TranslateControls(ctl.Controls, languageId)
            Next
        End Sub

#End Region

#Region " Windows "

        ''' <summary>
        ''' Makes the form a child of the main window (when it is an MDI container) and centres it
        ''' in the client area when it loads, by the size it takes then; without the main window the
        ''' form is centred on the screen.
        ''' </summary>
        Public Sub CenterMdiWindow(ByVal frm As Form)
            If frm.MdiParent Is Nothing AndAlso gMdiWindowHandle IsNot Nothing AndAlso gMdiWindowHandle.IsMdiContainer Then
                frm.MdiParent = gMdiWindowHandle
            End If
            If frm.MdiParent Is Nothing OrElse gMdiClientWindowHandle Is Nothing Then
                frm.StartPosition = FormStartPosition.CenterScreen
            Else
                frm.StartPosition = FormStartPosition.Manual
                AddHandler frm.Load, Sub() frm.Location = New Point(Math.Max(0, (gMdiClientWindowHandle.ClientSize.Width - frm.Width) \ 2), _
                                                                    Math.Max(0, (gMdiClientWindowHandle.ClientSize.Height - frm.Height) \ 2))
            End If
        End Sub

        Public Sub HourGlass(ByVal bOn As Boolean)
            Cursor.Current = If(bOn, Cursors.WaitCursor, Cursors.Default)
        End Sub

        Public Sub DrawGradientFromPaint(ByVal e As PaintEventArgs, ByVal ctl As Control, ByVal mode As Drawing2D.LinearGradientMode)
            Dim area As Rectangle = ctl.ClientRectangle
            If area.Width = 0 OrElse area.Height = 0 Then Exit Sub
            Using brush As New Drawing2D.LinearGradientBrush(area, gGradientStartColor, gGradientEndColor, mode)
                e.Graphics.FillRectangle(brush, area)
            End Using
        End Sub

        Public Sub GlobalErrorHandler(ByVal ex As Exception)
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        ' Puts the image in column 1 of every row below the header row.
        Public Sub GetImagesForInfoIcon(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal image As Image)
            For i As Integer = 1 To grid.Rows.Count - 1
                grid.SetCellImage(i, 1, image)
            Next
        End Sub

#End Region

#Region " Files "

        ''' <summary>
        ''' Mode 1 (the only one this version uses) encrypts inputFile into outputFile
        ''' (inputFile &amp; ".aes" when empty) and deletes inputFile.
        ''' </summary>
        Public Sub EncryptionAESFile(ByVal inputFile As String, ByRef outputFile As String, ByVal mode As Integer)
            If outputFile = "" Then outputFile = inputFile & ".aes"
            Using cipher As Aes = Aes.Create(), keyBytes As New Rfc2898DeriveBytes(FilePassphrase, FileSalt, 1000)
                cipher.Key = keyBytes.GetBytes(32)
                Using input As New FileStream(inputFile, FileMode.Open, FileAccess.Read), output As New FileStream(outputFile, FileMode.Create)
                    ' The file starts with the IV.
                    cipher.GenerateIV()
                    output.Write(cipher.IV, 0, cipher.IV.Length)
                    Using crypto As New CryptoStream(output, cipher.CreateEncryptor(), CryptoStreamMode.Write)
                        input.CopyTo(crypto)
                    End Using
                End Using
            End Using
            File.Delete(inputFile)
        End Sub

#End Region

#Region " Licence "

        ' The licence server decides; its stand-in refuses every key.
        Public Function ValidateLicense(ByVal firstName As String, ByVal lastName As String, ByVal address1 As String, ByVal licenseKey As String, ByVal server As String) As Boolean
            Return New Global.LicenceServer.LicenceServerClient().ValidateKey(firstName, lastName, address1, licenseKey, server)
        End Function

        ' Stores the key; it counts only once the licence server accepts it.
        Public Function UpdateLicense(ByVal licenseKey As String) As Boolean
            Return dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, "update licence set licence_key = @licence_key", New SqlParameter("@licence_key", licenseKey)) > 0
        End Function

        ' The stored licence details; the server is the database server the licence is for.
        Public Sub ObtainLicenseParts(ByRef firstName As String, ByRef lastName As String, ByRef address1 As String, ByRef licenseKey As String, ByRef server As String)
            Dim dr As SqlDataReader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, "select first_name, last_name, address_1, licence_key from licence")
            If dr.Read Then
                firstName = sNullToEmpty(dr("first_name"))
                lastName = sNullToEmpty(dr("last_name"))
                address1 = sNullToEmpty(dr("address_1"))
                licenseKey = sNullToEmpty(dr("licence_key"))
            End If
            dr.Close()
            server = gsDBServer
        End Sub

#End Region

    End Module

End Namespace
