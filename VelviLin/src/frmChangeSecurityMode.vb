''' <summary>
''' Lets a user with user-management rights view or change the stored security mode: None, Password
''' or Domain. The constructor fills the notice text, applies rights checks, reads the current mode
''' from the SECURITY/SECURITY_MODE system information record and builds the mode list. Domain is
''' offered only when the machine is in a domain or Domain is already the mode. On OK, choosing
''' Password or Domain first makes sure the current person has an account and adds it to the
''' Administrators group. The new mode is then saved and the application exits. Each combo index
''' equals its mode number, so the item order must stay None, Password, Domain.
''' </summary>
Public Class frmChangeSecurityMode
    Private mSystemConfiguration As cSystemConfiguration
    ''' <summary>
    ''' Mode number read from the database. It stays 0 when no record exists or the user lacks read
    ''' rights, and it also serves as the combo index.
    ''' </summary>
    Private CurrentSecurityMode As Integer = 0
    ''' <summary>
    ''' Created only after the read-rights check in SetupForm, and reused by the OK handler to save
    ''' the new mode.
    ''' </summary>
    Private SysInfo As cSystemInformation

    ''' <summary>
    ''' InitializeComponent must run before SetupForm, because SetupForm writes to the form's
    ''' controls.
    ''' </summary>
    Public Sub New(ByRef systemconfiguration As cSystemConfiguration)
        MyBase.New()
        InitializeComponent()
        mSystemConfiguration = systemconfiguration
        Call SetupForm()
    End Sub

    ''' <summary>
    ''' Also called again from the OK handler after an aborted or failed change, which resets the
    ''' combo to the stored mode.
    ''' </summary>
    Private Sub SetupForm()
        Dim Notice As String
        Dim ReadStatus As dcSystemInformation.ReadStatus

        'Notice
        Notice = "• None – The system doesn’t use any security.  Everybody that can access the system has administrator privileges.  "
        Notice = Notice & vbCr & vbCr
        Notice = Notice & "• Password – The system maintains its own set of users and passwords.  Each user will have to give a user name and password before accessing the system.  "
        Notice = Notice & vbCr & vbCr
        Notice = Notice & "• Domain – The system will match a Microsoft Windows Domain or Active Directory user to the systems user."
        Notice = Notice & "  This avoids a login to the system but still allows security.  This option is only available if the computer is on a Domain/Active Directory.  See you network administrator for more information.  "

        NoticeLabel.Text = Notice

        ' When called from the constructor the window handle does not exist yet, so SetupSecurity
        ' cannot close the form here. The Load handler repeats the check so that Close takes
        ' effect.
        Call SetupSecurity()

        ' Without read rights, the mode is never read and the combo is left empty.
        If Not mSystemConfiguration.SystemUser.Allow(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Read) Then
            Exit Sub
        End If

        SysInfo = New cSystemInformation(mSystemConfiguration.DatabaseConnection)
        ReadStatus = SysInfo.ReadFromDatabase("SECURITY", "SECURITY_MODE")

        If ReadStatus = dcSystemInformation.ReadStatus.RecordFound Then
            CurrentSecurityMode = SysInfo.Value
        End If

        Dim Mc As New System.Management.ManagementObject("Win32_ComputerSystem.Name='" & Environment.MachineName & "'")
        Mc.Get()
        ' In WMI's Win32_ComputerSystem, DomainRole 0 means a standalone workstation and 2 a
        ' standalone server. Any other value means the machine is a domain member or controller.
        Dim DomainRole As Integer = Mc("domainrole")
        ModeComboBox.Items.Clear()
        ModeComboBox.Items.Add("None")
        ModeComboBox.Items.Add("Password")
        ' For example, a standalone workstation (role 0) in mode 0 gets two items, while a domain
        ' member workstation (role 1) gets three. Keeping Domain when the mode is already 2
        ' ensures that index 2 exists for the assignment below.
        If CurrentSecurityMode = 2 Or ((DomainRole <> 0) And (DomainRole <> 2)) Then
            ModeComboBox.Items.Add("Domain")
        End If
        ModeComboBox.SelectedIndex = CurrentSecurityMode
    End Sub

    ''' <summary>
    ''' Missing read rights close the form once it has a handle. Missing full rights leave the form
    ''' view-only by disabling the combo.
    ''' </summary>
    Private Sub SetupSecurity()
        If Not mSystemConfiguration.SystemUser.Allow(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Read) Then
            If Me.IsHandleCreated Then Me.Close()
        End If
        If Not mSystemConfiguration.SystemUser.Allow(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Full) Then
            ModeComboBox.Enabled = False
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Maps any out-of-range index to None, for example -1 when nothing is selected.
        If ModeComboBox.SelectedIndex < 0 Or ModeComboBox.SelectedIndex > 2 Then
            ModeComboBox.SelectedIndex = 0
        End If

        ' If the selection matches the stored mode, the form closes with OK and writes nothing to
        ' the database.
        If Integer.Parse(CurrentSecurityMode) = ModeComboBox.SelectedIndex Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            Exit Sub
        End If

        Try
            ' SysResult decides the final step: OK saves the mode, Cancel reports the failure, and
            ' Abort or No only reset the form.
            Dim SysResult As DialogResult = DialogResult.OK
            If ModeComboBox.SelectedIndex = 0 Then
                Dim Result As MsgBoxResult
                Result = MsgBox("This will deactivate all security.  Do you want to proceed?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)
                If Result = MsgBoxResult.Ok Then
                    'We should turn off Security by setting the ID to -1
                    mSystemConfiguration.SystemUser.UserID = -1
                Else
                    SysResult = Windows.Forms.DialogResult.Abort
                End If
            Else
                Try
                    Dim User As String
                    Dim Domain As String
                    Dim Result As MsgBoxResult

                    If ModeComboBox.SelectedIndex = 1 Then
                        Result = MsgBox("In order to change the security mode, you must create a new user login, " & _
                                        "which will be given Administrator privileges." & Chr(13) & _
                                        "You will need to set up user accounts for all other users.  Do you want to continue?", _
                                        MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                        If Result <> MsgBoxResult.Yes Then
                            SysResult = DialogResult.Abort
                            ' Jumps to the ChangeMode label, skipping the administrator setup, so
                            ' the code below sees Abort.
                            GoTo ChangeMode
                        End If
                        SysResult = CreateNewPasswordUser()
                    ElseIf ModeComboBox.SelectedIndex = 2 Then
                        Result = MsgBox("In order to change the security mode, " & My.User.Name & " will be given Administrator privileges." & Chr(13) & _
                            "You will need to set up user accounts for all other users.  Do you want to continue?", _
                            MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)
                        If Result <> MsgBoxResult.Ok Then
                            SysResult = DialogResult.Abort
                            GoTo ChangeMode
                        End If

                        ' Splits My.User.Name at its last backslash: "DOM\USER1" gives the user
                        ' "USER1" and the domain "DOM". A name with no backslash makes the domain
                        ' length -1, which Mid rejects with an exception. That exception is
                        ' handled by the inner Catch as Cancel.
                        User = UCase$(Mid$(My.User.Name, My.User.Name.LastIndexOf("\") + 2))
                        Domain = UCase$(Mid$(My.User.Name, 1, My.User.Name.LastIndexOf("\")))
                        Dim rs As New ADODB.Recordset
                        ' An existing SystemUser row with this name and domain is reused instead
                        ' of creating a new account.
                        rs.Open(selSecurityWithDomain(User, Domain), mSystemConfiguration.DatabaseConnection)
                        If rs.EOF Then
                            SysResult = CreateNewDomainUser(User, Domain)
                        Else
                            mSystemConfiguration.SystemUser.UserID = CLng(rs.Fields("UserID").Value)
                            SysResult = Windows.Forms.DialogResult.OK
                        End If
                        rs.Close()
                        rs = Nothing
                    Else
                        SysResult = Windows.Forms.DialogResult.Cancel
                        GoTo ChangeMode
                    End If
                    ' Only on OK is the chosen user made an administrator and the user manager
                    ' opened, without waiting for it to close.
                    If SysResult = Windows.Forms.DialogResult.OK Then
                        SetAsAdministrator(mSystemConfiguration.SystemUser.UserID)
                        Dim Dialog As New frmUserManager(mSystemConfiguration)
                        Dialog.Show()
                    End If
                Catch ex As System.Exception
                    MsgBox(ex.Message)
                    ' Any failure during account setup becomes Cancel, which shows the "Could not
                    ' create Administrator account" message.
                    SysResult = Windows.Forms.DialogResult.Cancel
                End Try
ChangeMode:
            End If
            If SysResult = Windows.Forms.DialogResult.OK Then
                'Change the security mode in the database
                SysInfo.Section = "SECURITY"
                SysInfo.Key = "SECURITY_MODE"
                SysInfo.Description = "Security Mode 0=Anonymous, 1=Password, 2=Domain"
                ' The combo index is stored as the mode number, matching the description text
                ' above.
                SysInfo.Value = ModeComboBox.SelectedIndex
                ' On success the application exits after the restart notice. If the save fails,
                ' the form simply stays open.
                If SysInfo.SaveToDatabase <> dcSystemInformation.SaveStatus.SaveFailed Then
                    MsgBox("The program will need to be restarted.", MsgBoxStyle.OkOnly)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                    Application.Exit()
                End If
            ElseIf SysResult = Windows.Forms.DialogResult.Cancel Then
                MsgBox("Could not create Administrator account." & Chr(13) & "Security mode change canceled.")
                Call SetupForm()
            Else
                Call SetupForm()
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the new-user dialog for a domain account with the name and domain filled in and
    ''' locked. A non-OK dialog result is returned as is. OK with UserID -1 returns No; otherwise
    ''' the new ID becomes the current system user.
    ''' </summary>
    Private Function CreateNewDomainUser(ByVal User As String, ByVal Domain As String) As DialogResult
        Dim Dialog As New frmNewSystemUser(mSystemConfiguration)

        Dialog.SetupForm(cSystemUser.SecurityType.Domain)
        Dialog.txtName.Text = User
        Dialog.txtSecType.Text = Domain
        Dialog.txtName.ReadOnly = True
        Dialog.txtSecType.ReadOnly = True
        Dialog.txtFullName.Focus()
        CreateNewDomainUser = Dialog.ShowDialog()

        If CreateNewDomainUser = Windows.Forms.DialogResult.OK Then
            If Dialog.User.UserID = -1 Then
                Return Windows.Forms.DialogResult.No
            End If
            mSystemConfiguration.SystemUser.UserID = Dialog.User.UserID
        End If
    End Function

    ''' <summary>
    ''' With UserID -1 (no security in use) the name starts blank. Otherwise the current user's name
    ''' is prefilled and only the full name is left to enter.
    ''' </summary>
    Private Function CreateNewPasswordUser() As DialogResult
        Dim Dialog As New frmNewSystemUser(mSystemConfiguration)

        Dialog.SetupForm(cSystemUser.SecurityType.Password)
        If mSystemConfiguration.SystemUser.UserID = -1 Then
            Dialog.txtName.Focus()
        Else
            Dialog.txtName.Text = mSystemConfiguration.SystemUser.Name
            Dialog.txtSecType.Text = ""
            Dialog.txtFullName.Focus()
        End If
        CreateNewPasswordUser = Dialog.ShowDialog()

        If CreateNewPasswordUser = Windows.Forms.DialogResult.OK Then
            If Dialog.User.UserID = -1 Then
                Return Windows.Forms.DialogResult.No
            End If
            Try
                ' An exception while adopting the new ID is reported as No, which resets the form
                ' without the Cancel message.
                mSystemConfiguration.SystemUser.UserID = Dialog.User.UserID
            Catch ex As Exception
                Return Windows.Forms.DialogResult.No
            End Try
        End If
        Return CreateNewPasswordUser
    End Function

    ''' <summary>
    ''' Looks up the Administrators group ID. If no such group exists, the membership is saved with
    ''' the initial value -1.
    ''' </summary>
    Private Sub SetAsAdministrator(ByVal UserID As Long)
        Dim Administrators As Long = -1
        Dim rs As New ADODB.Recordset

        rs.Open(selSecurityGroupWithName("Administrators"), mSystemConfiguration.DatabaseConnection)
        If Not rs.EOF Then
            Administrators = rs.Fields("SecurityGroupID").Value
        End If
        rs.Close()
        rs = Nothing

        Dim GroupMember As New cSecurityGroupMembership(mSystemConfiguration.DatabaseConnection)
        GroupMember.UserID = UserID
        GroupMember.SecurityGroupID = Administrators
        Call GroupMember.SaveToDatabase()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so that names containing an apostrophe stay inside the SQL string
    ''' literal.
    ''' </summary>
    Private Function selSecurityWithDomain(ByVal UserName As String, ByVal Domain As String) As String
        selSecurityWithDomain = "SELECT UserID" & vbCrLf
        selSecurityWithDomain = selSecurityWithDomain & "FROM SystemUser" & vbCrLf
        selSecurityWithDomain = selSecurityWithDomain & "WHERE SystemUser.Name='" & Replace(UserName, "'", "''") & "'" & vbCrLf
        selSecurityWithDomain = selSecurityWithDomain & "AND SystemUser.Domain='" & Replace(Domain, "'", "''") & "'" & vbCrLf
    End Function

    Private Function selSecurityGroupWithName(ByVal GroupName As String) As String
        selSecurityGroupWithName = "SELECT SecurityGroupID" & vbCrLf
        selSecurityGroupWithName = selSecurityGroupWithName & "FROM SecurityGroup" & vbCrLf
        selSecurityGroupWithName = selSecurityGroupWithName & "WHERE SecurityGroup.Name='" & Replace(GroupName, "'", "''") & "'" & vbCrLf
    End Function

    ''' <summary>
    ''' Load runs after the window handle exists, so the rights check here can actually close the
    ''' form.
    ''' </summary>
    Private Sub frmChangeSecurityMode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetupSecurity()
    End Sub
End Class
