Imports System.Security.Principal
Imports ADODB
Imports Microsoft
Imports Microsoft.Win32

Public Class frmLogin
    Inherits Form
#Region "Declarations"
    Private mSystemConfiguration As cSystemConfiguration
    Private SecurityMode As Integer = 0
#End Region

#Region "Load"

    ''' <summary>
    ''' Reads the SECURITY/SECURITY_MODE setting once, when the form is built, and SecurityTest acts
    ''' on that value. A found record is converted to Integer. Any read status other than
    ''' RecordFound or NoRecord leaves the field at its declared 0, the anonymous mode.
    ''' </summary>
    Public Sub New(ByRef systemconfiguration As cSystemConfiguration)
        MyBase.New

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mSystemConfiguration = systemconfiguration
        With mSystemConfiguration
            Dim ReadStatus As dcSystemInformation.ReadStatus
            Dim SystemInfo As cSystemInformation
            SystemInfo = New cSystemInformation(.DatabaseConnection)
            ReadStatus = SystemInfo.ReadFromDatabase("SECURITY", "SECURITY_MODE")

            If ReadStatus = dcSystemInformation.ReadStatus.RecordFound Then
                SecurityMode = CType(SystemInfo.Value, Integer)
            ElseIf ReadStatus = dcSystemInformation.ReadStatus.NoRecord Then
                SecurityMode = 0
            End If
        End With

    End Sub

    ''' <summary>
    ''' Builds the form and runs SecurityTest. In modes 0 and 2 SecurityTest sets DialogResult
    ''' itself without showing the window. In mode 1 the modal dialog sets it. Every result except
    ''' Yes is reported to the caller as No.
    ''' </summary>
    Public Shared Function TryLogin(ByRef systemconfiguration As cSystemConfiguration) As DialogResult
        Dim LoginForm As frmLogin
        LoginForm = New frmLogin(systemconfiguration)
        LoginForm.SecurityTest()
        ' Closing the window, like Cancel, logs nobody in.
        TryLogin = If(LoginForm.DialogResult = Windows.Forms.DialogResult.Yes, Windows.Forms.DialogResult.Yes, Windows.Forms.DialogResult.No)
    End Function

    ''' <summary>
    ''' Mode 0 logs in anonymously with UserID -1. Mode 1 shows the password dialog. Mode 2 matches
    ''' the Windows account against SystemUser by name and domain. Any other value is refused with
    ''' No.
    ''' </summary>
    Private Sub SecurityTest()
        If SecurityMode = 0 Then
            mSystemConfiguration.SystemUser.UserID = -1
            mSystemConfiguration.SystemUser.AnonymousMode = True

            DialogResult = Windows.Forms.DialogResult.Yes
            Close()
        ElseIf SecurityMode = 1 Then
            TopMost = True
            ShowDialog()
        ElseIf SecurityMode = 2 Then
            Dim WinLoginID As String
            Dim WinDomain As String
            Dim rs As Recordset
            WinLoginID = UCase(Mid(My.User.Name, My.User.Name.LastIndexOf("\") + 2))
            WinDomain = UCase(Mid(My.User.Name, 1, My.User.Name.LastIndexOf("\")))
            rs = New Recordset
            rs.Open(selLoginWithDomain(WinLoginID, WinDomain), mSystemConfiguration.DatabaseConnection)
            If Not rs.EOF Then
                ' The matched user is loaded into the shared SystemUser, given a UTC last-login
                ' stamp and saved before the form reports Yes.
                mSystemConfiguration.SystemUser.ReadFromDatabase(CType(rs.Fields("UserID").Value, Long))
                mSystemConfiguration.SystemUser.LastLogin = Date.UtcNow
                mSystemConfiguration.SystemUser.SaveToDatabase()

                DialogResult = Windows.Forms.DialogResult.Yes
                rs.Close()
                rs = Nothing
            Else
                rs.Close()
                rs = Nothing
                ' With no account for this Windows login, the outcome of the offer to create one
                ' becomes the login result.
                DialogResult = CreateNewUser()
            End If
            Close()
        Else
            MsgBox("Illegal security mode.")
            DialogResult = Windows.Forms.DialogResult.No
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Pre-fills the user name remembered by RegisterLastUser under HKCU. OpenSubKey returns
    ''' Nothing when the Configuration key is missing, so the GetValue call then fails. That failure
    ''' lands in the Catch and leaves the box blank.
    ''' </summary>
    Private Sub LoginForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim RegUserApp As Microsoft.Win32.RegistryKey
            Dim RegConfiguration As Microsoft.Win32.RegistryKey
            Dim LastUser As String
            RegUserApp = Registry.CurrentUser.CreateSubKey("SMS\" & My.Application.Info.AssemblyName)
            RegConfiguration = RegUserApp.OpenSubKey("Configuration")
            LastUser = CType(RegConfiguration.GetValue("LastUser", ""), String)
            UsernameTextBox.Text = LastUser
        Catch ex As Exception
            'Not a critical error, if the read fails, then leave it blank...
        End Try
        ' Once a name has been restored, the username box gets tab index 11, which changes its
        ' place in the tab order.
        If Not String.IsNullOrEmpty(UsernameTextBox.Text) Then UsernameTextBox.TabIndex = 11
    End Sub

#End Region

#Region "Control Methods"
    ''' <summary>
    ''' Tries name plus encrypted password first, then the name alone to tell a wrong password from
    ''' an unknown user. An unknown user is offered creation. An empty password box leaves Password
    ''' empty, which selLoginWithPassword turns into an IS NULL test.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim rs As Recordset
        Dim DES As DESEncryption
        Dim Password As String = ""
        Dim PasswordBuffer As Byte()
        Dim DialogReturn As DialogResult
        If Not String.IsNullOrEmpty(PasswordTextBox.Text) Then
            DES = New DESEncryption
            ' The typed password is encrypted with DESEncryption and Base64-encoded. The stored
            ' Password column is compared against that encoded form.
            PasswordBuffer = DES.Encrypt(PasswordTextBox.Text)
            Password = Convert.ToBase64String(PasswordBuffer)
        End If

        rs = New Recordset
        ' The name is uppercased for this query, while the name-only query below uses the text as
        ' typed.
        rs.Open(selLoginWithPassword(UCase(UsernameTextBox.Text), Password), mSystemConfiguration.DatabaseConnection)
        If rs.EOF Then
            rs.Close()
            rs.Open(selSystemUserWithNameOnly(UsernameTextBox.Text), mSystemConfiguration.DatabaseConnection)
            If rs.EOF Then
                DialogReturn = CreateNewUser()
                If DialogReturn = Windows.Forms.DialogResult.Yes Then
                    ' Setting DialogResult on a modal form closes it, so no Close call is needed
                    ' on this path.
                    DialogResult = Windows.Forms.DialogResult.Yes
                    RegisterLastUser(UsernameTextBox.Text)

                Else
                    PasswordTextBox.Focus()
                    PasswordTextBox.SelectAll()
                End If
            Else
                MsgBox("The password is not correct.")
                PasswordTextBox.Focus()
                PasswordTextBox.SelectAll()
            End If
            rs.Close()
            rs = Nothing
        Else
            ' Success path: the shared SystemUser is loaded, stamped with the UTC login time and
            ' saved. The name is then remembered for the next start.
            mSystemConfiguration.SystemUser.ReadFromDatabase(CType(rs.Fields("UserID").Value, Long))
            mSystemConfiguration.SystemUser.LastLogin = Date.UtcNow
            mSystemConfiguration.SystemUser.SaveToDatabase()

            rs.Close()
            rs = Nothing
            RegisterLastUser(UsernameTextBox.Text)
            DialogResult = Windows.Forms.DialogResult.Yes
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Offers to create a missing user and returns Yes only when the user was created and a group
    ''' membership was saved. Without the SECURITY/NEW_USER_DEFAULT_GRP setting it returns No
    ''' without asking. That setting's Value is the default group's name.
    ''' </summary>
    Private Function CreateNewUser() As DialogResult
        With mSystemConfiguration

            Dim ReadStatus As dcSystemInformation.ReadStatus
            Dim SystemInfo As cSystemInformation
            SystemInfo = New cSystemInformation(.DatabaseConnection)
            ReadStatus = SystemInfo.ReadFromDatabase("SECURITY", "NEW_USER_DEFAULT_GRP")

            If ReadStatus = dcSystemInformation.ReadStatus.RecordFound Then
                If MsgBox("User not found.  Do you want to create it?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Return Windows.Forms.DialogResult.No
                Try
                    Dim CreateUser As frmNewSystemUser
                    Dim WinLoginID As String
                    Dim WinDomain As String

                    'Open up the new user form, pass it the mSystemConfiguration object, and view it 
                    CreateUser = New frmNewSystemUser(mSystemConfiguration)

                    ' In mode 1 the typed name is prefilled, uppercased, and stays editable. In
                    ' mode 2 the Windows login and domain are split as in SecurityTest and locked
                    ' so the new account matches selLoginWithDomain.
                    If SecurityMode = 1 Then
                        'Populate the name with the current logon
                        CreateUser.txtName.Text = UCase(UsernameTextBox.Text)
                    ElseIf SecurityMode = 2 Then
                        WinLoginID = UCase(Mid(My.User.Name, My.User.Name.LastIndexOf("\") + 2))
                        WinDomain = UCase(Mid(My.User.Name, 1, My.User.Name.LastIndexOf("\")))
                        'and readonly the text
                        CreateUser.txtName.Text = WinLoginID
                        CreateUser.txtSecType.Text = WinDomain
                        CreateUser.txtName.ReadOnly = True
                        CreateUser.txtSecType.ReadOnly = True
                    End If

                    CreateUser.txtFullName.Focus()
                    CreateUser.ShowDialog()

                    ' A UserID still at -1 after the dialog closes is treated as "no user
                    ' created".
                    If CreateUser.User.UserID = -1 Then Return Windows.Forms.DialogResult.No
                    'Set the userID for all the screens
                    mSystemConfiguration.SystemUser.UserID = CreateUser.User.UserID
                    ' The username box takes the new user's name, so OK_Click stores that name
                    ' through RegisterLastUser.
                    Me.UsernameTextBox.Text = CreateUser.User.Name

                    'Get the default security group to create
                    Dim SecurityGroupID As Long = -1
                    Dim rs As Recordset
                    rs = New Recordset
                    ' The group is looked up by the name stored in the setting. If no group has
                    ' that name, SecurityGroupID stays -1, and that is the value saved in the
                    ' membership.
                    rs.Open(selSecurityGroupWithName(SystemInfo.Value), mSystemConfiguration.DatabaseConnection)
                    If Not rs.EOF Then
                        SecurityGroupID = CType(rs.Fields("SecurityGroupID").Value, Long)
                    End If
                    rs.Close()
                    rs = Nothing

                    Dim SecurityGroupMembership As cSecurityGroupMembership
                    SecurityGroupMembership = New cSecurityGroupMembership(mSystemConfiguration.DatabaseConnection)
                    SecurityGroupMembership.UserID = CreateUser.User.UserID
                    SecurityGroupMembership.SecurityGroupID = SecurityGroupID
                    SecurityGroupMembership.SaveToDatabase()

                    Return Windows.Forms.DialogResult.Yes

                Catch ex As Exception
                    ' Any exception from the creation dialog, the group lookup or the membership
                    ' save ends here and reports No.
                    MsgBox("Could not create user.")
                    Return Windows.Forms.DialogResult.No
                End Try
            Else
                'One reason we could get here is if the user accidentally deleted the default user group from the new installation
                Return Windows.Forms.DialogResult.No
            End If
        End With
    End Function

    ''' <summary>
    ''' CreateSubKey opens or creates both keys, so this works even on the first run, when
    ''' LoginForm_Load found nothing. The name is stored uppercased. Errors are shown to the user
    ''' rather than ignored.
    ''' </summary>
    Private Sub RegisterLastUser(ByVal user As String)
        Try
            Dim RegUserApp As Microsoft.Win32.RegistryKey
            Dim RegConfiguration As Microsoft.Win32.RegistryKey
            RegUserApp = Registry.CurrentUser.CreateSubKey("SMS\" & My.Application.Info.AssemblyName)
            RegConfiguration = RegUserApp.CreateSubKey("Configuration")
            RegConfiguration.SetValue("LastUser", UCase(user), Microsoft.Win32.RegistryValueKind.String)
            RegConfiguration.Close()
            RegUserApp.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Cancel reports No. TryLogin would map any non-Yes result to No anyway.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel.Click
        DialogResult = Windows.Forms.DialogResult.No
        Close()
    End Sub
#End Region

#Region "SQL"
    ''' <summary>
    ''' Matches only accounts with no domain, which are the password-based accounts of mode 1.
    ''' Doubling each single quote keeps the value inside its literal. For example, a'b becomes
    ''' 'a''b'.
    ''' </summary>
    Private Function selSystemUserWithNameOnly(ByVal UserName As String) As String
        Dim strSQL As String

        strSQL = "SELECT UserID" & ControlChars.NewLine
        strSQL = strSQL & "FROM SystemUser" & ControlChars.NewLine

        strSQL = strSQL & "WHERE SystemUser.Name='" & Replace(UserName, "'", "''") & "'" & ControlChars.NewLine

        strSQL = strSQL & "AND SystemUser.Domain IS NULL" & ControlChars.NewLine

        Return strSQL
    End Function

    ''' <summary>
    ''' Matches a Windows account by its uppercased login name and domain. Quotes are doubled as in
    ''' the other builders.
    ''' </summary>
    Private Function selLoginWithDomain(ByVal UserName As String, ByVal Domain As String) As String
        Dim strSQL As String

        strSQL = "SELECT UserID" & ControlChars.NewLine
        strSQL = strSQL & "FROM SystemUser" & ControlChars.NewLine

        strSQL = strSQL & "WHERE SystemUser.Name='" & Replace(UserName, "'", "''") & "'" & ControlChars.NewLine

        strSQL = strSQL & "AND SystemUser.Domain='" & Replace(Domain, "'", "''") & "'" & ControlChars.NewLine

        Return strSQL
    End Function

    ''' <summary>
    ''' Restricted to domain-less accounts. An empty Password matches a NULL column rather than an
    ''' empty string, so accounts without a password can log in with a blank box.
    ''' </summary>
    Private Function selLoginWithPassword(ByVal UserName As String, ByVal Password As String) As String
        Dim strSQL As String

        strSQL = "SELECT UserID" & ControlChars.NewLine
        strSQL = strSQL & "FROM SystemUser" & ControlChars.NewLine

        strSQL = strSQL & "WHERE SystemUser.Name='" & Replace(UserName, "'", "''") & "'" & ControlChars.NewLine

        strSQL = strSQL & "AND SystemUser.Domain IS NULL" & ControlChars.NewLine
        If String.IsNullOrEmpty(Password) Then
            strSQL = strSQL & "AND SystemUser.Password IS NULL" & ControlChars.NewLine
        Else
            strSQL = strSQL & "AND SystemUser.Password='" & Replace(Password, "'", "''") & "'" & ControlChars.NewLine
        End If

        Return strSQL
    End Function

    ''' <summary>
    ''' Looks up a group's ID by its exact name. Quotes are doubled as in the other builders.
    ''' </summary>
    Private Function selSecurityGroupWithName(ByVal GroupName As String) As String
        Dim strSQL As String

        strSQL = "SELECT SecurityGroupID" & ControlChars.NewLine
        strSQL = strSQL & "FROM SecurityGroup" & ControlChars.NewLine

        strSQL = strSQL & "WHERE SecurityGroup.Name='" & Replace(GroupName, "'", "''") & "'" & ControlChars.NewLine

        Return strSQL
    End Function
#End Region

    Private Sub UsernameLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsernameLabel.Click

    End Sub

    ''' <summary>
    ''' A right-click with Shift held opens the countersign dialog. Once it is confirmed, an
    ''' existing SECURITY_MODE record is set to 0, the anonymous mode. The application then exits,
    ''' because the mode is read only when the login form is built.
    ''' </summary>
    Private Sub UsernameLabel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UsernameLabel.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If My.Computer.Keyboard.ShiftKeyDown Then
                Dim Countersign As frmCountersign
                Dim SystemInfo As cSystemInformation
                Countersign = New frmCountersign
                If Countersign.ShowDialog = Windows.Forms.DialogResult.OK Then
                    With mSystemConfiguration
                        Dim ReadStatus As dcSystemInformation.ReadStatus
                        SystemInfo = New cSystemInformation(.DatabaseConnection)
                        ReadStatus = SystemInfo.ReadFromDatabase("SECURITY", "SECURITY_MODE")
                        If ReadStatus = dcSystemInformation.ReadStatus.RecordFound Then
                            'Fix it
                            SystemInfo.Value = 0
                            ' The exit and message happen only when the save reports that an
                            ' existing record was updated.
                            If SystemInfo.SaveToDatabase = dcSystemInformation.SaveStatus.ExistingRecordSave Then
                                MsgBox("The security mode has been changed.  The system will have to be restarted.")
                                Application.Exit()
                            End If
                        End If
                    End With
                End If
            End If
        End If
    End Sub
End Class
