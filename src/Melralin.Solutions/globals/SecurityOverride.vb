Imports System.Data.SqlClient
Imports Melralin.Solutions.swdbhelper

Namespace Global.Melralin.Solutions.globals

    ''' <summary>
    ''' Asks for an administrator's user name and password: OK when they match an
    ''' administrator in employees, Cancel otherwise.
    ''' </summary>
    Public Class SecurityOverride
        Inherits Form

        Private txtUserName As New TextBox
        Private txtPassword As New TextBox
        Private WithEvents btnOK As New Button
        Private btnCancel As New Button

        Public Sub New()
            Me.Text = "Security Override"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ClientSize = New Size(300, 130)
            Me.Controls.Add(New Label With {.Text = "Administrator", .Location = New Point(12, 15), .AutoSize = True})
            Me.Controls.Add(New Label With {.Text = "Password", .Location = New Point(12, 48), .AutoSize = True})
            txtUserName.SetBounds(110, 12, 175, 20)
            txtPassword.SetBounds(110, 45, 175, 20)
            txtPassword.UseSystemPasswordChar = True
            btnOK.Text = "OK"
            btnOK.SetBounds(110, 90, 80, 26)
            btnCancel.Text = "Cancel"
            btnCancel.SetBounds(205, 90, 80, 26)
            btnCancel.DialogResult = DialogResult.Cancel
            Me.Controls.AddRange(New Control() {txtUserName, txtPassword, btnOK, btnCancel})
            Me.AcceptButton = btnOK
            Me.CancelButton = btnCancel
        End Sub

        Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
            Dim found As Boolean
            Dim rdr As SqlDataReader = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, _
                "select employee_id from employees where user_name = @user_name and password = @password and is_admin = 'Y'", _
                New SqlParameter("@user_name", txtUserName.Text), New SqlParameter("@password", txtPassword.Text))
            found = rdr.Read
            rdr.Close()

            If found Then
                Me.DialogResult = DialogResult.OK
            Else
                MessageBox.Show("The user name or password is not an administrator's.", "Security Override")
                Me.DialogResult = DialogResult.Cancel
            End If
        End Sub

    End Class

End Namespace
