' Lets a patient set a four-digit PIN on a kiosk with on-screen digit buttons, then saves it to
' that patient's row. Two text boxes take turns receiving keypad input. Whichever box last gained
' focus becomes the target, and its Enter handler highlights it in yellow. Once the first box
' holds four digits, focus moves to the second. Saving requires both entries to match, to be
' exactly four digits and not to be 0000 before the database is updated and the dialog closes with
' OK.
Imports Melralin.Solutions
Imports Melralin.Solutions.swWindowControls
Imports Melralin.Solutions.globals.swglobals
Imports Melralin.Solutions.swdbhelper.dbHelper

Partial Public Class KioskPassword

    Private _PatientId As Integer
    ''' <summary>
    ''' Target of the digit, clear-last and start-over buttons; only the Enter handlers set it, so
    ''' those buttons need one of the boxes to have gained focus first.
    ''' </summary>
    Private CurrentControl As swTextBox
    ''' <summary>
    ''' True while the new-PIN box is the target; Populate uses it to move on to the verify box
    ''' after four digits.
    ''' </summary>
    Private bEnteringPIN As Boolean

    Public Sub New(ByVal PatientId As Integer, ByVal FirstName As String, ByVal LastName As String, ByVal LanguageId As Integer)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        lblName.Text = FirstName & " " & LastName

        _PatientId = PatientId

        txtNewPassword.Focus()

        ' Translation runs only for language ids above 1.
        If LanguageId > 1 Then
            UpdateControlTranslations(Me, LanguageId)
        End If

    End Sub

    Private Sub pbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbSave.Click

        If txtNewPassword.Text <> txtVerifyPassword.Text Then
            MessageBox.Show("The password verify does not match the password entered.", "Password Validation", MessageBoxButtons.OK)
            Return
        Else
            ' Every character must pass Char.IsDigit, so "12a4" is rejected while "0123" passes.
            If txtNewPassword.Text.Length <> 4 OrElse Not txtNewPassword.Text.All(AddressOf Char.IsDigit) Then
                MessageBox.Show("The password entered must be 4 digits long.", "Password Validation", MessageBoxButtons.OK)
                Return
            Else
                If txtNewPassword.Text = "0000" Then
                    MessageBox.Show("The password entered cannot be '0000'.", "Password Validation", MessageBoxButtons.OK)
                    Return
                End If
            End If
        End If

        Dim sSQL As String

        Try
            sSQL = "Update patient set PIN = '" & txtNewPassword.Text & "' where patient_id = " & _PatientId.ToString
            ExecuteNonQuery(gDBConnection1, CommandType.Text, sSQL)
            ' Setting DialogResult tells the caller the PIN was saved.
            Me.DialogResult = DialogResult.OK
            Me.Close()

        Catch ex As Exception
            ' The dialog stays open, so the PIN can be saved again or the entry cancelled.
            MessageBox.Show(ex.Message, "Password Validation", MessageBoxButtons.OK)
        End Try

    End Sub

    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn8.Click, btn7.Click, btn9.Click, btn5.Click, btn6.Click, btn4.Click, btn3.Click, btn2.Click, btn1.Click, btn0.Click
        ' The button caption is the digit that gets appended.
        Dim b As Button = sender
        Populate(b.Text)
    End Sub

    Private Sub Populate(ByVal sDigit As String)
        ' Input stops at four characters, so a fifth press is ignored.
        If bEnteringPIN = True Then
            If CurrentControl.Text.Length = 4 Then Exit Sub
        Else
            If CurrentControl.Text.Length = 4 Then Exit Sub
        End If

        CurrentControl.Text = CurrentControl.Text + sDigit

        If bEnteringPIN = True Then
            If CurrentControl.Text.Length = 4 Then
                ' Moving focus fires txtVerifyPassword_Enter, which makes the verify box the
                ' keypad target.
                txtVerifyPassword.Focus()
            End If
        End If
    End Sub

    Private Sub btnClearLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearLast.Click
        ' On an empty box nothing is removed.
        If CurrentControl.Text.Length > 0 Then
            CurrentControl.Text = CurrentControl.Text.Substring(0, CurrentControl.Text.Length - 1)
        End If
    End Sub

    Private Sub btnStartOver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartOver.Click
        CurrentControl.Text = ""
    End Sub

    Private Sub txtNewPassword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNewPassword.Enter
        CurrentControl = txtNewPassword
        txtNewPassword.BackColor = Color.Yellow
        txtVerifyPassword.BackColor = Color.White
        bEnteringPIN = True
    End Sub

    Private Sub txtVerifyPassword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVerifyPassword.Enter
        CurrentControl = txtVerifyPassword
        txtNewPassword.BackColor = Color.White
        txtVerifyPassword.BackColor = Color.Yellow
        bEnteringPIN = False
    End Sub
End Class
