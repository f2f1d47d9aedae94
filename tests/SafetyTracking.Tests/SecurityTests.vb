Imports System.Security.Principal
Imports System.Threading

''' <summary>
''' Users and security: the login in each security mode, Change Security Mode, the user
''' manager, user properties, the countersign and the main window's rights.
''' </summary>
<TestFixture, Apartment(ApartmentState.STA)>
Public Class SecurityTests

    Private Shared Function NewFile(ByVal mode As String) As cSystemConfiguration
        Dim config As cSystemConfiguration = TestSupport.NewDataFile()
        config.dte = Date.UtcNow.AddDays(30)
        config.Forms = Application.OpenForms
        Dim info As New cSystemInformation(config.DatabaseConnection)
        info.ReadFromDatabase("SECURITY", "SECURITY_MODE")
        info.Value = mode
        info.SaveToDatabase()
        Return config
    End Function

    Private Shared Function NewUser(ByVal config As cSystemConfiguration, ByVal name As String, ByVal groupID As Long) As Long
        Dim user As New cSystemUser(config.DatabaseConnection)
        user.Name = name
        user.SaveToDatabase()
        Dim member As New cSecurityGroupMembership(config.DatabaseConnection)
        member.UserID = user.UserID
        member.SecurityGroupID = groupID
        member.SaveToDatabase()
        Return user.UserID
    End Function

    Private Shared Function SecurityMode(ByVal config As cSystemConfiguration) As Object
        Return TestSupport.Scalar(config, "SELECT [Value] FROM SystemInformation WHERE [Key]='SECURITY_MODE'")
    End Function

    <Test>
    Public Sub PasswordLoginOffersANewUserThenChecksThePassword()
        Dim config As cSystemConfiguration = NewFile("1")
        Using answerer As New ModalAnswerer("Yes", "Save", "OK")
            Dim login As New frmLogin(config)
            login.Show()
            login.UsernameTextBox.Text = "pilot"
            login.PasswordTextBox.Text = "pw"
            answerer.Fill = Sub(f) If TypeOf f Is frmNewSystemUser Then CType(f, frmNewSystemUser).txtSecType.Text = "pw"
            login.OK.PerformClick()
            Assert.AreEqual(DialogResult.Yes, login.DialogResult)
            Assert.AreEqual(1, TestSupport.Scalar(config, "SELECT SecurityGroupID FROM SecurityGroupMembership WHERE UserID=" & config.SystemUser.UserID))
            Dim firstLogin As Date = CDate(TestSupport.Scalar(config, "SELECT LastLogin FROM SystemUser WHERE Name='PILOT'"))
            login.Close()

            login = New frmLogin(config)
            login.Show()
            Assert.AreEqual("PILOT", login.UsernameTextBox.Text)
            login.PasswordTextBox.Text = "wrong"
            login.OK.PerformClick()
            Assert.AreNotEqual(DialogResult.Yes, login.DialogResult)
            Assert.That(answerer.Shown, Has.Some.EndsWith("The password is not correct."))
            login.PasswordTextBox.Text = "pw"
            login.OK.PerformClick()
            Assert.AreEqual(DialogResult.Yes, login.DialogResult)
            Assert.Greater(CDate(TestSupport.Scalar(config, "SELECT LastLogin FROM SystemUser WHERE Name='PILOT'")), firstLogin)
            login.Close()
        End Using
    End Sub

    <Test>
    Public Sub ClosingOrCancellingTheLoginLogsNobodyIn()
        Dim config As cSystemConfiguration = NewFile("1")
        Using New ModalAnswerer()
            Assert.AreEqual(DialogResult.No, frmLogin.TryLogin(config))
        End Using
        Using New ModalAnswerer("Cancel")
            Assert.AreEqual(DialogResult.No, frmLogin.TryLogin(config))
        End Using
    End Sub

    <Test>
    Public Sub DomainLoginIsTheAccountThatRunsTheProgram()
        Dim config As cSystemConfiguration = NewFile("2")
        Dim principal As IPrincipal = Thread.CurrentPrincipal
        ' The program's application object, which its start makes, takes on the account.
        Activator.CreateInstance(Reflection.Assembly.Load("SafetyTracking").GetType("Safety_Tracking.My.MyApplication"), True)
        Try
            Using answerer As New ModalAnswerer("Yes", "Save")
                Assert.AreEqual(DialogResult.Yes, frmLogin.TryLogin(config))
                Assert.AreEqual(Environment.UserDomainName.ToUpper(), TestSupport.Scalar(config, "SELECT Domain FROM SystemUser WHERE UserID=" & config.SystemUser.UserID))
                Dim shown As Integer = answerer.Shown.Count
                Dim again As New cSystemConfiguration(config.DatabaseConnection)
                Assert.AreEqual(DialogResult.Yes, frmLogin.TryLogin(again))
                Assert.AreEqual(config.SystemUser.UserID, again.SystemUser.UserID)
                Assert.AreEqual(shown, answerer.Shown.Count)
            End Using
        Finally
            Thread.CurrentPrincipal = principal
        End Try
    End Sub

    <Test>
    Public Sub ChangeSecurityModeMakesAnAdministratorAndSavesTheMode()
        Dim config As cSystemConfiguration = NewFile("0")
        frmLogin.TryLogin(config)
        Dim managerShown As Boolean
        Dim form As New frmChangeSecurityMode(config)
        form.Show()
        form.ModeComboBox.SelectedIndex = 1
        Using answerer As New ModalAnswerer("Yes", "Save", "OK")
            answerer.Fill = Sub(f)
                                If TypeOf f Is frmNewSystemUser Then CType(f, frmNewSystemUser).txtName.Text = "ADMIN"
                                managerShown = managerShown OrElse Application.OpenForms.OfType(Of frmUserManager).Any()
                            End Sub
            form.OK_Button.PerformClick()
            Assert.That(answerer.Shown, Has.Some.EndsWith("The program will need to be restarted."))
        End Using
        Application.DoEvents()
        Assert.AreEqual("1", SecurityMode(config))
        Assert.AreEqual("Administrators", TestSupport.Scalar(config, "SELECT g.Name FROM SystemUser u, SecurityGroupMembership m, SecurityGroup g WHERE u.Name='ADMIN' AND m.UserID=u.UserID AND g.SecurityGroupID=m.SecurityGroupID"))
        Assert.IsTrue(managerShown)
    End Sub

    <Test>
    Public Sub UserManagerListsUsersAndGroupsAndAddsMembers()
        Dim config As cSystemConfiguration = NewFile("0")
        frmLogin.TryLogin(config)
        Dim id As Long = NewUser(config, "PILOT", 2)
        Dim manager As New frmUserManager(config)
        manager.Show()
        Try
            Assert.AreEqual("PILOT", manager.UsersListView.Items(0).Text)
            Dim groups As Dictionary(Of String, ListViewItem) = manager.GroupsListView.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text)
            Assert.That(groups("Administrators").SubItems(3).Text, Does.Contain("User privileges: Full"))
            Assert.AreEqual("PILOT", groups("Pilots & Dispatchers").SubItems(2).Text)

            groups("Read Only Users").Selected = True
            Using answerer As New ModalAnswerer("Select")
                answerer.Fill = Sub(f) If TypeOf f Is frmSecurityUserSelect Then CType(f, frmSecurityUserSelect).UsersListView.Items(0).Selected = True
                manager.AddUsersToGroupToolStripMenuItem.PerformClick()
            End Using
            Assert.AreEqual(4, TestSupport.Scalar(config, "SELECT Max(SecurityGroupID) FROM SecurityGroupMembership WHERE UserID=" & id))
            Assert.AreEqual("PILOT", manager.GroupsListView.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Read Only Users").SubItems(2).Text)

            manager.UsersListView.Items(0).Selected = True
            manager.EditUserToolStripMenuItem.PerformClick()
            Dim properties As frmSystemUserProperties = Application.OpenForms.OfType(Of frmSystemUserProperties).Single()
            Assert.AreEqual("PILOT", properties.txtName.Text)
            properties.Close()
        Finally
            manager.Close()
        End Try
    End Sub

    <Test>
    Public Sub UserPropertiesSaveMembershipRefreshTheManagerAndDelete()
        Dim config As cSystemConfiguration = NewFile("0")
        config.SystemUser.ReadFromDatabase(NewUser(config, "ADMIN", 1))
        Dim manager As New frmUserManager(config)
        manager.Show()
        Dim properties As New frmSystemUserProperties(-1, config)
        properties.Show()
        Try
            Assert.IsTrue(properties.txbContact.Button(0).Visible AndAlso properties.txbContact.Button(1).Visible)
            properties.txtName.Text = "MECH"
            properties.txtFullName.Text = "Max Mechanic"
            properties.mnuSave.PerformClick()
            Dim maintenance As ListViewItem = properties.lstNotMemberOf.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Maintenance")
            maintenance.Focused = True
            maintenance.Selected = True
            properties.cmdAdd.PerformClick()
            properties.mnuSave.PerformClick()
            Assert.AreEqual(3, TestSupport.Scalar(config, "SELECT SecurityGroupID FROM SecurityGroupMembership WHERE UserID=" & properties.UserID))
            Assert.That(manager.UsersListView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text), Has.Member("MECH"))
            Assert.AreEqual("MECH", manager.GroupsListView.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Maintenance").SubItems(2).Text)

            properties.txtFullName.Text = "Max M."
            Using answerer As New ModalAnswerer("Cancel")
                properties.Close()
                Assert.That(answerer.Shown, Has.Some.EndsWith("Do you want to save MECH?"))
            End Using
            Assert.IsTrue(properties.Visible)
            Using New ModalAnswerer("Yes")
                properties.mnuDelete.PerformClick()
            End Using
            Assert.AreEqual(1, TestSupport.Scalar(config, "SELECT Count(*) FROM SystemUser"))
            Assert.AreEqual(1, TestSupport.Scalar(config, "SELECT Count(*) FROM SecurityGroupMembership"))
            Assert.AreEqual(1, manager.UsersListView.Items.Count)

            Dim self As New frmSystemUserProperties(config.SystemUser.UserID, config)
            self.Show()
            Using answerer As New ModalAnswerer("OK")
                self.mnuDelete.PerformClick()
                Assert.That(answerer.Shown, Has.Some.EndsWith("You cannot delete the currently logged-in user."))
            End Using
            self.Close()
            Assert.AreEqual(1, TestSupport.Scalar(config, "SELECT Count(*) FROM SystemUser"))
        Finally
            properties.Dispose()
            manager.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Holds Shift down as Mono's X11 driver keeps it (the key state its keyboard records from the
    ''' X server), for a Shift + click.
    ''' </summary>
    Private Shared Sub HoldShift(ByVal down As Boolean)
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance
        Dim keyboard As Object = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("Keyboard", flags).GetValue(Nothing)
        Dim keys() As Byte = CType(keyboard.GetType().GetField("key_state_table", flags).GetValue(keyboard), Byte())
        keys(&H10) = If(down, CByte(&H80), CByte(0))
    End Sub

    <Test>
    Public Sub CountersignOnTheLoginResetsTheSecurityMode()
        Dim config As cSystemConfiguration = NewFile("1")
        Dim login As New frmLogin(config)
        login.Show()
        Using answerer As New ModalAnswerer("OK")
            answerer.Fill = Sub(f)
                                If Not TypeOf f Is frmCountersign Then Exit Sub
                                With CType(f, frmCountersign)
                                    .CountersignTextBox.Text = CStr(Val(.SignTextBox.Text) + 10240)
                                    .OK_Button.PerformClick()
                                End With
                            End Sub
            HoldShift(True)
            Try
                GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(login.UsernameLabel, {New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
            Finally
                HoldShift(False)
            End Try
            Assert.That(answerer.Shown, Has.Some.EndsWith("The security mode has been changed.  The system will have to be restarted."))
        End Using
        Application.DoEvents()
        Assert.AreEqual("0", SecurityMode(config))
    End Sub

    <Test>
    Public Sub MainMenusFollowTheUsersGroupRights()
        Dim config As cSystemConfiguration = NewFile("1")
        config.SystemUser.ReadFromDatabase(NewUser(config, "READER", 4))
        Dim main As New frmSMSMain(config)
        main.Show()
        Try
            Assert.IsTrue(main.UserManagementToolStripMenuItem.Enabled)
            Assert.IsTrue(main.EditEventToolStripMenuItem.Enabled)
            For Each item As ToolStripMenuItem In {main.ChangeSecurityModeToolStripMenuItem, main.SelectDataFileToolStripMenuItem, main.NewEventToolStripMenuItem, main.DeleteEventToolStripMenuItem, main.AreasToolStripMenuItem}
                Assert.IsFalse(item.Enabled, item.Text)
            Next
        Finally
            main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A user without read rights gets the area and category lists empty and read-only, and a
    ''' reader gets the IEP categories without Delete.
    ''' </summary>
    <Test>
    Public Sub ListsOnlyChangeWhatTheUsersRightsAllow()
        Dim config As cSystemConfiguration = NewFile("1")
        Dim nobody As New cSystemUser(config.DatabaseConnection)
        nobody.Name = "NOBODY"
        nobody.SaveToDatabase()
        config.SystemUser.ReadFromDatabase(nobody.UserID)
        Dim areas As New frmAreaList(config)
        Dim categories As New frmCategoryList(config)
        Dim iepAreas As New frmIEPAreaList(config)
        Using New ModalAnswerer("OK")
            For Each list As Form In {areas, categories, iepAreas}
                list.Show()
                Assert.IsTrue(list.Controls.OfType(Of DataGridView)().Single().ReadOnly, list.Text)
                list.Close()
            Next
        End Using

        config.SystemUser.ReadFromDatabase(NewUser(config, "READER", 4))
        Dim iepCategories As New frmIEPCategoryList(config)
        iepCategories.Show()
        Assert.Greater(iepCategories.ListView1.Items.Count, 0)
        Assert.IsFalse(iepCategories.DeleteCategoryToolStripMenuItem.Enabled)
        Assert.IsFalse(iepCategories.DeleteContextToolStripMenuItem.Enabled)
        iepCategories.Close()
    End Sub
End Class
