Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper
Imports System.Data.SqlClient
Public Class PasswordChange
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Calls the inherited form's constructor first, so the base form is set up before
    ''' InitializeComponent creates this form's controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub


#End Region

    ''' <summary>
    ''' Changes the signed-in employee's password in three steps: the new and verify boxes must
    ''' match, the stored password must equal the old-password box, and then one row is updated.
    ''' </summary>
    Private Sub SwButtonGeneric1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwButtonGeneric1.Click
        Dim strSQL As String
        Dim rdr As SqlDataReader
        Dim strCurrentPassword As String
        Dim nRowsAffected As Integer

        ' The strings are compared exactly, so a case difference also counts as a mismatch, and
        ' the method stops before any database call.
        If txtNewPassword.Text <> txtVerifyPassword.Text Then
            MessageBox.Show("The Verify Password that you entered does not match the New Password.  Please enter them again.")
            Exit Sub
        Else
            'first check to ensure that thed user put in their current password correctly.
            Try
                strSQL = "select password from employees where employee_id = " & gnEmployeeId.ToString
                rdr = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, strSQL)
                ' Read's result is not checked, so if no employee row matches, reading the column
                ' throws and the Catch below handles it.
                rdr.Read()
                strCurrentPassword = sNullToEmpty(rdr("password"))
                rdr.Close()
                If strCurrentPassword <> txtOldPassword.Text Then
                    MsgBox("The Old Password you have entered is invalid.  Please try again or contact your Administrator.")
                    Exit Sub
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

            'if they did, update their password

            strSQL = "update employees set password = @password where employee_id = " & gnEmployeeId.ToString

            nRowsAffected = dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, strSQL, New SqlParameter("@password", txtNewPassword.Text))
            ' Any count other than one, such as zero when no row matched, shows the error message.
            If nRowsAffected <> 1 Then
                MessageBox.Show("There has been an error updating your password.  Please contact your administrator.")
            Else
                MessageBox.Show("Your password has been updated.")
            End If
        End If
    End Sub
End Class
