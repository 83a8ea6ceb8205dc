''' <summary>
''' Form for registering a license from a name, address, server and key. The constructor fills the
''' fields from stored license parts and disables the register button if the first name or address
''' is blank. Clicking it validates all five fields together and, only when the stored license also
''' updates, thanks the user and closes. Closing while unlicensed marks the main window title as an
''' evaluation version.
''' </summary>
Public Class Licensing

#Region " Private Methods "

    Private Sub SwButtonGeneric1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbLicense.Click
        ' An empty key is rejected before any validation call.
        If txtLicenseKey.Text = "" Then
            MessageBox.Show("Please enter a valid license key that has been obtained from Melralin Solutions.")
            Exit Sub
        End If
        If melralin.solutions.globals.swglobals.ValidateLicense(Me.txtFirstName.Text, Me.txtLastName.Text, Me.txtAddress1.Text, Me.txtLicenseKey.Text, Me.txtServer.Text) Then
            ' If validation passes but the update fails, no message appears and the form stays
            ' open.
            If melralin.solutions.globals.swglobals.UpdateLicense(txtLicenseKey.Text) Then
                MessageBox.Show("Thank You for registering ChiroWrite.  Please don't hesitate to contact us with any questions or feature enhancements.")
                Me.Close()
            End If
        Else
            MessageBox.Show("The License Key you have entered is invalid.  Please check it and try again.")
        End If
    End Sub

#End Region

#Region " Public Methods and Constructors "

    Public Sub New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        melralin.solutions.globals.swglobals.ObtainLicenseParts(Me.txtFirstName.Text, Me.txtLastName.Text, Me.txtAddress1.Text, Me.txtLicenseKey.Text, Me.txtServer.Text)

        ' Either blank field disables registration; for example, a first name with no address
        ' still disables it.
        If Me.txtFirstName.Text = "" Or Me.txtAddress1.Text = "" Then
            Me.pbLicense.Enabled = False
        End If

    End Sub

    Private Sub swButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles swButtonClose.Click

        If Not melralin.solutions.globals.swglobals.gbLicensed Then
            ' Appends to the current title on every click while unlicensed.
            melralin.solutions.globals.swglobals.gMdiWindowHandle.Text = melralin.solutions.globals.swglobals.gMdiWindowHandle.Text & " - Evaluation Version"
        End If

    End Sub

#End Region

End Class
