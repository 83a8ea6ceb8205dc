' Collects a new patient's details at a kiosk over two pages of one form, and writes them to the
' database when the second page is finished. The constructor loads the SMS provider and state
' combo boxes and copies their items into flex grids that serve as pop-up pick lists. It also
' fills the instructions label from kiosk settings and translates the controls for a non-default
' patient language. The page field drives SetPage, which swaps the visible fields and relabels the
' buttons. NextClick validates page one before moving on; on page two it inserts the patient and
' case rows, updates the address, and closes. Callers read the new id and names through the
' getters afterwards.
Option Explicit On 

Imports Melralin.Solutions.swWindowControls
Imports Melralin.Solutions.swdbhelper
Imports Melralin.Solutions.swfrmBase
Imports Melralin.Solutions.swfunctions
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swglobals


Public Class KioskPatientInfoInput

#Region "Class Variables"
    ''' <summary>
    ''' Holds the new key only after a page-one insert has run; it stays 0 otherwise and Cancel
    ''' resets it, so a caller can read 0 as no patient created.
    ''' </summary>
    Private patient_id As Integer
    Private first_name As String
    Private last_name As String
    Private instructions As String
    ''' <summary>
    ''' Current page, 1 or 2; SetPage and NextClick branch on it, and only these two values change
    ''' the layout.
    ''' </summary>
    Private page As Integer = 1
#End Region

    ''' <summary>
    ''' The parameters are not used here; the id and names the getters return come from SavePage1.
    ''' </summary>
    Public Sub New(ByRef patientId As Integer, ByRef firstName As String, ByRef lastName As String)
        '
        ' This call is required by the windows form designer
        '
        InitializeComponent()

        '
        'code added for the sql fields.
        '
        cmbSmsProvider.LoadComboBox()
        GetKisokSettings()

        ' Code Added for translation, ppt4671 and ppt6901, 9/2008
        cmbState.LoadComboBox()
        cmbState.Text = ""
        ' The grids are filled from the combo items, so each combo box must be loaded before its
        ' grid.
        LoadStatesFg()
        LoadSmsProvFg()
        ' Only language ids above 1 are translated; lower ids keep the designer text.
        If (gnCurrentPatientLanguageId > 1) Then
            UpdateControlTranslations(Me, gnCurrentPatientLanguageId)
        End If
    End Sub


    ''' <summary>
    ''' Setting Rows.Count to 1 keeps only the fixed header row and drops earlier data, then each
    ''' combo item adds one row holding its first column, so data starts at row 1.
    ''' </summary>
    Private Sub LoadStatesFg()
        Dim dv As DataRowView
        Dim r As C1.Win.C1FlexGrid.Row

        fgState.Rows.Count = 1

        For Each dv In cmbState.Items
            r = fgState.Rows.Add()
            r(0) = dv.Row.ItemArray(0)
        Next

    End Sub


    ''' <summary>
    ''' Column 0 gets the provider's display value and column 1 its id; fgSmsProv_Click copies them
    ''' into txtSmsProv and txtSmsId.
    ''' </summary>
    Private Sub LoadSmsProvFg()
        Dim dv As DataRowView
        Dim r As C1.Win.C1FlexGrid.Row

        fgSmsProv.Rows.Count = 1

        For Each dv In cmbSmsProvider.Items
            r = fgSmsProv.Rows.Add()
            r(0) = dv.Row.ItemArray(0)
            r(1) = dv.Row.ItemArray(1)
        Next

    End Sub


    ''' <summary>
    ''' Returns 0 until page one has been saved, and again after a confirmed cancel.
    ''' </summary>
    Public Function GetPatientId() As Integer
        Return patient_id
    End Function

    Public Function GetFirstName() As String
        Return first_name
    End Function

    Public Function GetLastName() As String
        Return last_name
    End Function

    ''' <summary>
    ''' btnSignIn and btnNext both route to NextClick, so the two buttons behave the same.
    ''' </summary>
    Private Sub btnSignIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSignIn.Click
        NextClick()
    End Sub

    ''' <summary>
    ''' Page one shows name, phone, gender, birth date and SMS provider fields; page two shows
    ''' address, city, state, zip and email. A page value other than 1 or 2 leaves the layout as it
    ''' is.
    ''' </summary>
    Private Sub SetPage()


        If page = 1 Then
            lblFirstName.Visible = True
            lblLastName.Visible = True
            lblMiddleName.Visible = True
            lblPhone.Visible = True
            lblMobile.Visible = True
            lblGender.Visible = True
            lblDoB.Visible = True
            txtFirstName.Visible = True
            txtLastName.Visible = True
            txtMiddleName.Visible = True
            txtPhone.Visible = True
            txtMobile.Visible = True
            rbFemale.Visible = True
            rbMale.Visible = True
            lblSmsProvider.Visible = True
            dtpDoB.Visible = True
            txtSmsProv.Visible = True


            lblAddress1.Visible = False
            lblAddress2.Visible = False
            lblCity.Visible = False
            lblState.Visible = False
            lblZipCode.Visible = False
            lblEmail.Visible = False

            txtAddress1.Visible = False
            txtAddress2.Visible = False
            txtCity.Visible = False
            txtZipCode.Visible = False
            txtEmail.Visible = False
            txtState.Visible = False

            ' btnCancel_Click compares against these exact captions to choose between cancelling
            ' and going back, so both places must change together.
            btnCancel.Text = "Cancel"
            btnSignIn.Text = "Continue"

        ElseIf page = 2 Then


            lblFirstName.Visible = False
            lblLastName.Visible = False
            lblMiddleName.Visible = False
            lblPhone.Visible = False
            lblMobile.Visible = False
            lblGender.Visible = False
            lblDoB.Visible = False
            txtFirstName.Visible = False
            txtLastName.Visible = False
            txtMiddleName.Visible = False
            txtPhone.Visible = False
            txtMobile.Visible = False
            rbFemale.Visible = False
            rbMale.Visible = False
            lblSmsProvider.Visible = False
            dtpDoB.Visible = False
            txtSmsProv.Visible = False


            lblAddress1.Visible = True
            lblAddress2.Visible = True
            lblCity.Visible = True
            lblState.Visible = True
            lblZipCode.Visible = True
            lblEmail.Visible = True

            txtAddress1.Visible = True
            txtAddress2.Visible = True
            txtCity.Visible = True
            txtZipCode.Visible = True
            txtEmail.Visible = True
            txtState.Visible = True

            btnCancel.Text = "Back"
            btnSignIn.Text = "Sign In"
        End If

    End Sub

    ''' <summary>
    ''' Reserves a patient key and a case key with GetKey, then sends both inserts as one batch in a
    ''' single ExecuteNonQuery call. Validate runs again here; if it fails, its message box shows
    ''' and nothing is written or stored.
    ''' </summary>
    Private Sub SavePage1()
        Dim sSql As String = ""
        Dim newPatientId As Integer
        Dim newCaseId As Integer
        Dim sex As String = ""
        Dim title As String = ""
        Dim sToday As String
        Dim phoneNumber As String
        Dim mobileNumber As String

        'get key
        newPatientId = GetKey("patient", "patient_id")
        newCaseId = GetKey("cases", "case_id")


        phoneNumber = ""
        mobileNumber = ""

        'Sql for Patient Table
        '

        sToday = Today.ToString("u").Substring(0, 10)

        phoneNumber = txtPhone.Text
        mobileNumber = txtMobile.Text

        ' The masked box holds this literal when nothing is typed, so it is stored as an empty
        ' string rather than as the mask.
        If phoneNumber = "(___) ___-____" Then
            phoneNumber = ""
        End If

        If mobileNumber = "(___) ___-____" Then
            mobileNumber = ""
        End If

        ' If neither button is checked, sex and title stay empty, but Validate then fails, so no
        ' row is written with them empty.
        If rbMale.Checked = True Then
            sex = "Male"
            title = "Mr."
        ElseIf rbFemale.Checked = True Then
            sex = "Female"
            title = "Ms."
        End If


        If Validate() = True Then ' Validate before try/catch block

            sSql += "insert into patient "
            sSql += "(patient_id, first_name, last_name, middle_initial, date_of_birth, sex, create_dt, create_employee_id, row_version, phone_1, mobile_phone_1, title) "
            ' The birth date is built as year-month-day without zero padding, for example
            ' 1980-3-7. Text fields go through FixQuotesForSql, the create date comes from
            ' dbo.offsetdate with gTimeOffset, and row_version starts at 1.
            sSql += "values (" & newPatientId.ToString() & ", '" & FixQuotesForSql(txtFirstName.Text) & "', '" & FixQuotesForSql(txtLastName.Text) & "', '" & FixQuotesForSql(txtMiddleName.Text) & "', '" & dtpDoB.Value.Year.ToString() & "-" & dtpDoB.Value.Month.ToString() & "-" & dtpDoB.Value.Day.ToString() & "', '" & sex & "', " & "dbo.offsetdate(" & gTimeOffset.ToString() & "), " & gnEmployeeId.ToString() & ", 1, '" & FixQuotesForSql(phoneNumber) & "', '" & FixQuotesForSql(mobileNumber) & "', '" & title & "') "

            'Sql for Case Table

            sSql += "insert into cases (patient_id, case_id, provider_id, office_id, create_dt, row_version, case_type_id) "
            ' The case row is tied to the same new patient id and uses gMainProviderId; office,
            ' row_version and case type are fixed literals.
            sSql += "values(" & newPatientId.ToString() & ", " & newCaseId.ToString() & ", " & gMainProviderId.ToString() & ", 1, " & "dbo.offsetdate(" & gTimeOffset.ToString() & "), 1, -5)"

            'Perform Save

            dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSql)

            ' Set only after the insert call returns. SavePage2 uses gnCurrentPatientId in its
            ' WHERE clause, so it must run after this method.
            patient_id = newPatientId
            gnCurrentPatientId = newPatientId


            first_name = txtFirstName.Text
            last_name = txtLastName.Text
        End If


    End Sub

    ''' <summary>
    ''' Updates the address, email, zip and SMS provider of the row named by gnCurrentPatientId,
    ''' which SavePage1 sets just before.
    ''' </summary>
    Private Sub SavePage2()

        Dim sSql As String
        Dim smsId As String
        Dim errorMessage As String


        sSql = ""


        ' With no provider name picked, the column gets an unquoted SQL NULL; otherwise the id
        ' copied from the grid is inserted unquoted as a number.
        If txtSmsProv.Text = "" Then
            smsId = "NULL"
        Else
            smsId = txtSmsId.Text
        End If

        If cmbState.SelectedValue = Nothing Then
            errorMessage = ""
        End If

        ' The state value comes from txtState, which fgState_Click fills, not from cmbState.
        sSql += "UPDATE patient SET address_1 = '" & FixQuotesForSql(txtAddress1.Text) & "', address_2 = '" & FixQuotesForSql(txtAddress2.Text) & "', city = '" & FixQuotesForSql(txtCity.Text) & "', state = '" & FixQuotesForSql(txtState.Text) & "', email_address = '" & FixQuotesForSql(txtEmail.Text) & "', zip = '" & FixQuotesForSql(txtZipCode.Text) & "', sms_provider_id = " & smsId & " WHERE patient_id = " & gnCurrentPatientId.ToString()

        dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSql)

    End Sub

    ''' <summary>
    ''' Gathers every failing check into one message instead of stopping at the first. For example,
    ''' a missing last name and gender give two lines in a single MsgBox and a False result.
    ''' </summary>
    Private Function Validate() As Boolean

        Dim bRet As Boolean = True
        Dim errorMessage As String = ""

        If txtFirstName.Text = "" Then
            errorMessage += "First name not entered." & vbNewLine
            bRet = False
        End If
        If txtLastName.Text = "" Then
            errorMessage += "Last name not entered." & vbNewLine
            bRet = False
        End If
        ' The picker always holds a date; today's, which it starts with, counts as not entered.
        If dtpDoB.Value.Date = Date.Today Then
            errorMessage += "Date of birth not entered." & vbNewLine
            bRet = False
        End If
        If rbMale.Checked = False And rbFemale.Checked = False Then
            errorMessage += "Gender not entered." & vbNewLine
            bRet = False
        End If

        'instead of requiring one we are requiring at least one
        If isPhoneNumberComplete(txtPhone.Text) = False And isPhoneNumberComplete(txtMobile.Text) = False Then
            errorMessage += "Phone or Mobile number not entered." & vbNewLine
            bRet = False
        End If

        If bRet = False Then
            MsgBox(errorMessage)
        End If

        Return bRet
    End Function

    ''' <summary>
    ''' Reads every kiosk_settings row, so the label ends with the last row's non-empty
    ''' instructions. In VB a string compared with Nothing counts as equal when it is empty, so
    ''' blank values leave the label's existing text.
    ''' </summary>
    Private Sub GetKisokSettings()
        Dim sSql As String
        Dim dr As SqlClient.SqlDataReader

        sSql = "SELECT sign_in_instructions FROM kiosk_settings "
        dr = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSql)

        While dr.Read()
            If sNullToEmpty(dr.Item("sign_in_instructions")) <> Nothing Then
                lblInstructions.Text = sNullToEmpty(dr.Item("sign_in_instructions"))
            End If
        End While

        dr.Close()
    End Sub


    ''' <summary>
    ''' The caption set by SetPage decides the action: Cancel on page one, Back on page two.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If btnCancel.Text = "Cancel" Then
            Cancel()
        ElseIf btnCancel.Text = "Back" Then
            BackClick()
        End If
    End Sub

    ''' <summary>
    ''' Strips the mask characters and spaces, then only counts what is left; exactly 10 counts as
    ''' complete. For example, "(212) 555-01__" leaves 8 characters and fails, and the empty mask
    ''' leaves 0.
    ''' </summary>
    Private Function isPhoneNumberComplete(ByVal p_number As String) As Boolean
        p_number = p_number.Replace("(", "")
        p_number = p_number.Replace(")", "")
        p_number = p_number.Replace("_", "")
        p_number = p_number.Replace("-", "")
        p_number = p_number.Replace(" ", "") 'Spaces also

        If p_number.Length = 10 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Showing and focusing the grid opens the pick list; it hides again when a row is clicked or
    ''' it loses focus.
    ''' </summary>
    Private Sub txtState_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtState.Click
        fgState.Visible = True
        fgState.Focus()
    End Sub

    Private Sub fgState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgState.Click
        ' Row 0 is the header row kept by LoadStatesFg, so a click there only closes the list.
        If (fgState.Row > 0) Then
            txtState.Text = fgState(fgState.Row, 0).ToString
        End If
        fgState.Visible = False
    End Sub


    Private Sub txtState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        fgState.Visible = True
        fgState.Focus()
    End Sub

    Private Sub fgState_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgState.LostFocus
        fgState.Visible = False

    End Sub


    ''' <summary>
    ''' Clicking the form background or a label closes both pick lists. The label handlers below
    ''' repeat this because a click on a child control does not raise the form's Click event.
    ''' </summary>
    Private Sub KioskPatientInfoInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        fgState.Visible = False
        fgSmsProv.Visible = False
    End Sub


    Private Sub KioskPatientInfoInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub lblFirstName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFirstName.Click
        fgState.Visible = False
        fgSmsProv.Visible = False
    End Sub

    Private Sub lblLastName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLastName.Click
        fgState.Visible = False
        fgSmsProv.Visible = False
    End Sub

    Private Sub lblGender_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGender.Click
        fgState.Visible = False
        fgSmsProv.Visible = False
    End Sub

    Private Sub lblDoB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDoB.Click
        fgState.Visible = False
        fgSmsProv.Visible = False
    End Sub

    Private Sub lblMiddleName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMiddleName.Click
        fgState.Visible = False
        fgSmsProv.Visible = False
    End Sub

    Private Sub lblState_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblState.Click
        fgState.Visible = False
        fgSmsProv.Visible = False
    End Sub

    Private Sub lblPhone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPhone.Click
        fgState.Visible = False
        fgSmsProv.Visible = False
    End Sub

    Private Sub lblMobile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMobile.Click
        fgState.Visible = False
        fgSmsProv.Visible = False
    End Sub

    Private Sub lblAddress1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAddress1.Click
        fgState.Visible = False
        fgSmsProv.Visible = False
    End Sub

    Private Sub lblAddress2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAddress2.Click
        fgState.Visible = False
        fgSmsProv.Visible = False
    End Sub

    Private Sub lblCity_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCity.Click
        fgState.Visible = False
        fgSmsProv.Visible = False
    End Sub

    Private Sub lblZipCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblZipCode.Click
        fgState.Visible = False
        fgSmsProv.Visible = False
    End Sub

    Private Sub lblEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEmail.Click
        fgState.Visible = False
        fgSmsProv.Visible = False
    End Sub

    Private Sub lblInstructions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblInstructions.Click
        fgState.Visible = False
        fgSmsProv.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the provider pick list the same way the state box opens fgState.
    ''' </summary>
    Private Sub txtSmsProv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSmsProv.Click
        fgSmsProv.Visible = True
        fgSmsProv.Focus()
    End Sub

    ''' <summary>
    ''' Copies the display value and the id; the id in txtSmsId is what SavePage2 writes.
    ''' </summary>
    Private Sub fgSmsProv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSmsProv.Click
        If (fgSmsProv.Row > 0) Then
            txtSmsProv.Text = fgSmsProv(fgSmsProv.Row, 0).ToString
            txtSmsId.Text = fgSmsProv(fgSmsProv.Row, 1).ToString
        End If
        fgSmsProv.Visible = False
    End Sub

    Private Sub fgSmsProv_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgSmsProv.LostFocus
        fgSmsProv.Visible = False
    End Sub


    ''' <summary>
    ''' Asks to cancel on either page, unlike btnCancel, which goes back on page two.
    ''' </summary>
    Private Sub SwButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwButton1.Click
        Cancel()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        NextClick()
    End Sub

    ''' <summary>
    ''' Page one only validates and switches pages; nothing is written until page two. There,
    ''' SavePage1 and SavePage2 run in that order and the form then closes.
    ''' </summary>
    Private Sub NextClick()
        If page = 1 Then
            If Validate() = True Then
                page = 2
                SetPage()
                ' btnPrev is enabled only after moving to page two; btnPrev_Click disables it
                ' again after going back.
                btnPrev.Enabled = True
            End If
        Else
            SavePage1()
            SavePage2()
            Me.Close()
        End If

    End Sub


    ''' <summary>
    ''' Only restores the page-one layout; values typed on either page stay in their hidden
    ''' controls.
    ''' </summary>
    Private Sub BackClick()
        page = 1
        SetPage()
    End Sub

    ''' <summary>
    ''' Answering No changes nothing. Answering Yes clears the fields, so the getters return 0 and
    ''' Nothing, and closes the form.
    ''' </summary>
    Private Sub Cancel()
        If MessageBox.Show("Are you sure you wish to cancel?", "Cancel?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            patient_id = Nothing
            first_name = Nothing
            last_name = Nothing
            Me.Close()
        End If
    End Sub


    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        BackClick()
        btnPrev.Enabled = False

    End Sub

    ''' <summary>
    ''' Clicking an empty mask puts the caret just after the opening parenthesis, so typing starts
    ''' at the first digit wherever the click landed.
    ''' </summary>
    Private Sub txtPhone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone.Click
        If txtPhone.Text = "(___) ___-____" Then
            txtPhone.Focus()
            txtPhone.Select(1, 0)
        End If
    End Sub

    ''' <summary>
    ''' Same caret placement as txtPhone_Click, for the mobile number.
    ''' </summary>
    Private Sub txtMobile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobile.Click
        If txtMobile.Text = "(___) ___-____" Then
            txtMobile.Focus()
            txtMobile.Select(1, 0)
        End If
    End Sub
End Class
