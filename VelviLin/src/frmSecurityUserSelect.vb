Public Class frmSecurityUserSelect

    Private mSystemConfig As cSystemConfiguration
    Private lGroupId As Integer


    Public Sub New(ByVal SecurityGroupID As Long, ByRef sysconfig As cSystemConfiguration)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mSystemConfig = sysconfig
        ' CInt throws an OverflowException if the ID is outside the Integer range.
        lGroupId = CInt(SecurityGroupID)
        SetupForm()
    End Sub

    Public Property GroupID() As Integer
        Get
            Return lGroupId
        End Get
        Set(ByVal Arg As Integer)
            lGroupId = Arg
            ' Changing the group reloads the list, so rows for the previous group do not remain.
            SetupForm()
        End Set
    End Property

    Public ReadOnly Property SelectedUsers() As ListView.SelectedListViewItemCollection
        Get
            ' This reads the selection from the list as it stands when called.
            Return UsersListView.SelectedItems
        End Get
    End Property

    '========================================================================================
    ' Class Procedures
    '========================================================================================
    Private Sub SetupForm()
        'Turn on/off options based on security profile
        ' This needs to happen first because other parts of the code may turn features back
        ' on based on the record being displayed.
        SetupSecurity()

        ''Load up necessary information
        If mSystemConfig.SystemUser(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Read) = False Then
        Else
            ' Without read rights the list stays empty, so there is nothing to select.
            LoadUsersListView()
        End If
    End Sub

    Private Sub SetupSecurity()
        ' I don't think we have to do anything here.
        ' The select process that reaches this form needs to stop before we get here.
    End Sub

    Private Sub LoadUsersListView()
        Dim sIds As New Collection
        Dim Items As cSecurityGroupMembershipCollection
        Dim Values As cSecurityGroupMembership
        ' Clearing first means that reloading after a GroupID change replaces the rows instead of
        ' adding to them.
        UsersListView.Items.Clear()

        ' Load security group users
        Items = New cSecurityGroupMembershipCollection(mSystemConfig.DatabaseConnection)
        Items.ReadFromDatabaseWithSecurityGroupID(lGroupId)
        For Each Values In Items
            ' Collection keys must be strings, and adding a key that is already present throws, so
            ' a user listed twice in the group is keyed only once.
            If sIds.Contains(CStr(Values.UserID)) = False Then
                sIds.Add(Values.UserID, CStr(Values.UserID))
            End If
        Next

        Dim Users As cSystemUserCollection
        Dim User As cSystemUser
        Dim lvitem As ListViewItem
        Users = New cSystemUserCollection(mSystemConfig.DatabaseConnection)

        ' Read in the system users
        Users.ReadFromDatabase()
        For Each User In Users
            ' If the user already exists, skip it
            If sIds.Contains(CStr(User.UserID)) = False Then
                ' add row to ListView
                lvitem = New ListViewItem()
                lvitem.Text = User.Name
                ' The Tag keeps the UserID, so each selected row still points to its account.
                lvitem.Tag = User.UserID
                lvitem.SubItems.Add(User.Fullname)
                lvitem.SubItems.Add(CStr(User.LastLogin))
                UsersListView.Items.Add(lvitem)
            End If
        Next
    End Sub

    Private Sub Select_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Select_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
