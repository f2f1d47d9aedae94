''' <summary>
''' Lists the users and the security groups with their members and rights. Users are added and
''' edited in frmSystemUserProperties, members are added to a group through frmSecurityUserSelect;
''' modFormToFormEvents reloads the lists after such changes.
''' </summary>
Public Class frmUserManager
    Private mSystemConfig As cSystemConfiguration

    Public Sub New(ByRef sysconfig As cSystemConfiguration)
        InitializeComponent()

        mSystemConfig = sysconfig
    End Sub

    Private Sub frmUserManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Changes need write rights on user management and a licence still in force.
        Dim canWrite As Boolean = mSystemConfig.SystemUser(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Write) And mSystemConfig.DropDead >= Date.UtcNow
        NewUserToolStripMenuItem.Enabled = canWrite
        EditUserToolStripMenuItem.Enabled = canWrite
        AddUsersToGroupToolStripMenuItem.Enabled = canWrite

        LoadUsersListView()
    End Sub

    Public Sub LoadUsersListView()
        UsersListView.Items.Clear()
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Read) Then Exit Sub

        Dim Users As New cSystemUserCollection(mSystemConfig.DatabaseConnection)
        Users.ReadFromDatabase()
        For Each User As cSystemUser In Users
            Dim lvItem As ListViewItem = UsersListView.Items.Add(User.Name)
            ' The Tag keeps the UserID for frmSystemUserProperties.
            lvItem.Tag = User.UserID
            lvItem.SubItems.Add(User.Fullname)
            lvItem.SubItems.Add(If(User.LastLogin = Date.MinValue, "", User.LastLogin.ToString("MM/dd/yy HH:mm")))
            lvItem.SubItems.Add(If(User.AccountDisabled, "Yes", ""))
        Next
        ' The groups list names the members, so a change of users reloads it too.
        LoadGroupsListView()
    End Sub

    Public Sub LoadGroupsListView()
        GroupsListView.Items.Clear()
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Read) Then Exit Sub

        Dim dbConnection As ADODB.Connection = mSystemConfig.DatabaseConnection
        Dim Users As New cSystemUserCollection(dbConnection)
        Users.ReadFromDatabase()
        Dim Features As New cSecurityFeatureCollection(dbConnection)
        Features.ReadFromDatabase()
        Dim Groups As New cSecurityGroupCollection(dbConnection)
        Groups.ReadFromDatabase()

        For Each Group As cSecurityGroup In Groups
            Dim Members As New cSecurityGroupMembershipCollection(dbConnection)
            Members.ReadFromDatabaseWithSecurityGroupID(Group.SecurityGroupID)
            Dim MemberNames As New List(Of String)
            For Each Member As cSecurityGroupMembership In Members
                If Users(Member.UserID) IsNot Nothing Then MemberNames.Add(Users(Member.UserID).Name)
            Next

            ' Each right reads as "feature: level", e.g. "User privileges: Full".
            Dim Access As New cSecurityGroupAccessCollection(dbConnection)
            Access.ReadFromDatabaseWithGroupID(Group.SecurityGroupID)
            Dim Rights As New List(Of String)
            For Each GroupAccess As cSecurityGroupAccess In Access
                Dim Feature As cSecurityFeature = Features(GroupAccess.SecurityFeatureID)
                If Feature IsNot Nothing AndAlso GroupAccess.AccessRights <> cSystemUser.Rights.None Then
                    Rights.Add(Feature.Description & ": " & CType(GroupAccess.AccessRights, cSystemUser.Rights).ToString())
                End If
            Next

            Dim lvItem As ListViewItem = GroupsListView.Items.Add(Group.Name)
            lvItem.Tag = Group.SecurityGroupID
            lvItem.SubItems.Add(Group.Description)
            lvItem.SubItems.Add(String.Join(", ", MemberNames))
            lvItem.SubItems.Add(String.Join(", ", Rights))
            lvItem.ToolTipText = String.Join(vbCrLf, Rights)
        Next
    End Sub

    Private Sub NewUserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewUserToolStripMenuItem.Click
        Dim frm As New frmSystemUserProperties(-1, mSystemConfig)
        frm.Show()
    End Sub

    Private Sub EditUserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditUserToolStripMenuItem.Click
        If UsersListView.SelectedItems.Count = 0 Then Exit Sub
        Dim frm As New frmSystemUserProperties(UsersListView.SelectedItems(0).Tag, mSystemConfig)
        frm.Show()
    End Sub

    Private Sub UsersListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsersListView.DoubleClick
        If EditUserToolStripMenuItem.Enabled Then EditUserToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub AddUsersToGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddUsersToGroupToolStripMenuItem.Click
        If GroupsListView.SelectedItems.Count = 0 Then
            MsgBox("Select a group first.")
            Exit Sub
        End If
        Dim GroupID As Long = GroupsListView.SelectedItems(0).Tag
        Dim frm As New frmSecurityUserSelect(GroupID, mSystemConfig)
        If frm.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        For Each lvItem As ListViewItem In frm.SelectedUsers
            Dim Member As New cSecurityGroupMembership(mSystemConfig.DatabaseConnection)
            Member.UserID = lvItem.Tag
            Member.SecurityGroupID = GroupID
            Member.SaveToDatabase()
        Next
        GroupChangeEvent(mSystemConfig)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
