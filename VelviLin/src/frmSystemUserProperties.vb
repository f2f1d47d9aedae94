Public Class frmSystemUserProperties
  Inherits System.Windows.Forms.Form
  'A module-level copy of the System Configuration Object
  Private mSystemConfig As cSystemConfiguration

  'A Module-level copy of the System User Object
  Private mUser As cSystemUser

  'Keeps track of whether the record has been modified
  '  Used for the point at which we warn on unsaved changes
  Private bRecordHasChanged As Boolean

  Dim mSecType As Int32 = 0
  ''' <summary>
  '''   Constructor
  ''' </summary>
  ''' 

  Sub New(ByVal SystemUserID As Long, ByRef sysconfig As cSystemConfiguration)
    MyBase.New()
    InitializeComponent()
    mSystemConfig = sysconfig
    mUser = New cSystemUser(mSystemConfig.DatabaseConnection)
    mUser.ReadFromDatabase(SystemUserID)
    SetupForm()
  End Sub

  Public Property UserID() As Integer
        Get
            Return CInt(mUser.UserID)
        End Get
        Set(ByVal Value As Integer)
            mUser.UserID = Value
            SetupForm()
        End Set
    End Property

  ''' <summary>
  '''   Set up the text and visibility of controls on the form
  ''' </summary>
  ''' 

  Private Sub SetupForm()
    lstMemberOf.Sorting = SortOrder.Ascending
    lstNotMemberOf.Sorting = SortOrder.Ascending

    txbContact.Button(0).Text = "P"
    txbContact.Button(1).Text = "S"

    Dim sysinfo As cSystemInformation = New cSystemInformation(mSystemConfig.DatabaseConnection)
    sysinfo.ReadFromDatabase("SECURITY", "SECURITY_MODE")
    mSecType = CInt(sysinfo.Value)
    If mSecType = 1 Then
      Me.lblSecType.Visible = True
      Me.lblSecType.Text = "Password"
      Me.txtSecType.Visible = True
      Me.txtSecType.PasswordChar = "*"c
    ElseIf mSecType = 2 Then
      Me.lblSecType.Visible = True
      Me.lblSecType.Text = "Domain"
      Me.txtSecType.Visible = True
    Else
      Me.lblSecType.Visible = False
      Me.txtSecType.Visible = False
    End If
    SetupSecurity()

    If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Read) Then
      ' if we don't have access to this form, then just get out.
      Exit Sub
    End If

    If mUser.ReadFromDatabase(mUser.UserID) = dcSystemUser.ReadStatus.RecordFound Then


      LoadLists()
      Me.chkAccountDisabled.Checked = mUser.AccountDisabled
      Me.chkAccountDisabled.Enabled = True
      Me.lstMemberOf.Enabled = True
      Me.lstNotMemberOf.Enabled = True

      Me.txbContact.TextBox.ReadOnly = True
      Me.txbContact.NumberOfButtons = 0
      If mUser.ContactID > 0 Then
        Me.txbContact.TextBox.Text = CStr(mUser.ContactID)
        Me.txbContact.Tag = mUser.ContactID
      Else
        Me.txbContact.Tag = Nothing
      End If

      If String.IsNullOrEmpty(mUser.LastUpdatedBy) Then
        Me.lblLastModified.Text = ""
      Else
            Me.lblLastModified.Text = "Last Modified By: " & mUser.LastUpdatedBy & " " & mUser.LastUpdated.ToString("MM/dd/yy HH:mm")
      End If

      Me.txtName.Text = mUser.Name
      Me.txtFullName.Text = mUser.Fullname
            If mSecType = 1 Then
                Dim EncodedData As String = ""
                If Not String.IsNullOrEmpty(mUser.Password) Then
                    Dim objEncrypt As New DESEncryption
                    Dim bytData As Byte() = Convert.FromBase64String(mUser.Password)
                    EncodedData = objEncrypt.Decrypt(bytData)
                End If
                Me.txtSecType.Text = EncodedData
            ElseIf mSecType = 2 Then
                Me.txtSecType.Text = mUser.Domain
            Else
                Me.txtSecType.Text = ""
            End If
            Me.lblLastLogin.Text = "Last Login: " & mUser.LastLogin.ToString("MM/dd/yy HH:mm")

    Else
      Me.chkAccountDisabled.CheckState = CheckState.Unchecked
      Me.chkAccountDisabled.Enabled = False
      Me.lstMemberOf.Enabled = False
      Me.lstNotMemberOf.Enabled = False
      Me.lblLastModified.Text = "Last Modified: (new)"
      Me.txtName.Text = ""
      Me.txtFullName.Text = ""

      Me.txbContact.NumberOfButtons = 0
      Me.txbContact.TextBox.ReadOnly = True
      Me.txtSecType.Text = ""
      Me.lblLastLogin.Text = "Last Login:(new)"


      LoadLists()

      If mSecType = 2 Then
        Me.txtSecType.Text = UCase(Mid(My.User.Name, 1, My.User.Name.LastIndexOf("\")))
      End If


    End If

    'we are setting up a record
    bRecordHasChanged = False


  End Sub

    Private Sub SetupSecurity()
        If mSystemConfig.SystemUser(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Write) And mSystemConfig.DropDead >= DateTime.UtcNow Then
            Me.NewToolStripButton.Enabled = True
            mnuNew.Enabled = True
            mnuSave.Enabled = True
            txbContact.Button(0).Enabled = True
            txtFullName.ReadOnly = False
            txtName.ReadOnly = False

        Else
            Me.NewToolStripButton.Enabled = False
            mnuNew.Enabled = False
            mnuSave.Enabled = False
            txbContact.Button(0).Enabled = False
            txtFullName.ReadOnly = True
            txtName.ReadOnly = True

        End If


        If mSystemConfig.SystemUser(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Delete) And mSystemConfig.DropDead >= DateTime.UtcNow Then
            Me.DeleteToolStripButton.Enabled = True
            mnuDelete.Enabled = True
        Else
            Me.DeleteToolStripButton.Enabled = False
            mnuDelete.Enabled = False
        End If
    End Sub


  ''' <summary>
  '''   Procedure LoadLists
  '''   Fills the list of groups with all added and add/remove grey
  ''' </summary>
  ''' 

  Private Sub LoadLists()
    Dim SecGrpMembership As cSecurityGroupMembership
    Dim SecGrpMembershipColl As cSecurityGroupMembershipCollection
    Dim SecGrpList As cSecurityGroupCollection
    Dim SecGrp As cSecurityGroup

    Dim col As Microsoft.VisualBasic.Collection = New Microsoft.VisualBasic.Collection
    Dim lstItem As ListViewItem

    'Clear the list of groups this user belongs to
    lstMemberOf.Items.Clear()
    'Clear the list of groups this user doesn't belong to
    lstNotMemberOf.Items.Clear()
    'This list isn't selected, so we can't add or remove from it.
    cmdAdd.Enabled = False
    cmdRemove.Enabled = False

    'Load this user's groups into a collection so we 
    '  can use it as a masterlist
    SecGrpMembershipColl = New cSecurityGroupMembershipCollection(mSystemConfig.DatabaseConnection)
    SecGrpMembershipColl.ReadFromDatabaseWithUserID(mUser.UserID)
    For Each SecGrpMembership In SecGrpMembershipColl
      col.Add(SecGrpMembership.SecurityGroupID, CStr(SecGrpMembership.SecurityGroupID))
    Next

    'Now, read all of the groups in the system
    SecGrpList = New cSecurityGroupCollection(mSystemConfig.DatabaseConnection)
    SecGrpList.ReadFromDatabase()
    For Each SecGrp In SecGrpList
      'Create a new item in the list of groups
      lstItem = New ListViewItem(SecGrp.Name)
      'and tag it with the actual group
      lstItem.Tag = SecGrp

      If col.Contains(CStr(SecGrp.SecurityGroupID)) Then
        'if this group is in the list of groups this user belongs to,
        '  add it to the membership collection
        lstMemberOf.Items.Add(lstItem)
      Else
        'Otherwise, add it to the non-membership collection
        lstNotMemberOf.Items.Add(lstItem)
      End If
    Next

  End Sub

  Private Sub chkAccountDisabled_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAccountDisabled.CheckStateChanged
    'Something was changed. Make a note of it so we can ask to save
    bRecordHasChanged = True
  End Sub

  ''' <summary>
  '''   Process clicking on the "Add->" button
  ''' </summary>
  ''' <param name="eventSender"></param>
  ''' <param name="eventArgs"></param>
  ''' <remarks></remarks>
  Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
    Dim LstItem As ListViewItem
    If Not (lstNotMemberOf.FocusedItem.Index = -1) And (mUser.UserID > 0) Then
      For Each LstItem In lstNotMemberOf.SelectedItems
        lstNotMemberOf.Items.Remove(LstItem)
        lstMemberOf.Items.Add(LstItem)
      Next
      'we did something, make a note of it so we can ask to save
      bRecordHasChanged = True

      lstNotMemberOf.Sort()
      lstMemberOf.Sort()
      cmdAdd.Enabled = False
      cmdRemove.Enabled = True
    End If
  End Sub

  ''' <summary>
  '''   Process clicking on the "<-Remove" button
  ''' </summary>
  ''' <param name="eventSender"></param>
  ''' <param name="eventArgs"></param>
  ''' <remarks></remarks>
  Private Sub cmdRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click
    Dim LstItem As ListViewItem
    If (Not lstMemberOf.FocusedItem Is Nothing) AndAlso (Not (lstMemberOf.FocusedItem.Index = -1) And (mUser.UserID > 0)) Then
      For Each LstItem In lstMemberOf.SelectedItems
        lstMemberOf.Items.Remove(LstItem)
        lstNotMemberOf.Items.Add(LstItem)
      Next
      'we did something, make a note of it so we can ask to save
      bRecordHasChanged = True

      lstNotMemberOf.Sort()
      lstMemberOf.Sort()
      cmdRemove.Enabled = False
      cmdAdd.Enabled = True
    End If
  End Sub

  ''' <summary>
  '''   Checks whether removing this user would
  '''   remove the last user from the administrator
  '''   security group
  ''' </summary>
  Private Function RemoveLastAdminTest(ByVal SecurityGroupID As Long) As Boolean
    Dim SecGrpMembershipColl As cSecurityGroupMembershipCollection
    'Load this user's groups into a collection so we 
    '  can use it as a masterlist
    SecGrpMembershipColl = New cSecurityGroupMembershipCollection(mSystemConfig.DatabaseConnection)
    SecGrpMembershipColl.ReadFromDatabaseWithSecurityGroupID(SecurityGroupID)
    Return SecGrpMembershipColl.Count > 1
  End Function

  ''' <summary>
  '''   Intercept a FormClosing call to ask
  '''    whether we want to save information
  ''' </summary>
  ''' <param name="eventSender"></param>
  ''' <param name="eventArgs"></param>
  ''' <remarks></remarks>
  Private Sub UserEdit_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    Dim tmp As CloseReason = eventArgs.CloseReason

    'Attempt to save the record. If the user
    '  clicks Cancel, then we need to stop the
    '  form from closing.
    If SaveRecord(True) = MsgBoxResult.Cancel Then
      'Cancel the close
      eventArgs.Cancel = True
    End If
  End Sub

  ''' <summary>
  '''   Enable the remove button when a member group is
  '''   focused and the user has write access
  ''' </summary>
  ''' <param name="eventSender"></param>
  ''' <param name="eventArgs"></param>
  ''' <remarks></remarks>
  Private Sub lstMemberOf_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstMemberOf.SelectedIndexChanged
    If (mSystemConfig.SystemUser(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Write) And (Not (lstMemberOf.FocusedItem Is Nothing))) Then
      'We only should enable the button if this is a writable system, otherwise we should not do this
      cmdRemove.Enabled = True
    End If
  End Sub

  ''' <summary>
  '''   Enable the add button when a non-member group is
  '''   focused and the user has write access
  ''' </summary>
  ''' <param name="eventSender"></param>
  ''' <param name="eventArgs"></param>
  ''' <remarks></remarks>
  Private Sub lstNotMemberOf_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstNotMemberOf.SelectedIndexChanged
    If (mSystemConfig.SystemUser(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Write) And (Not (lstNotMemberOf.FocusedItem Is Nothing))) Then
      'We only should enable the button if this is a writable system, otherwise we should not do this
      cmdAdd.Enabled = True
    End If
  End Sub

  ''' <summary>
  '''   Menu item click event handler to delete the current record
  '''   displayed on the form
  ''' </summary>
  ''' <param name="eventSender"></param>
  ''' <param name="eventArgs"></param>
  ''' <remarks></remarks>
  Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
    DeleteRecord()
  End Sub

  ''' <summary>
  '''   Menu item click event handler to close this form
  ''' </summary>
  ''' <param name="eventSender"></param>
  ''' <param name="eventArgs"></param>
  ''' <remarks></remarks>
  Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
    Me.Close()
  End Sub

  ''' <summary>
  '''   Menu item click event handler to open a new instance
  '''   of this form with a new record.
  ''' </summary>
  ''' <param name="eventSender"></param>
  ''' <param name="eventArgs"></param>
  ''' <remarks></remarks>
  Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
    NewRecord()
  End Sub

  ''' <summary>
  '''   Menu item click event handler to save the
  '''   record currently displayed on the form.
  ''' </summary>
  ''' <param name="eventSender"></param>
  ''' <param name="eventArgs"></param>
  ''' <remarks></remarks>
  Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
    SaveRecord(False)
  End Sub

  ''' <summary>
  '''   Open a new instance of this form
  ''' </summary>
  Private Sub NewRecord()
    Dim frm As frmSystemUserProperties
    frm = New frmSystemUserProperties(-1, mSystemConfig)
    frm.Show()
  End Sub

  ''' <summary>
  '''   Saves the record shown on the form
  ''' </summary>
  Private Function SaveRecord(ByRef bAsk As Boolean) As MsgBoxResult
    'If the record hasn't changed at all, well, 
    '  there's not a lot for us to save.
    If Not bRecordHasChanged Then
      Return MsgBoxResult.No
    End If

    If DateTime.UtcNow > (mSystemConfig.DropDead) Then Exit Function

    Dim mbAns As MsgBoxResult

    Try
      If mSystemConfig.SystemUser(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Write) Then

        If Trim(txtName.Text) = "" Then
          MsgBox("A user name is required.")
          txtName.Focus()
          Return MsgBoxResult.Cancel
        End If
        If bAsk Then  'Asking on Save (whether to Save or not)
          'If the record has been changed, ask if they want
          '  to save the record.
          mbAns = MsgBox("Do you want to save " & txtName.Text & "?", MsgBoxStyle.YesNoCancel)
          If mbAns = MsgBoxResult.No Or mbAns = MsgBoxResult.Cancel Then
            'The user says no, I don't want to save the record
            'just return
            Return mbAns
          End If
          'The user says yes, save the record
          SaveRecord = mbAns
        End If
        'Asking on disable
        If chkAccountDisabled.Checked And (mUser.AccountDisabled = False) Then
          Dim mbAns1 As MsgBoxResult
          mbAns1 = MsgBox("You are about to DISABLE this account." & vbCr & _
                              "This user will no longer be able to access any data or make configuration changes." & vbCr & _
                              "Are you sure you want to disable " & txtName.Text & "?", _
                               MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question)
          If mbAns1 = MsgBoxResult.No Or mbAns1 = MsgBoxResult.Cancel Then
            Return mbAns1
          Else
            SaveRecord = mbAns1
          End If
        End If

        'Populate the data from the form
        mUser.Name = txtName.Text
        mUser.Fullname = txtFullName.Text
        If mSecType = 1 Then
          Dim EncodedData As String = ""
          Dim bytData As Byte()
          If Not String.IsNullOrEmpty(txtSecType.Text) Then
            Dim objEncrypt As New DESEncryption
            bytData = objEncrypt.Encrypt(txtSecType.Text)
            EncodedData = Convert.ToBase64String(bytData)
          End If
          mUser.Password = EncodedData
        ElseIf mSecType = 2 Then
          mUser.Domain = txtSecType.Text
        End If
        If (Not txbContact.Tag Is Nothing) Then
          mUser.ContactID = CType(txbContact.Tag, Int64)
        Else
          mUser.ContactID = -1
        End If
        mUser.AccountDisabled = chkAccountDisabled.Checked

        'save the general user record
        mUser.SaveToDatabase()

        ' Update the Security Group memberships
        ' First, remove them all
        Dim SecGrpMembership As cSecurityGroupMembership
        Dim SecGrpMembershipColl As cSecurityGroupMembershipCollection
        SecGrpMembershipColl = New cSecurityGroupMembershipCollection(mSystemConfig.DatabaseConnection)
        SecGrpMembershipColl.ReadFromDatabaseWithUserID(mUser.UserID)
        For Each SecGrpMembership In SecGrpMembershipColl
          SecGrpMembership.DeleteFromDatabase()
        Next

        'Next, put in the ones that exist
        Dim LstItem As ListViewItem
        For Each LstItem In lstMemberOf.Items
          If (Not LstItem.Tag Is Nothing) Then
            SecGrpMembership = New cSecurityGroupMembership(mSystemConfig.DatabaseConnection)
            SecGrpMembership.UserID = mUser.UserID
            SecGrpMembership.SecurityGroupID = CType(LstItem.Tag, cSecurityGroup).SecurityGroupID
            SecGrpMembership.SaveToDatabase()
          End If
        Next

        UserChangeEvent(mSystemConfig)
        'we just saved it, no need to ask again unless
        '  something changes.
        bRecordHasChanged = False
      End If
    Catch ex As Exception
      MsgBox(ex.Message)
      Return MsgBoxResult.Cancel
    End Try
    'even though we already saved the information to the database -
    'if we want to show any code values, because it is a combo box,
    'or we want to show the identifiers for an auto-number field,
    'we'll need to re-set everything up after we save.
    SetupForm()

  End Function

  ''' <summary>
  '''   Deletes the record from the database
  ''' </summary>
  Private Function DeleteRecord() As Boolean
    Dim SecGrpMembership As cSecurityGroupMembership
    Dim SecGrpMembershipColl As cSecurityGroupMembershipCollection

    Try
      If mUser.UserID > 0 Then
        If mUser.UserID = mSystemConfig.SystemUser.UserID Then
          MsgBox("You cannot delete the currently logged-in user.")
          Return False
        End If

        If MsgBox("Are you sure you want to delete " & mUser.Name & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
          ' Now, remove them all from the Security Group memberships
          SecGrpMembershipColl = New cSecurityGroupMembershipCollection(mSystemConfig.DatabaseConnection)
          SecGrpMembershipColl.ReadFromDatabaseWithUserID(mUser.UserID)
          For Each SecGrpMembership In SecGrpMembershipColl
            SecGrpMembership.DeleteFromDatabase()
          Next
          mUser.DeleteFromDatabase()
          UserChangeEvent(mSystemConfig)
          bRecordHasChanged = False
          'Close this window. Users are displayed in the main window
          Me.Close()

        End If
      End If


      Return True
    Catch ex As Exception
      MsgBox(ex.Message & vbCr & _
            "The attempt to delete this user could not be completed." & vbCr & _
            "Part of the information may have been deleted.", MsgBoxStyle.Exclamation, "System Security")
      SetupForm()
      Return False
    End Try

  End Function

  Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click

    NewRecord()

  End Sub

  Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click

    SaveRecord(False)

  End Sub


  Private Sub DeleteToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripButton.Click

    DeleteRecord()

  End Sub

  Private Sub txbContact_Button1Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles txbContact.Button1Click

  End Sub

  Private Sub txbContact_Button2Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles txbContact.Button2Click

  End Sub

  Private Sub txtSecType_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSecType.TextChanged
    bRecordHasChanged = True
  End Sub

  Private Sub txtFullName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFullName.TextChanged
    bRecordHasChanged = True
  End Sub

  Private Sub txtName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtName.TextChanged
    bRecordHasChanged = True
  End Sub
  ''' <summary>
  '''   On name - automatically uppercase name and
  '''    do not allow spaces 
  ''' </summary>
  ''' <param name="eventSender"></param>
  ''' <param name="eventArgs"></param>
  ''' <remarks></remarks>
  Private Sub txtName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
    eventArgs.KeyChar = UCase(eventArgs.KeyChar)
    If Char.IsWhiteSpace(eventArgs.KeyChar) Then
      eventArgs.KeyChar = ChrW(0)
    End If
    If eventArgs.KeyChar = "" Then eventArgs.Handled = True
  End Sub
End Class
