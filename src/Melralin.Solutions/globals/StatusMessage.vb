Namespace Global.Melralin.Solutions.globals

    ''' <summary>
    ''' A small borderless window that shows one status message.
    ''' </summary>
    Public Class StatusMessage
        Inherits Form

        ''' <summary>
        ''' Fills the whole borderless form, so its single border is the window's only frame.
        ''' </summary>
        Private lblMessage As New Label

        Public Sub New()
            Me.FormBorderStyle = FormBorderStyle.None
            Me.ShowInTaskbar = False
            Me.TopMost = True
            Me.Size = New Size(420, 90)
            Me.BackColor = Color.White
            lblMessage.Dock = DockStyle.Fill
            lblMessage.BorderStyle = BorderStyle.FixedSingle
            lblMessage.TextAlign = ContentAlignment.MiddleCenter
            lblMessage.Font = New Font("Microsoft Sans Serif", 12.0!)
            Me.Controls.Add(lblMessage)
        End Sub

        Public Sub New(ByVal message As String)
            ' This must run first, because it creates and docks the label that SetMessage writes
            ' to.
            Me.New()
            SetMessage(message)
        End Sub

        Public Sub SetMessage(ByVal message As String)
            lblMessage.Text = message
            ' Refresh repaints at once, so the new text shows even while the caller keeps the UI
            ' thread busy.
            lblMessage.Refresh()
        End Sub

    End Class

End Namespace
