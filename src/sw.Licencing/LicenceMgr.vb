Imports System.Data.SqlClient
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper

Namespace Global.sw.Licencing

    ''' <summary>
    ''' Holds the installation's details as read from the first row of table licence.
    ''' UpdateLicenceKey writes the same fields back and sends them to the licence server.
    ''' </summary>
    Public Class LicenceInfoData
        ''' <summary>
        ''' When table licence has no rows, the constructor assigns none of these, so they stay
        ''' Nothing.
        ''' </summary>
        Public ProviderName, FirstName, LastName, Address1, Address2, City, State, Zip, Phone, Email As String
        ' Empty unless the licence server accepts the stored key.
        Public LicenceType As String = ""
        ' Whether the licence server accepts the stored key.
        Public ValidateKey As Boolean
    End Class

    ''' <summary>
    ''' The installation's licence: the details stored in table licence, checked with the licence
    ''' server.
    ''' </summary>
    Public Class LicenceMgr

        ''' <summary>
        ''' Callers change these fields and then call UpdateLicenceKey to save them. Its ValidateKey
        ''' is the only input to IsLicensed.
        ''' </summary>
        Public LicenceInfo As New LicenceInfoData
        ''' <summary>
        ''' Holds the key read from the table or the last one the server granted. Empty means none,
        ''' which GetLicenseStatus reports as Not registered.
        ''' </summary>
        Private _licenceKey As String = ""

        Public Sub New()
            Dim storedType As String = ""
            ' Only the first row returned is read, so the table is treated as holding a single
            ' licence.
            Dim dr As SqlDataReader = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, _
                "select provider_name, first_name, last_name, address_1, address_2, city, state, zip, phone, email, licence_type, licence_key from licence")
            With LicenceInfo
                If dr.Read Then
                    .ProviderName = swglobals.sNullToEmpty(dr("provider_name"))
                    .FirstName = swglobals.sNullToEmpty(dr("first_name"))
                    .LastName = swglobals.sNullToEmpty(dr("last_name"))
                    .Address1 = swglobals.sNullToEmpty(dr("address_1"))
                    .Address2 = swglobals.sNullToEmpty(dr("address_2"))
                    .City = swglobals.sNullToEmpty(dr("city"))
                    .State = swglobals.sNullToEmpty(dr("state"))
                    .Zip = swglobals.sNullToEmpty(dr("zip"))
                    .Phone = swglobals.sNullToEmpty(dr("phone"))
                    .Email = swglobals.sNullToEmpty(dr("email"))
                    storedType = swglobals.sNullToEmpty(dr("licence_type")).Trim
                    _licenceKey = swglobals.sNullToEmpty(dr("licence_key")).Trim
                End If
                dr.Close()
                ' AndAlso skips ValidateLicense for an empty key, leaving ValidateKey False.
                ' Otherwise the key is checked together with the first name, last name, first
                ' address line and swglobals.gsDBServer.
                .ValidateKey = _licenceKey <> "" AndAlso swglobals.ValidateLicense(.FirstName, .LastName, .Address1, _licenceKey, swglobals.gsDBServer)
                ' The stored type counts only with a key the server accepts.
                If .ValidateKey Then .LicenceType = storedType
            End With
        End Sub

        Public Function IsLicensed() As Boolean
            Return LicenceInfo.ValidateKey
        End Function

        ''' <summary>
        ''' The cases are tried in order. An accepted key with stored type X gives Licensed (X), no
        ''' key gives Not registered, and a rejected key gives Licence key not valid.
        ''' </summary>
        Public Function GetLicenseStatus() As String
            If LicenceInfo.ValidateKey Then Return "Licensed (" & LicenceInfo.LicenceType & ")"
            If _licenceKey = "" Then Return "Not registered"
            Return "Licence key not valid"
        End Function

        ''' <summary>
        ''' Saves the details in LicenceInfo and, when requestKey is set, asks the licence server for
        ''' a key; a refusal raises an exception.
        ''' </summary>
        Public Sub UpdateLicenceKey(ByVal requestKey As Boolean)
            ' The details are saved before the request, so they stay saved even when the server
            ' refuses and the exception below is raised.
            SaveDetails()
            If Not requestKey Then Exit Sub
            With LicenceInfo
                Dim key As String = New Global.LicenceServer.LicenceServerClient().RequestKey(.ProviderName, .FirstName, .LastName, .Address1, .Address2, .City, .State, .Zip, .Phone, .Email)
                ' The exception is thrown before the key, _licenceKey or ValidateKey change, so a
                ' refusal leaves the previous licence state in place.
                If key = "" Then Throw New ApplicationException("The licence server refused the key request.")
                ' The granted key is stored before it is checked, so a key that fails
                ' ValidateLicense is still kept. LicenceType is not changed here.
                swglobals.UpdateLicense(key)
                _licenceKey = key
                .ValidateKey = swglobals.ValidateLicense(.FirstName, .LastName, .Address1, key, swglobals.gsDBServer)
            End With
        End Sub

        ''' <summary>
        ''' The update has no where clause, so it rewrites every row. The insert runs only when the
        ''' update reports zero rows, so the first save creates the row. The licence_key and
        ''' licence_type columns are never written here.
        ''' </summary>
        Private Sub SaveDetails()
            Dim sql As String = "update licence set provider_name = @provider_name, first_name = @first_name, last_name = @last_name, address_1 = @address_1, " & _
                "address_2 = @address_2, city = @city, state = @state, zip = @zip, phone = @phone, email = @email"
            If dbHelper.ExecuteNonQuery(swglobals.gDBConnection1, CommandType.Text, sql, Parameters()) = 0 Then
                sql = "insert into licence (provider_name, first_name, last_name, address_1, address_2, city, state, zip, phone, email) " & _
                    "values (@provider_name, @first_name, @last_name, @address_1, @address_2, @city, @state, @zip, @phone, @email)"
                dbHelper.ExecuteNonQuery(swglobals.gDBConnection1, CommandType.Text, sql, Parameters())
            End If
        End Sub

        ''' <summary>
        ''' This is called once per statement, so the update and the insert each get their own
        ''' SqlParameter objects. ADO.NET will not add a parameter that another command's collection
        ''' already holds.
        ''' </summary>
        Private Function Parameters() As SqlParameter()
            With LicenceInfo
                Return New SqlParameter() {New SqlParameter("@provider_name", .ProviderName), New SqlParameter("@first_name", .FirstName), _
                    New SqlParameter("@last_name", .LastName), New SqlParameter("@address_1", .Address1), New SqlParameter("@address_2", .Address2), _
                    New SqlParameter("@city", .City), New SqlParameter("@state", .State), New SqlParameter("@zip", .Zip), _
                    New SqlParameter("@phone", .Phone), New SqlParameter("@email", .Email)}
            End With
        End Function

    End Class

End Namespace
