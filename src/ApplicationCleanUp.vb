Imports melralin.solutions.globals
Imports systemdata = System.Data
Imports System.IO
''' <summary>
''' Runs the cleanup done when the application closes. Each step reports its own failure to the
''' user, so callers only need the Boolean result.
''' </summary>
Public Class ApplicationCleanUp

    ''' <summary>
    ''' Returns False as soon as a step fails; report files are only encrypted once the CDA folder
    ''' has been cleared.
    ''' </summary>
    Public Function shutdown() As Boolean
        'display message to user
        Dim smStatusMessage As New StatusMessage("Closing Chirowrite...Please Wait.")
        swglobals.HourGlass(True)
        smStatusMessage.StartPosition = FormStartPosition.CenterScreen
        smStatusMessage.Show()
        ' Forces the notice to paint before the blocking file work starts on this thread.
        smStatusMessage.Refresh()

        'delete cda files
        shutdown = CleanUpCDAFiles()

        'encrypt any straggler rtf file
        If shutdown Then shutdown = CleanUpReportFiles()
        swglobals.HourGlass(False)
        smStatusMessage.Close()

        Return shutdown 'all done

    End Function


    Private Function CleanUpCDAFiles() As Boolean
        CleanUpCDAFiles = True
        Dim sqlReader As System.Data.SqlClient.SqlDataReader
        Dim CCRPath As String
        Dim sql As String = "select ccr_path from mu_setup"
        sqlReader = melralin.solutions.swdbhelper.dbHelper.ExecuteReader(swglobals.gDBConnection1, Data.CommandType.Text, sql)

        ' Only the first row of mu_setup is used; a missing row or null path skips deletion and
        ' counts as success.
        If sqlReader.Read Then
            CCRPath = swglobals.sNullToEmpty(sqlReader.Item(0))

        End If
        sqlReader.Close()

        If CCRPath <> "" Then 'if there is a ccr path set then check to see if there are any CCR files in the folder, if so delete them
            'getting files in dir does not work if the dir does not exist. prevent exception.
            If Not DeleteFilesInPathByMachine(CCRPath, System.Environment.MachineName) Then
                MessageBox.Show("There was error deleting CDA Files. Please contact support. Error 512")
                CleanUpCDAFiles = False
            End If
        End If

    End Function
    Private Function DeleteFilesInPathByMachine(ByVal Path As String, ByVal MachineName As String) As Boolean
        DeleteFilesInPathByMachine = True
        'getting files in dir does not work if the dir does not exist. prevent exception.
        If Directory.Exists(Path) Then
            ' Only files directly in the folder are listed; subfolders are not searched.
            Dim FilesCDAPath() As String = System.IO.Directory.GetFiles(Path)

            'look though all the ccr files and delete them
            If FilesCDAPath.Length > 0 Then
                For Each ccrfile As String In FilesCDAPath
                    ' .xsl files are kept; every other extension is deleted.
                    If System.IO.Path.GetExtension(ccrfile) = ".xsl" Then
                        Continue For
                    End If
                    ' Stops at the first failure, leaving the remaining files in place.
                    If DeleteFile(ccrfile) = False Then
                        DeleteFilesInPathByMachine = False
                        Exit For
                    End If


                Next
            End If
        End If
    End Function
    Private Function DeleteFile(ByVal FileAndPath As String)
        Try
            File.Delete(FileAndPath)
            DeleteFile = True
        Catch ex As Exception
            DeleteFile = False
        End Try

    End Function
    Private Function CleanUpReportFiles() As Boolean
        CleanUpReportFiles = True


        ' Assumes the application directory ends with a separator, e.g. "C:\App\" gives
        ' "C:\App\output\".
        Dim OutputPath As String = swglobals.gApplicationDirectory & "output\"
        If OutputPath <> "" Then

            'check to see if there are any files sitting around and encrypt them
            If Not EncryptFilesInPathByMachine(OutputPath, System.Environment.MachineName) Then
                'we can't encrypt or delete files in the Output directory, typically becuase of an open crystal report or word document that is being used at the time chirowrite shuts down.
                MessageBox.Show("Please close any remaining windows that are open before shutting down Chirowrite.")
                CleanUpReportFiles = False

            End If
        End If
    End Function
    Private Function EncryptFilesInPathByMachine(ByVal Path As String, ByVal MachineName As String) As Boolean
        EncryptFilesInPathByMachine = True

        'getting files in dir does not work if the dir does not exist. prevent exception.
        If Directory.Exists(Path) Then
            ' Unlike the CDA cleanup, this searches all subfolders, but only for .rtf files.
            Dim FilesReportPath() As String = System.IO.Directory.GetFiles(Path, "*.rtf", IO.SearchOption.AllDirectories)

            'look though all the  files and encrypt them
            If FilesReportPath.Length > 0 Then
                For Each reportfile As String In FilesReportPath

                    If EncryptFile(reportfile) = False Then
                        EncryptFilesInPathByMachine = False
                        Exit For

                    End If
                Next
            End If
        End If
    End Function

    Private Function EncryptFile(ByVal FileAndPath As String)
        Dim newFilename As String

        Try
            swglobals.EncryptionAESFile(FileAndPath, newFilename, 1)
            EncryptFile = True
        Catch ex As Exception
            EncryptFile = False

        End Try

    End Function


End Class
