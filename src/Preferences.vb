Public Class Preferences

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cmbColorScheme.LoadComboBox()
        ' Hidden key field that ties the saved preference to the logged-in employee.
        txtEmployeeId.Text = melralin.solutions.globals.swGlobals.gnEmployeeId

    End Sub

End Class
