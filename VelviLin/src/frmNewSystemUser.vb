''' <summary>
''' A dialog that collects a new system user's name, full name and, depending on the database's
''' security mode, a password or a domain, then saves the user as a new record. The constructor
''' reads the mode and passes it to SetupForm, which shows or hides the second field and stores the
''' mode for SaveRecord. Every text change sets a dirty flag. Save, and closing with unsaved edits,
''' both go through SaveRecord, which checks the input, checks for a duplicate password login and
''' writes through the cSystemUser object created for this form.
''' </summary>
Public Class frmNewSystemUser
    Inherits System.Windows.Forms.Form
#Region "Properties"
	
	Private mSystemConfig As cSystemConfiguration
	
	Private mUser As cSystemUser
	Public ReadOnly Property User() As cSystemUser
		Get
			User = mUser
		End Get
	End Property

    ''' <summary>
    ''' Security mode read at construction: 1 means password login, 2 means domain login, and any
    ''' other value shows neither field.
    ''' </summary>
    Private secType As Integer
    ''' <summary>
    ''' Set by any edit to the three text boxes and cleared on setup or after a successful save; it
    ''' decides whether closing asks to save.
    ''' </summary>
    Private bRecordHasChanged As Boolean
	
#End Region
#Region "Inits"
    Public Sub New(ByRef sysconfig As cSystemConfiguration)
        MyBase.New()

        Dim s As cSystemInformation

        InitializeComponent()
        mSystemConfig = sysconfig
        mUser = New cSystemUser(mSystemConfig.DatabaseConnection)

        s = New cSystemInformation(mSystemConfig.DatabaseConnection)
        ' The SECURITY / SECURITY_MODE setting must hold a numeric value, because CInt converts it
        ' before SetupForm gets it.
        s.ReadFromDatabase("SECURITY", "SECURITY_MODE")
        SetupForm(CInt(s.Value))
    End Sub

    Friend Sub SetupForm(ByVal SecurityMode As Integer)
        secType = SecurityMode
        If SecurityMode = 1 Then
            lblSecType.Visible = True
            lblSecType.Text = "Password"
            txtSecType.Visible = True
            txtSecType.PasswordChar = "*"
        ElseIf SecurityMode = 2 Then
            lblSecType.Visible = True
            lblSecType.Text = "Domain"
            txtSecType.Visible = True
            txtSecType.PasswordChar = ""
        Else
            lblSecType.Visible = False
            txtSecType.Visible = False
        End If

        ' Starts the form as unchanged, so closing without edits skips the save prompt.
        bRecordHasChanged = False
    End Sub

    Private Sub NewUser_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bRecordHasChanged = True Then
            ' Only a Cancel result keeps the form open; No or OK let it close.
            If SaveRecord(True) = System.Windows.Forms.DialogResult.Cancel Then
                eventArgs.Cancel = True
            End If
        End If
    End Sub

#End Region
#Region "Utility Subs"
    ''' <summary>
    ''' Returns No when nothing changed, Cancel on a declined prompt, failed check, error or
    ''' unexpected save status, and OK only when a new record is saved.
    ''' </summary>
    Private Function SaveRecord(ByRef bAsk As Boolean) As System.Windows.Forms.DialogResult
        Dim result As MsgBoxResult
        Dim Y As Byte()
        Dim s As String
        Dim MyEnc As DESEncryption

        If bRecordHasChanged = False Then
            SaveRecord = System.Windows.Forms.DialogResult.No
            Exit Function
        End If

        ' Past mSystemConfig.DropDead the function exits without assigning a result, so it returns
        ' the DialogResult default, None.
        If DateTime.UtcNow > mSystemConfig.DropDead Then
            Exit Function
        End If

        Try
            If bAsk = True Then
                result = MsgBox("Do you want to save " & txtName.Text & "?", MsgBoxStyle.YesNoCancel)
                If result = MsgBoxResult.Cancel Then
                    SaveRecord = System.Windows.Forms.DialogResult.Cancel
                    Exit Function
                ElseIf result = MsgBoxResult.No Then
                    SaveRecord = System.Windows.Forms.DialogResult.No
                    Exit Function
                End If
            End If

            If Trim(txtName.Text) = "" Then
                MsgBox("A user name is required.")
                txtName.Focus()
                SaveRecord = System.Windows.Forms.DialogResult.Cancel
                Exit Function
            End If

            ' User Information...
            mUser.Name = Trim(txtName.Text)
            mUser.Fullname = Trim(txtFullName.Text)
            mUser.LastLogin = DateTime.UtcNow

            ' Password: Make sure this person is not using the Domain Type...
            If secType = 1 Then
                If PasswordUserNameExists(mUser.Name) = True Then
                    MsgBox("User name already exists." & vbCr & "Please select a different one.")
                    txtName.Focus()
                    SaveRecord = System.Windows.Forms.DialogResult.Cancel
                    Exit Function
                Else
                    ' An empty password box stores an empty string; otherwise the text is
                    ' DES-encrypted and the bytes kept as Base64.
                    s = ""
                    If String.IsNullOrEmpty(txtSecType.Text) = False Then
                        MyEnc = New DESEncryption
                        Y = MyEnc.Encrypt(txtSecType.Text)
                        s = Convert.ToBase64String(Y)
                    End If
                    mUser.Password = s
                    mUser.Domain = ""
                End If
            ElseIf secType = 2 Then
                mUser.Domain = txtSecType.Text
                mUser.Password = ""
            Else
            End If

            ' Any status other than NewRecordSave falls through to Cancel, leaving the flag set so
            ' closing will ask again.
            If mUser.SaveToDatabase = dcSystemUser.SaveStatus.NewRecordSave Then
                bRecordHasChanged = False
                SaveRecord = System.Windows.Forms.DialogResult.OK
                Exit Function
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        SaveRecord = System.Windows.Forms.DialogResult.Cancel
    End Function

#Region "Database Utilities"
    Public Function PasswordUserNameExists(ByVal Name As String) As Boolean
        Dim rs As ADODB.Recordset

        rs = New ADODB.Recordset
        ' True when the query returns at least one row, e.g. an existing password user with the
        ' same name.
        rs.Open(selPasswordLoginWithName(Name), mSystemConfig.DatabaseConnection)
        PasswordUserNameExists = Not (rs.EOF)

        rs.Close()
        rs = Nothing
    End Function
#End Region
#End Region
#Region "Control Events"
    Private Sub txtDomain_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSecType.TextChanged
        bRecordHasChanged = True
    End Sub

    Private Sub txtFullName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFullName.TextChanged
        bRecordHasChanged = True
    End Sub

    Private Sub txtName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        ' Letters are uppercased and whitespace becomes Char.MinValue before the empty check, so a
        ' name typed as "j doe" arrives as "JDOE" only if that check drops the key.
        eventArgs.KeyChar = UCase(eventArgs.KeyChar)
        If System.Char.IsWhiteSpace(eventArgs.KeyChar) Then eventArgs.KeyChar = Char.MinValue
        If eventArgs.KeyChar = "" Then eventArgs.Handled = True
    End Sub

    Private Sub txtName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtName.TextChanged
        bRecordHasChanged = True
    End Sub

    Private Sub Save_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save_Button.Click
        Dim r As System.Windows.Forms.DialogResult

        r = SaveRecord(False)
        If r = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' Reaching this point means the result was OK or No, or None after DropDead, and that
        ' becomes the dialog's result.
        Me.DialogResult = r
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region
#Region "Database Calls"
    Private Function selPasswordLoginWithName(ByVal UserName As String) As String
        Dim sql As String
        sql = "SELECT UserID" & vbCrLf
        sql = sql & "FROM SystemUser" & vbCrLf
        ' Single quotes are doubled so a name like O'NEIL stays inside the SQL string literal.
        sql = sql & "WHERE SystemUser.Name='" & Replace(UserName, "'", "''") & "'" & vbCrLf
        ' Domain IS NULL limits the match to password logins, so domain users with the same name
        ' do not count.
        sql = sql & "AND SystemUser.Domain IS NULL" & vbCrLf
        selPasswordLoginWithName = sql
    End Function
#End Region
End Class
