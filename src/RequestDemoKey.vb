' Shows the licence holder's contact details in a registration form, lets the user fill in the
' missing ones, and writes them back through a licence manager to request a key.
' LoadFromLicenceInfo must run before either button is clicked, because both click handlers read
' the stored _licMgr. The licence button checks the required fields, copies every text box into
' LicenceInfo and calls UpdateLicenceKey. The close button uses the global gPMPVersion flag and
' the licence state to decide whether the process keeps running or exits. The same flag changes
' the constructor's labels and welcome text.
Imports Microsoft.Win32
Imports Melralin.Solutions.swglobals
Imports Melralin.Solutions.swWindowControls.swButtonGeneric
Imports Melralin.Solutions.swWindowControls.swTextBox

Class RequestDemoKey : Inherits Melralin.Solutions.swfrmStandard.swfrmStandard
    Dim _serverName As String
    Dim _licenceKey As String
    Dim _indicator As Integer
    Dim _isQuixote As Boolean
    Dim _licMgr As sw.Licencing.LicenceMgr
    Dim _validKey As Boolean
    ''' <summary>
    ''' Read only by the close handler: when it is true and the product is unlicensed outside
    ''' gPMPVersion mode, closing ends the whole process.
    ''' </summary>
    Public bCalledFromStartup As Boolean

    Private Function SetText(ByVal textBox As Melralin.Solutions.swWindowControls.swTextBox, ByVal stringValue As String)
    End Function


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' In gPMPVersion mode the control box is removed, so the form can be left only through its
        ' own buttons, and the address labels switch to Province and Postal Code.
        If melralin.solutions.globals.swglobals.gPMPVersion Then
            Me.picLogo.Visible = False
            Me.lblEval.Text = "Welcome to Contoso's clinical notes software, ChiroWrite.  The next generation of EHR and Report Writing."
            Me.ControlBox = False
            Me.lblState.Text = "Province:"
            Me.lblZip.Text = "Postal Code:"
        End If

    End Sub

#Region " Form variables and methods."
    ''' <summary>
    ''' A field stays editable only when its value is empty or the placeholder "Edit and Fix Me";
    ''' any other value locks it. For example, City "Springfield" gives a disabled box, while ""
    ''' gives an enabled one.
    ''' </summary>
    Private Function setValue(ByVal ctl As Melralin.Solutions.swWindowControls.swTextBox, ByVal textVal As String)
        ctl.Text = textVal
        If textVal = "" Or textVal = "Edit and Fix Me" Then
            ctl.Enabled = True
        Else
            ctl.Enabled = False
        End If
    End Function

    Public Sub LoadFromLicenceInfo(ByRef licMgr As sw.Licencing.LicenceMgr)
        _licMgr = licMgr
        ' Captured once at load and used only to decide whether the evaluation label is hidden.
        _validKey = licMgr.LicenceInfo.ValidateKey
        setValue(txtProviderName, _licMgr.LicenceInfo.ProviderName)
        setValue(txtFirstName, _licMgr.LicenceInfo.FirstName)
        setValue(txtLastName, _licMgr.LicenceInfo.LastName)
        setValue(txtAddress1, _licMgr.LicenceInfo.Address1)
        setValue(txtAddress2, _licMgr.LicenceInfo.Address2)
        setValue(txtCity, _licMgr.LicenceInfo.City)
        setValue(txtState, _licMgr.LicenceInfo.State)
        setValue(txtZip, _licMgr.LicenceInfo.Zip)
        setValue(txtPhone, _licMgr.LicenceInfo.Phone)
        setValue(txtEmail, _licMgr.LicenceInfo.Email)
        Me.txtLicenceStatus.Text = _licMgr.GetLicenseStatus
        ' `And` does not short-circuit, so LicenceType is read even when the key is invalid; the
        ' label is hidden only for a valid non-Demo key outside gPMPVersion mode.
        If _validKey And _licMgr.LicenceInfo.LicenceType <> "Demo" Then
            If Not melralin.solutions.globals.swglobals.gPMPVersion Then lblEval.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Treats the same placeholder as empty, names the field by the label text passed in, and
    ''' returns False so the caller stops at the first failing field.
    ''' </summary>
    Private Function ValidateNull(ByVal fieldName As String, ByVal datafield As System.Windows.Forms.TextBox) As Boolean
        If datafield.Text = "" Or datafield.Text = "Edit and Fix Me" Then
            MessageBox.Show("'" & fieldName & "' must have valid value.")
            Return False
        End If
        Return True

    End Function

    Private Sub SwButtonGeneric1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbLicense.Click
        Try

            ' The first failed check exits before anything is copied, so an incomplete form leaves
            ' LicenceInfo untouched; Address2, City, State, Zip and Email are not required.
            If Not ValidateNull(Me.lblOffice.Text, txtProviderName) Then Exit Sub
            If Not ValidateNull(Me.lblFirstName.Text, txtFirstName) Then Exit Sub
            If Not ValidateNull(Me.lblLastName.Text, txtLastName) Then Exit Sub
            If Not ValidateNull(Me.lblAddress.Text, txtAddress1) Then Exit Sub
            If Not ValidateNull(Me.lblOffice.Text, txtProviderName) Then Exit Sub
            If Not ValidateNull(Me.lblPhone.Text, txtPhone) Then Exit Sub
            _licMgr.LicenceInfo.ProviderName = txtProviderName.Text
            _licMgr.LicenceInfo.FirstName = txtFirstName.Text
            _licMgr.LicenceInfo.LastName = txtLastName.Text
            _licMgr.LicenceInfo.Address1 = txtAddress1.Text
            _licMgr.LicenceInfo.Address2 = txtAddress2.Text
            _licMgr.LicenceInfo.State = txtState.Text
            _licMgr.LicenceInfo.City = txtCity.Text
            _licMgr.LicenceInfo.Zip = txtZip.Text
            _licMgr.LicenceInfo.Email = txtEmail.Text
            _licMgr.LicenceInfo.Phone = txtPhone.Text
            ' Runs only after every field is copied; an exception here or above shows one generic
            ' message and leaves the form open.
            _licMgr.UpdateLicenceKey(True)
            ' In gPMPVersion mode the button is disabled and the form stays open; otherwise the
            ' form closes.
            If melralin.solutions.globals.swglobals.gPMPVersion Then
                MessageBox.Show("ChiroWrite has been updated.")
                pbLicense.Enabled = False
            Else
                MessageBox.Show("Thank You for registering ChiroWrite.  Please don't hesitate to contact us with any questions or feature enhancements.")
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("Error obtaining licence key.")
        End Try

    End Sub

    Private Sub swButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles swButtonClose.Click

        If melralin.solutions.globals.swglobals.gPMPVersion Then
            ' An expired licence exits at once, whatever its type.
            If melralin.solutions.globals.swglobals.gLicenseExpired Then
                MessageBox.Show("ChiroWrite has expired.  If you have reactivated ChiroWrite, please re-enter the system for this activation to take effect.")
                Environment.Exit(0)
            End If
            ' A trimmed type of "Standard" does nothing here and the process keeps running; "Demo"
            ' and every other type show a message and exit.
            If _licMgr.LicenceInfo.LicenceType.Trim = "Standard" Then
            Else
                If _licMgr.LicenceInfo.LicenceType.Trim = "Demo" Then
                    MessageBox.Show("Thank You for registering ChiroWrite.  ChiroWrite will become active within the next 24 hours.")
                    Environment.Exit(0)
                Else
                    MessageBox.Show("Thank You for your interest in ChiroWrite.  ChiroWrite is closing down since it has not been registered.  To register, please login again and fill out the information on the license screen that comes up.")
                    Environment.Exit(0)
                End If
            End If
        Else
            ' Unlicensed use appends " - Evaluation Version" to the main window title, then exits
            ' only when the form was opened at startup.
            If melralin.solutions.globals.swglobals.gbLicensed = True Then
            Else
                melralin.solutions.globals.swglobals.gMdiWindowHandle.Text = melralin.solutions.globals.swglobals.gMdiWindowHandle.Text + " - Evaluation Version"

                If Me.bCalledFromStartup Then
                    MessageBox.Show("Thank You for your interest in ChiroWrite.  ChiroWrite is closing down since it has not been registered.  To register, please login again and fill out the information on the license screen that comes up.")
                    Environment.Exit(0)
                End If
            End If
        End If

    End Sub

#End Region 'Form variables and methods.

End Class
