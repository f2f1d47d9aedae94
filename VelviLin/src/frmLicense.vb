' Lets the user view and register a product licence. On load it shows the expiry, licensee and
' licence number from the shared system configuration and fills the contact fields from LICENSEE
' records in the system-information table. Register checks the required fields and the e-mail,
' saves the trimmed values back to those records, then sends the contact details with machine and
' database identifiers to the web registration service. The returned number becomes the licence
' ID, and a positive one is thanked and may open a welcome page. The contact structure is shared
' between loading, saving and sending.
Option Strict On
Option Explicit On

Imports ADODB
Imports System.Text.RegularExpressions


Public Class frmLicense


    ''' <summary>
    ''' Supplied by the caller and used throughout for licence data, the database connection, the
    ''' current user and the identifiers sent when registering.
    ''' </summary>
    Private mSystemConfiguration As cSystemConfiguration
    ''' <summary>
    ''' True when the form is shown as the first-run registration step; it sets the default button
    ''' and whether a finished registration closes the form with OK.
    ''' </summary>
    Private mInitialRun As Boolean
    ''' <summary>
    ''' Holds the contact details between the database reads on load, the form edits and the web
    ''' registration call.
    ''' </summary>
    Private mContactInfo As cSSTWeb.ContactInfo
    Private Sub frmLicense_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetupForm()

    End Sub


    Public Sub New(ByRef SysConfig As cSystemConfiguration, ByVal initialRun As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mSystemConfiguration = SysConfig
        mInitialRun = initialRun
        ' On a first run Enter triggers registration; otherwise the cancel button is relabelled
        ' because it only dismisses the form.
        If mInitialRun Then
            Me.AcceptButton = Me.RegisterButton
        Else
            Me.CancelButton.Text = "Close"
        End If

    End Sub

    Private Sub SetupForm()

        ' The time is written as four digits with a trailing z, so 09:05 shows as 0905z, followed
        ' by the day, short month name and year.
        ExpireDateLabel.Text = "This License Expires: " & mSystemConfiguration.DropDead.ToString("HHmm") & "z " & mSystemConfiguration.DropDead.ToString("dd-MMM-yyyy")
        RegisteredToTextBox.Text = mSystemConfiguration.Licensee
        LicenseIDLabel.Text = "License Number: " & mSystemConfiguration.LicenseID

        ' Each call passes a contact member by reference, so a key with no stored record leaves
        ' that member as an empty string rather than stale text.
        ReadSystemInfoRecord("LICENSEE", "COMPANY_NAME", mContactInfo.CompanyName)
        ReadSystemInfoRecord("LICENSEE", "FIRST_NAME", mContactInfo.FirstName)
        ReadSystemInfoRecord("LICENSEE", "LAST_NAME", mContactInfo.LastName)
        ReadSystemInfoRecord("LICENSEE", "ADDRESS_1", mContactInfo.AddressLine1)
        ReadSystemInfoRecord("LICENSEE", "ADDRESS_2", mContactInfo.AddressLine2)
        ReadSystemInfoRecord("LICENSEE", "ADDRESS_3", mContactInfo.AddressLine3)
        ReadSystemInfoRecord("LICENSEE", "E_MAIL", mContactInfo.EMail)
        ReadSystemInfoRecord("LICENSEE", "CITY", mContactInfo.City)
        ReadSystemInfoRecord("LICENSEE", "STATE", mContactInfo.State)
        ReadSystemInfoRecord("LICENSEE", "POSTAL_CODE", mContactInfo.PostalCode)
        ReadSystemInfoRecord("LICENSEE", "COUNTRY", mContactInfo.Country)
        ReadSystemInfoRecord("LICENSEE", "PHONE_NUMBER", mContactInfo.PhoneNumber)


        FirstNameTextBox.Text = mContactInfo.FirstName
        LastNameTextBox.Text = mContactInfo.LastName
        CompanyNameTextBox.Text = mContactInfo.CompanyName
        AddressLine1TextBox.Text = mContactInfo.AddressLine1
        AddressLine2TextBox.Text = mContactInfo.AddressLine2
        AddressLine3TextBox.Text = mContactInfo.AddressLine3
        CityTextBox.Text = mContactInfo.City
        StateTextBox.Text = mContactInfo.State
        PostalCodeTextBox.Text = mContactInfo.PostalCode
        CountryTextBox.Text = mContactInfo.Country
        EMailAddressTextBox.Text = mContactInfo.EMail
        PhoneNumberTextBox.Text = mContactInfo.PhoneNumber

        SetupSecurity()

    End Sub

    Private Sub SetupSecurity()

        If Not mSystemConfiguration.SystemUser.Allow(cSecurityFeature.Feature.Configuration, cSystemUser.Rights.Write) Then
        End If


    End Sub


    Private Sub ActivationKeyTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim NewDate As DateTime
        If Not IsNothing(NewDate) Then
            ExpireDateLabel.Text = "This License Expires: " & CStr(mSystemConfiguration.DropDead)
        Else
            ExpireDateLabel.Text = "Invalid License Key"
        End If
    End Sub


    ''' <summary>
    ''' Validation stops at the first problem, restoring the default cursor before leaving, so the
    ''' order of these checks decides which field gets focus and a message first.
    ''' </summary>
    Private Sub RegisterButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterButton.Click
        Dim RegistrationNumber As Long
        Me.Cursor = Cursors.WaitCursor
        If IsMissing(CompanyNameTextBox) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If IsMissing(AddressLine1TextBox) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If IsMissing(CityTextBox) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If IsMissing(StateTextBox) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If IsMissing(PostalCodeTextBox) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If IsMissing(EMailAddressTextBox) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If IsMissing(FirstNameTextBox) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If IsMissing(LastNameTextBox) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If IsMissing(PhoneNumberTextBox) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If IsMissing(CountryTextBox) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Runs only after every required field is non-blank, so an empty e-mail gets the
        ' required-field message rather than this one.
        If Not isValidEmail(EMailAddressTextBox.Text) Then
            Me.Cursor = Cursors.Default
            MsgBox("A valid e-mail is required.")
            EMailAddressTextBox.Focus()
            Exit Sub
        End If
        ' Values are trimmed before saving and sending, so surrounding spaces never reach the
        ' database or the service.
        mContactInfo.FirstName = Trim(FirstNameTextBox.Text)
        mContactInfo.LastName = Trim(LastNameTextBox.Text)
        mContactInfo.CompanyName = Trim(CompanyNameTextBox.Text)
        mContactInfo.AddressLine1 = Trim(AddressLine1TextBox.Text)
        mContactInfo.AddressLine2 = Trim(AddressLine2TextBox.Text)
        mContactInfo.AddressLine3 = Trim(AddressLine3TextBox.Text)
        mContactInfo.City = Trim(CityTextBox.Text)
        mContactInfo.State = Trim(StateTextBox.Text)
        mContactInfo.PostalCode = Trim(PostalCodeTextBox.Text)
        mContactInfo.Country = Trim(CountryTextBox.Text)
        mContactInfo.EMail = Trim(EMailAddressTextBox.Text)
        mContactInfo.PhoneNumber = Trim(PhoneNumberTextBox.Text)

        ' Blank optional fields such as the second and third address lines are skipped by the
        ' update, so any value already stored for them stays in the database.
        UpdateSystemInfoRecord("LICENSEE", "COMPANY_NAME", mContactInfo.CompanyName)
        UpdateSystemInfoRecord("LICENSEE", "FIRST_NAME", mContactInfo.FirstName)
        UpdateSystemInfoRecord("LICENSEE", "LAST_NAME", mContactInfo.LastName)
        UpdateSystemInfoRecord("LICENSEE", "ADDRESS_1", mContactInfo.AddressLine1)
        UpdateSystemInfoRecord("LICENSEE", "ADDRESS_2", mContactInfo.AddressLine2)
        UpdateSystemInfoRecord("LICENSEE", "ADDRESS_3", mContactInfo.AddressLine3)
        UpdateSystemInfoRecord("LICENSEE", "E_MAIL", mContactInfo.EMail)
        UpdateSystemInfoRecord("LICENSEE", "CITY", mContactInfo.City)
        UpdateSystemInfoRecord("LICENSEE", "STATE", mContactInfo.State)
        UpdateSystemInfoRecord("LICENSEE", "POSTAL_CODE", mContactInfo.PostalCode)
        UpdateSystemInfoRecord("LICENSEE", "COUNTRY", mContactInfo.Country)
        UpdateSystemInfoRecord("LICENSEE", "PHONE_NUMBER", mContactInfo.PhoneNumber)


        Dim WebRegister As New cSSTWeb(mSystemConfiguration)
        Try
            ' Identifiers come from the licence's network adapter and Windows volume serial plus
            ' the database ID, together with the product name and version.
            RegistrationNumber = WebRegister.RegisterWorkstation(mContactInfo, mSystemConfiguration.Lic.WMI.MACAddress, mSystemConfiguration.Lic.WindowsVolSN, mSystemConfiguration.DatabaseID, Application.ProductName, Application.ProductVersion)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Name-resolution and connection failures are recognised by their message text and
            ' turned into one connectivity hint; any other error text is shown as it is, and the
            ' form closes either way.
            If InStr(ex.Message, "The remote name could not be resolved") > 0 Then
                MsgBox("You need to be connected to the Internet in order to register.  If you are connected you may need to adjust your firewall settings.")
            ElseIf InStr(ex.Message, "Unable to connect to the remote server") > 0 Then
                MsgBox("You need to be connected to the Internet in order to register.  If you are connected you may need to adjust your firewall settings.")
            Else
                MsgBox(ex.Message)
            End If
            Me.Close()
            Exit Sub
        End Try


        ' Stored before the check below, so a zero or negative result also becomes the licence ID.
        mSystemConfiguration.LicenseID = CStr(RegistrationNumber)


        If RegistrationNumber > 0 Then
            MsgBox("Thank you for registering " & Application.ProductName & ".", MsgBoxStyle.Information)

            'show webpage with additional info if available
            Dim HTMLFile As String = WebRegister.RegisterPopUp(mSystemConfiguration.Lic.WMI.MACAddress, mSystemConfiguration.Lic.WindowsVolSN, mSystemConfiguration.DatabaseID, Application.ProductName)
            ' An empty string from the service means there is no extra page to show.
            If HTMLFile <> "" Then
                Dim WebForm As New frmWeb(HTMLFile, "Welcome")
                WebForm.TopMost = True
                Dim result As DialogResult = WebForm.ShowDialog()
            End If

        End If

        ' Outside the first run the form stays open after registering, so the user can see the new
        ' details and close it.
        If mInitialRun Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Finds the section and key first so an existing record is updated in place; otherwise the
    ''' same object is given the section and key and saved as a new record.
    ''' </summary>
    Private Sub UpdateSystemInfoRecord(ByVal section As String, ByVal key As String, ByVal value As String)

        With mSystemConfiguration
            Dim myInfo As cSystemInformation = New cSystemInformation(.DatabaseConnection)

            ' An empty value causes no read or write at all, so this cannot be used to clear a
            ' stored value.
            If value = "" Then
                'do nothing
            Else
                If myInfo.ReadFromDatabase(section, key) = dcSystemInformation.ReadStatus.RecordFound Then
                    myInfo.Value = value
                Else
                    myInfo.Section = section
                    myInfo.Key = key
                    myInfo.Value = value
                End If
                myInfo.SaveToDatabase()
            End If
        End With

    End Sub

    ''' <summary>
    ''' A fresh information object is built on the configuration's connection for each lookup.
    ''' </summary>
    Private Sub ReadSystemInfoRecord(ByVal section As String, ByVal key As String, ByRef value As String)

        With mSystemConfiguration
            Dim myInfo As cSystemInformation = New cSystemInformation(.DatabaseConnection)

            If myInfo.ReadFromDatabase(section, key) = dcSystemInformation.ReadStatus.RecordFound Then
                value = myInfo.Value
            Else
                value = ""
            End If
        End With

    End Sub

    Public Function isValidEmail(ByVal myEmail As Object) As Boolean
        ' Both the part before the @ and the domain part before the last dot need at least two
        ' characters, starting with a letter and ending with a letter or digit, and the final
        ' suffix needs at least two letters. A single-character name before the @ is therefore
        ' rejected.
        Const myPat As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim myReg As New System.Text.RegularExpressions.Regex(myPat, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Return myReg.IsMatch(CStr(myEmail))
    End Function

    ''' <summary>
    ''' The message shows the control's own Name, for example CityTextBox is required, and focus
    ''' moves to that box so the user can correct it.
    ''' </summary>
    Private Function IsMissing(ByRef txtBox As TextBox) As Boolean
        If Trim(txtBox.Text) = "" Then

            MsgBox(txtBox.Name & " is required.", MsgBoxStyle.Information)
            txtBox.Focus()
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reformats the number as soon as the user leaves the box, so the saved and sent value is
    ''' already in the formatted layout.
    ''' </summary>
    Private Sub PhoneNumberTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PhoneNumberTextBox.Leave
        PhoneNumberTextBox.Text = FormatPhoneNumber(PhoneNumberTextBox.Text)
    End Sub

    ''' <summary>
    ''' Writes a ten-digit number as (555) 010-0100 and a seven-digit one as 010-0100; anything else
    ''' is left as typed.
    ''' </summary>
    Private Function FormatPhoneNumber(ByVal number As String) As String
        ' All non-digits are removed before counting, so an entry with a leading country code such
        ' as 1 555 010 0100 has eleven digits and is returned exactly as typed.
        Dim digits As String = System.Text.RegularExpressions.Regex.Replace(number, "[^0-9]", "")
        If digits.Length = 10 Then
            Return "(" & digits.Substring(0, 3) & ") " & digits.Substring(3, 3) & "-" & digits.Substring(6)
        ElseIf digits.Length = 7 Then
            Return digits.Substring(0, 3) & "-" & digits.Substring(3)
        End If
        Return number
    End Function
End Class
