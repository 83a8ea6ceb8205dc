' A settings form that edits the appSettings entries of the executable's config file, copies them
' into the shared swglobals and dbHelper state, and offers database maintenance actions. The
' constructor stores an origin value; origin 2 runs a reduced mode that hides the viewer button,
' skips loading the auto-listen list, saves only the install, update-location and server keys, and
' ends the process when the form closes. LoadComplete fills the controls from the globals, and
' pbUpdateConfig_Click writes them back: first to the XML file, then to the globals. Other buttons
' generate ICD-10 diagnostic codes from active ICD-9 codes through mapping tables, and replace the
' codes database with a downloaded copy by detaching it and attaching it again.
Imports System.Data.sqlClient
Imports System.Xml
Imports System.IO
Imports SocketTools
Imports C1.C1Zip
Imports Melralin.Solutions
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper

Public Class ConfigEditor
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    ''' <summary>
    ''' Origin passed to the constructor; the value 2 selects the reduced mode, and the save and
    ''' closing handlers check it again.
    ''' </summary>
    Private _Origin As Integer

    Public Sub New(ByVal Origin As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        If Globals.swglobals.gLocalInstall Then cbLocalInstall.Checked = True
        ' In origin 2 the database viewer is hidden, so its confirmation and security override
        ' cannot be reached from this mode.
        If Origin = 2 Then pbViewer.Visible = False

        _Origin = Origin

        ' Loading the auto-listen list is skipped in origin 2, and any failure while loading it is
        ' swallowed so the form still opens with an empty list.
        If Origin <> 2 Then
            Try
                cmbAutoListen.LoadComboBox()
            Catch ex As Exception

            End Try
        End If

        ' Only a non-default update location is copied into the textbox; with the default, the
        ' textbox keeps its designer value, and saving writes whatever the textbox holds.
        If swglobals.gUpdateLocation <> "http://www.vendor.example/products/chirowrite/OCA/UpdateVersion.xml" Then
            txtUpdateLocation.Text = swglobals.gUpdateLocation
        End If
        txtServer.Text = swglobals.gsDBServer

        If swglobals.gICD10Enabled = False Then
            pbCreateICD10Codes.Enabled = False
        End If

        ' The codes download stays available if either ICD-10 or certification is enabled; it is
        ' disabled only when both flags are False.
        If swglobals.gICD10Enabled = False And swglobals.gCertified = False Then
            pbGetCodesDatabase.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Copies the current global settings into the controls. An empty auto-listen value clears the
    ''' combo selection with -1 instead of setting its text.
    ''' </summary>
    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean

        If swglobals.gAutoListen <> "" Then
            cmbAutoListen.Text = swglobals.gAutoListen
        Else
            cmbAutoListen.SelectedIndex = -1
        End If

        cbExternalExport.Checked = swglobals.gExportFilesToExternalSystem

        cbKeepAlive.Checked = swdbhelper.dbHelper.bAlwaysReconnect

        cbUseNumberBox.Checked = swglobals.gEnterNumbersUsingSubstituter

        cbHideTreatmentImageAP.Checked = swglobals.gHideTreatmentImageAP
        cbHideTreatmentImageLat.Checked = swglobals.gHideTreatmentImageLat
    End Function

    ''' <summary>
    ''' Saves the form's settings to the config file, then to the globals, so the running session
    ''' and the next start agree.
    ''' </summary>
    Private Sub pbUpdateConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbUpdateConfig.Click

        Dim xmlDoc As XmlDocument = New XmlDocument()
        ' With no resolver, loading the document does not fetch external resources such as DTDs
        ' referenced by the file.
        xmlDoc.XmlResolver = Nothing
        ' The relative path is resolved against the current working directory, and the same path
        ' is used for both Save calls.
        xmlDoc.Load("chirowrite.exe.config")

        ' The localinstall, updatelocation and dbserver entries are expected to exist already; the
        ' Nothing checks only cover an entry that lacks a value attribute.
        Dim xatLocalInstall As XmlAttribute = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'localinstall']").Attributes("value")

        If Not (xatLocalInstall Is Nothing) Then
            If cbLocalInstall.Checked = True Then
                xatLocalInstall.Value = "Y"
            Else
                xatLocalInstall.Value = "N"
            End If
        End If
        Dim xatUpdateLocation As XmlAttribute = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'updatelocation']").Attributes("value")

        If Not (xatUpdateLocation Is Nothing) Then
            xatUpdateLocation.Value = Me.txtUpdateLocation.Text
        End If
        Dim xatServer As XmlAttribute = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'dbserver']").Attributes("value")

        If Not (xatServer Is Nothing) Then
            xatServer.Value = Me.txtServer.Text
        End If


        ' Origin 2 saves just the three settings above and returns before the globals are touched,
        ' so the running session keeps its old values.
        If _Origin = 2 Then
            xmlDoc.Save("chirowrite.exe.config")
            MessageBox.Show("Configuration updated.")
            Exit Sub
        End If


        ' Add-or-update pattern, repeated for each later key: if no add element has this key, a
        ' new one is appended under appSettings; otherwise its value attribute is overwritten.
        Dim xatAutoListen As XmlAttribute
        If xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'AutoListen']") Is Nothing Then
            Dim xnRoot As XmlNode = xmlDoc.SelectSingleNode("//configuration/appSettings")
            Dim xelNew As XmlElement
            xelNew = xmlDoc.CreateElement("add")
            xelNew.SetAttribute("key", "AutoListen")
            xelNew.SetAttribute("value", cmbAutoListen.Text)
            xnRoot.AppendChild(xelNew)
        Else
            xatAutoListen = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'AutoListen']").Attributes("value")

            If Not (xatAutoListen Is Nothing) Then
                xatAutoListen.Value = Me.cmbAutoListen.Text
            End If
        End If

        ' These optional flags are stored as "Y" or an empty string, unlike localinstall, which is
        ' written as "Y" or "N".
        Dim sExportFilesToExternalSystem As String
        If Me.cbExternalExport.Checked = True Then
            sExportFilesToExternalSystem = "Y"
        Else
            sExportFilesToExternalSystem = ""
        End If

        Dim xatExportFilesToExternalSystem As XmlAttribute
        If xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'ExportFilesToExternalSystem']") Is Nothing Then
            Dim xnRoot As XmlNode = xmlDoc.SelectSingleNode("//configuration/appSettings")
            Dim xelNew As XmlElement
            xelNew = xmlDoc.CreateElement("add")
            xelNew.SetAttribute("key", "ExportFilesToExternalSystem")
            xelNew.SetAttribute("value", sExportFilesToExternalSystem)
            xnRoot.AppendChild(xelNew)
        Else
            xatExportFilesToExternalSystem = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'ExportFilesToExternalSystem']").Attributes("value")

            If Not (xatExportFilesToExternalSystem Is Nothing) Then
                xatExportFilesToExternalSystem.Value = sExportFilesToExternalSystem
            End If
        End If


        ' The keep-alive flag is saved here and also becomes dbHelper.bAlwaysReconnect below,
        ' which LoadComplete reads back into the checkbox.
        Dim sKeepAlive As String
        If Me.cbKeepAlive.Checked = True Then
            sKeepAlive = "Y"
        Else
            sKeepAlive = ""
        End If

        Dim xatKeepAlive As XmlAttribute
        If xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'KeepAlive']") Is Nothing Then
            Dim xnRoot As XmlNode = xmlDoc.SelectSingleNode("//configuration/appSettings")
            Dim xelNew As XmlElement
            xelNew = xmlDoc.CreateElement("add")
            xelNew.SetAttribute("key", "KeepAlive")
            xelNew.SetAttribute("value", sKeepAlive)
            xnRoot.AppendChild(xelNew)
        Else
            xatKeepAlive = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'KeepAlive']").Attributes("value")

            If Not (xatKeepAlive Is Nothing) Then
                xatKeepAlive.Value = sKeepAlive
            End If
        End If

        Dim sUseNumberBox As String
        If Me.cbUseNumberBox.Checked = True Then
            sUseNumberBox = "Y"
        Else
            sUseNumberBox = ""
        End If

        Dim xatUseNumberBox As XmlAttribute
        If xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'UseNumberBox']") Is Nothing Then
            Dim xnRoot As XmlNode = xmlDoc.SelectSingleNode("//configuration/appSettings")
            Dim xelNew As XmlElement
            xelNew = xmlDoc.CreateElement("add")
            xelNew.SetAttribute("key", "UseNumberBox")
            xelNew.SetAttribute("value", sUseNumberBox)
            xnRoot.AppendChild(xelNew)
        Else
            xatUseNumberBox = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'UseNumberBox']").Attributes("value")

            If Not (xatUseNumberBox Is Nothing) Then
                xatUseNumberBox.Value = sUseNumberBox
            End If
        End If

        Dim sHideTreatmentImageAP As String
        If Me.cbHideTreatmentImageAP.Checked = True Then
            sHideTreatmentImageAP = "Y"
        Else
            sHideTreatmentImageAP = ""
        End If

        Dim xatHideTreatmentImageAP As XmlAttribute
        If xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'HideTreatmentImageAP']") Is Nothing Then
            Dim xnRoot As XmlNode = xmlDoc.SelectSingleNode("//configuration/appSettings")
            Dim xelNew As XmlElement
            xelNew = xmlDoc.CreateElement("add")
            xelNew.SetAttribute("key", "HideTreatmentImageAP")
            xelNew.SetAttribute("value", sHideTreatmentImageAP)
            xnRoot.AppendChild(xelNew)
        Else
            xatHideTreatmentImageAP = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'HideTreatmentImageAP']").Attributes("value")

            If Not (xatHideTreatmentImageAP Is Nothing) Then
                xatHideTreatmentImageAP.Value = sHideTreatmentImageAP
            End If
        End If

        Dim sHideTreatmentImageLat As String
        If Me.cbHideTreatmentImageLat.Checked = True Then
            sHideTreatmentImageLat = "Y"
        Else
            sHideTreatmentImageLat = ""
        End If

        Dim xatHideTreatmentImageLat As XmlAttribute
        If xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'HideTreatmentImageLat']") Is Nothing Then
            Dim xnRoot As XmlNode = xmlDoc.SelectSingleNode("//configuration/appSettings")
            Dim xelNew As XmlElement
            xelNew = xmlDoc.CreateElement("add")
            xelNew.SetAttribute("key", "HideTreatmentImageLat")
            xelNew.SetAttribute("value", sHideTreatmentImageLat)
            xnRoot.AppendChild(xelNew)
        Else
            xatHideTreatmentImageLat = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'HideTreatmentImageLat']").Attributes("value")

            If Not (xatHideTreatmentImageLat Is Nothing) Then
                xatHideTreatmentImageLat.Value = sHideTreatmentImageLat
            End If
        End If

        ' The file is saved before any global changes, so if the save throws, the session settings
        ' stay as they were.
        xmlDoc.Save("chirowrite.exe.config")

        If cbLocalInstall.Checked = True Then
            Globals.swglobals.gLocalInstall = True
        Else
            Globals.swglobals.gLocalInstall = False
        End If
        Globals.swglobals.gUpdateLocation = Me.txtUpdateLocation.Text
        Globals.swglobals.gsDBServer = Me.txtServer.Text

        Swglobals.gAutoListen = Me.cmbAutoListen.Text
        swglobals.gExportFilesToExternalSystem = Me.cbExternalExport.Checked

        ' The reconnect behaviour of dbHelper changes at once for the rest of the session, not
        ' just after a restart.
        swdbhelper.dbHelper.bAlwaysReconnect = Me.cbKeepAlive.Checked

        Swglobals.gEnterNumbersUsingSubstituter = Me.cbUseNumberBox.Checked

        Globals.swglobals.gHideTreatmentImageAP = Me.cbHideTreatmentImageAP.Checked
        Globals.swglobals.gHideTreatmentImageLat = Me.cbHideTreatmentImageLat.Checked
        MessageBox.Show("Configuration updated.")


    End Sub

    ''' <summary>
    ''' Opens the database viewer only after the user confirms the support prompt and the
    ''' SecurityOverride dialog returns a result other than Cancel.
    ''' </summary>
    Private Sub pbViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbViewer.Click

        Dim sMsg As String
        sMsg = "This feature is only to be used by request of your Technical Support to help in resolving system problems.  Have you been advised to use this feature by Technical Support?"
        If MessageBox.Show(sMsg, "System Question", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Dim frm As New globals.SecurityOverride
            frm.StartPosition = FormStartPosition.CenterScreen
            Dim ret As DialogResult = frm.ShowDialog
            If ret = DialogResult.Cancel Then
                Exit Sub
            End If

            ' The viewer is shown non-modally and centred through the shared helper, so this
            ' handler returns while the viewer stays open.
            Dim frmViewer As New DbViewer.DbViewer
            Globals.swglobals.CenterMdiWindow(frmViewer)
            frmViewer.Show()
        End If

    End Sub

    ''' <summary>
    ''' In origin 2 closing this form ends the whole process with exit code 0, because in that mode
    ''' the form is the only thing running.
    ''' </summary>
    Private Sub ConfigEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If _Origin = 2 Then System.Environment.Exit(0)
    End Sub


    ''' <summary>
    ''' The external export option is shown only when the auto-listen text is exactly "PMP"; its
    ''' checked state is still saved while hidden.
    ''' </summary>
    Private Sub cmbAutoListen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAutoListen.SelectedIndexChanged
        If cmbAutoListen.Text = "PMP" Then
            cbExternalExport.Visible = True
        Else
            cbExternalExport.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Inserts an ICD-10 diagnostic code for each distinct ICD-10 code mapped from an active code
    ''' that is not yet marked ICD-10, skipping codes already present.
    ''' </summary>
    Private Sub pbCreateICD10Codes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbCreateICD10Codes.Click

        If MessageBox.Show("Are you sure you wish to create ICD 10 codes in your system based on your Active ICD 9 codes?", "Validation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        Dim iDiagID As Integer
        Dim sSql As String
        Dim dr As SqlDataReader

        ' New IDs follow the current highest diagnostic_id, with a floor of 10000. For example, a
        ' max of 8500 gives IDs 10000, 10001 and so on, and a max of 12000 gives 12001 first.
        sSql = "Select max(diagnostic_id) from diagnostic_codes"
        dr = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, sSql)
        ' If no row is read, iDiagID stays 0 and the floor below raises it to 10000.
        If dr.Read() Then
            iDiagID = swglobals.intNullToEmpty(dr(0)) + 1
        End If

        dr.Close()
        If iDiagID < 10000 Then iDiagID = 10000

        ' The mapping and ICD-10 description tables are read from the separate codes database
        ' through a database-qualified name, so that database must be attached.
        sSql = "Select distinct b.ICD10_codex, c.description "
        sSql &= "from diagnostic_codes a, codes..icd9_to_icd10 b, codes..ICD10_codes c "
        sSql &= "where a.status = 'Active' "
        sSql &= "and (a.is_icd10 is null or a.is_icd10 = '') "
        sSql &= "and a.code = b.icd9_codex and b.icd10_code = c.icd10_code "

        ' The reader keeps gDBConnection1 busy while it is open, so the inserts in the loop run on
        ' gDBConnection2.
        dr = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, sSql)

        Dim sSql2 As String

        Try
            Do While dr.Read
                ' The if-not-exists guard makes a rerun harmless, but iDiagID still advances for
                ' skipped codes, leaving gaps: starting at 10000, if the first code already exists
                ' and the second is new, the second code gets 10001.
                sSql2 = "if not exists (select * from diagnostic_codes where code = '" & swglobals.sNullToEmpty(dr("ICD10_codex")).Trim.Replace("'", "''") & "') "
                sSql2 &= "begin "
                sSql2 &= "insert into diagnostic_codes (diagnostic_id, code, description, row_version, create_dt, status, is_icd10) values ("
                sSql2 &= iDiagID.ToString & ",'" & swglobals.sNullToEmpty(dr("ICD10_codex")).Trim.Replace("'", "''") & "','" & swglobals.FixQuotesForSql(swglobals.sNullToEmpty(dr("description")).Trim) & "', 1, getdate(), 'Active','Y') "
                sSql2 &= "end "

                dbHelper.ExecuteNonQuery(swglobals.gDBConnection2, CommandType.Text, sSql2)
                iDiagID += 1
            Loop
        Finally
            ' The reader is closed even if an insert throws; the exception then leaves the handler
            ' and the completion message is not shown.
            dr.Close()
        End Try

        MessageBox.Show("Finished creating ICD 10 codes")

    End Sub

    ''' <summary>
    ''' Replaces the local codes database: detaches the current one if its file exists, downloads a
    ''' zip over secure FTP, extracts the data and log files, and attaches them again under the name
    ''' codes.
    ''' </summary>
    Private Sub pbGetCodesDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbGetCodesDatabase.Click

        Dim bFileExists As Boolean

        Dim conn As SqlConnection = New SqlConnection
        Dim ftp As New FtpClient	' Instantiate the FTP control
        Dim objZip As New C1ZipFile
        ' The status window is created before the confirmations, but it is only shown and closed
        ' inside the Try, after both answers are Yes.
        Dim msg As New StatusMessage("Getting Codes database...may take several minutes.")

        If MessageBox.Show("Are you sure you wish to download the codes database?", "Download Validation", MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If
        ' Detaching and attaching use paths under the local application directory, so they only
        ' match the server's files when run on the server machine.
        If MessageBox.Show("Are you sure you are on the ChiroWrite Server machine?", "Download Validation", MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If

        Try
            swglobals.HourGlass(True)
            msg.StartPosition = FormStartPosition.CenterScreen
            msg.Show()
            msg.Refresh()
            If IO.File.Exists(swglobals.gApplicationDirectory & "database\codes.mdf") Then bFileExists = True
            ' Maintenance uses its own connection, built from the main connection string with a
            ' password appended, and the Finally block closes it.
            conn.ConnectionString = swglobals.gDBConnection1.ConnectionString + ";Password=YOUR_DB_PASSWORD"
            conn.Open()
            If bFileExists Then
                Try
                    swglobals.gMdiStatusBar.Text = "Detach old codes database"
                    ' Switching to master first means codes is not the connection's current
                    ' database when it is detached.
                    dbHelper.ExecuteNonQuery(conn, CommandType.Text, "use master")
                    ' Detaching releases the codes files so the extracted copies can overwrite
                    ' them; a detach failure is only reported, and the download goes on.
                    dbHelper.ExecuteNonQuery(conn, CommandType.Text, "sp_detach_db codes")
                Catch exp As Exception
                    'just catch this one
                    MessageBox.Show(exp.ToString)
                    MessageBox.Show("Conn String: " & swglobals.gDBConnection1.ConnectionString)
                    MessageBox.Show("TMP Conn String: " & conn.ConnectionString)
                End Try
            End If

            ' The transfer is binary so the zip arrives byte for byte; the keep-alive option and
            ' timeout apply to the FTP session.
            ftp.Initialize("YOUR_SOCKETTOOLS_LICENSE_KEY")	' Register the library
            ftp.HostName = "ftp.vendor.example"
            ftp.UserName = "YOUR_FTP_USER"
            ftp.Password = "YOUR_FTP_PASSWORD"
            ftp.Secure = True
            ftp.Options = FtpClient.FtpOptions.FTP_OPTION_KEEPALIVE
            ftp.FileType = FtpClient.FtpFileType.FTP_TRANSFER_TYPE_BINARY
            ftp.Timeout = 15

            swglobals.gMdiStatusBar.Text = "Connect to FTP"
            ' A failed connect only shows the error; the GetFile call after it then fails, and
            ' that branch leaves the handler.
            If Not ftp.Connect() Then
                MsgBox(ftp.LastErrorString, MsgBoxStyle.Exclamation)
            End If

            swglobals.gMdiStatusBar.Text = "download codes database"
            ' The first argument is the local destination and the second the remote file name; on
            ' failure the handler returns, and the Finally block still closes the connection and
            ' status window.
            If ftp.GetFile(swglobals.gApplicationDirectory & "database\codes.zip", "Codes.zip") Then
            Else
                MsgBox(ftp.LastErrorString, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ftp.Disconnect()


            swglobals.gMdiStatusBar.Text = "unzip codes database"
            ' Both files are extracted over any existing copies before the zip is deleted, so an
            ' extraction error leaves the zip on disk.
            objZip.Open(swglobals.gApplicationDirectory & "database\codes.zip")
            objZip.Entries.Extract("codes.mdf", swglobals.gApplicationDirectory & "database\codes.mdf")
            objZip.Entries.Extract("codes_log.ldf", swglobals.gApplicationDirectory & "database\codes_log.ldf")
            File.Delete(swglobals.gApplicationDirectory & "database\codes.zip")

            Try
                Dim sFilename1 As String
                Dim sFilename2 As String
                swglobals.gMdiStatusBar.Text = "Attach new codes database"
                sFilename1 = swglobals.gApplicationDirectory & "database\codes.mdf"
                sFilename2 = swglobals.gApplicationDirectory & "database\codes_log.ldf"
                dbHelper.ExecuteNonQuery(conn, CommandType.Text, "use master")
                ' Single quotes in the file paths are doubled so they stay valid inside the quoted
                ' arguments of sp_attach_db.
                dbHelper.ExecuteNonQuery(conn, CommandType.Text, "sp_attach_db 'codes','" & sFilename1.Replace("'", "''") & "','" & sFilename2.Replace("'", "''") & "'")

                swglobals.gMdiStatusBar.Text = "Codes database attached"

            Catch exp As Exception
                MessageBox.Show(exp.ToString)
                MessageBox.Show("TMP Conn String: " & conn.ConnectionString)
                ' Exiting from the inner Catch still runs the outer Finally, which restores the
                ' cursor and closes the status window.
                Exit Sub
            End Try
        Catch exp As Exception
            MessageBox.Show(exp.ToString)
        Finally
            ' Close and Dispose run only for an open connection; if Open failed, the connection is
            ' left as it is.
            If conn.State = ConnectionState.Open Then
                conn.Close()
                conn.Dispose()
            End If
            swglobals.HourGlass(False)
            msg.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the image server path editor as a modal dialog and ignores its result.
    ''' </summary>
    Private Sub btnChangeImagePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeImagePath.Click

        Dim frm As New ChangeImageServerPath
        frm.ShowDialog()

    End Sub
End Class
