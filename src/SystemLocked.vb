Public Class SystemLocked

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The menu item is hidden, but its Ctrl+F12 shortcut still closes this notice.
    ''' </summary>
    Private Sub mmuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuClose.Click
        ' Callers using ShowDialog receive OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
