''' <summary>
''' Shows MyMessage in large type with an OK button.
''' </summary>
Public Class LargeMessage
    Inherits Form

    Public MyMessage As String

    Private lblMessage As New Label

    Public Sub New()
        Dim btnOK As New Button
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(700, 400)
        Me.BackColor = Color.WhiteSmoke
        lblMessage.SetBounds(20, 20, 660, 270)
        lblMessage.TextAlign = ContentAlignment.MiddleCenter
        lblMessage.Font = New Font("Microsoft Sans Serif", 27.75!)
        btnOK.Text = "OK"
        btnOK.Font = New Font("Microsoft Sans Serif", 20.25!)
        btnOK.SetBounds(250, 310, 200, 70)
        btnOK.DialogResult = DialogResult.OK
        Me.Controls.AddRange(New Control() {lblMessage, btnOK})
        Me.AcceptButton = btnOK
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        lblMessage.Text = MyMessage
        MyBase.OnLoad(e)
    End Sub

End Class
