''' <summary>
''' Log in: user name and password, checked against employees by Startup.LogIn.
''' </summary>
Public Class LogIn
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtUserName As New TextBox With {.Location = New Point(100, 15), .Width = 160}
    Friend WithEvents txtPassword As New TextBox With {.Location = New Point(100, 45), .Width = 160, .PasswordChar = "*"c}
    Friend WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(100, 80)}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(185, 80), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "Log In"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(280, 120)
        Me.Controls.Add(New Label With {.Text = "User name:", .Location = New Point(10, 18), .AutoSize = True})
        Me.Controls.Add(New Label With {.Text = "Password:", .Location = New Point(10, 48), .AutoSize = True})
        Me.Controls.AddRange(New Control() {txtUserName, txtPassword, btnOK, btnCancel})
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If Startup.LogIn(txtUserName.Text, txtPassword.Text) Then
            Me.DialogResult = DialogResult.OK
        Else
            MessageBox.Show("The user name or password is not correct.")
            txtPassword.Text = ""
        End If
    End Sub

End Class
