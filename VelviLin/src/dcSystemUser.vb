Imports ADODB

''' <summary>
''' Holds one SystemUser row. Fields load lazily once UserID is above zero. A blank Password, Domain
''' or Fullname is stored as Null, which the login queries test with IS NULL. Saves and deletes
''' check LastUpdated to detect concurrent edits.
''' </summary>
Public Class dcSystemUser

    Public Const NEW_RECORD As Long = -1
    Friend dbConnection As ADODB.Connection

    Private mClassDataHasChanged As Boolean
    Private mUserID As New cDBStatusLong
    Private mName As New cDBStatusString
    Private mFullname As New cDBStatusString
    Private mPassword As New cDBStatusString
    Private mDomain As New cDBStatusString
    Private mContactID As New cDBStatusLong
    Private mLastLogin As New cDBStatusDate
    Private mAccountDisabled As New cDBStatusBoolean
    Private mLastUpdated As New cDBStatusDate
    Private mLastUpdatedBy As New cDBStatusString

    Public Event ClassDataChanged(ByVal status As Boolean)
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    Public Event LastUpdatedMismatch(ByRef cancel As Boolean)
    Private Sub CauseLastUpdatedMismatchEvent(ByRef cancelUpdate As Boolean)
        RaiseEvent LastUpdatedMismatch(cancelUpdate)
    End Sub

    Public Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.New()
        dbConnection = dbCn
        mUserID.Value(DateTime.MinValue) = NEW_RECORD
    End Sub

    Public Enum ReadStatus
        ReadFailed = 0
        NoRecord = 1
        RecordFound = 2
    End Enum

    Public Enum SaveStatus
        SaveFailed = 0
        SaveCanceled = 1
        NewRecordSave = 2 'Success
        ExistingRecordSave = 3 'Success
        NoChangesNothingSaved = 4 'Success
    End Enum

    '------------------------------------------------------------------------------------------
    Public Function ReadFromDatabase(ByVal dbUserID As Long) As ReadStatus
        Dim systemUserRS As New ADODB.Recordset
        Dim readStat As ReadStatus
        Try
            systemUserRS.LockType = LockTypeEnum.adLockReadOnly
            systemUserRS.Open(CmdSELSystemUserWithUserID(dbUserID), dbConnection)
            readStat = ReadFromADORecordset(systemUserRS)
            systemUserRS.Close()
        Catch ex As Exception
            readStat = ReadStatus.ReadFailed
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "dcSystemUser.ReadFromDatabase")
        End Try
        systemUserRS = Nothing
        HasChanged = False
        Return readStat
    End Function

    '------------------------------------------------------------------------------------------
    Public Function ReadFromADORecordset(ByRef systemUserRS As ADODB.Recordset) As ReadStatus
        Dim readStat As ReadStatus
        Try
            If Not systemUserRS.EOF Then
                Dim timeRead As DateTime = Now
                readStat = ReadStatus.RecordFound
                mUserID(timeRead) = systemUserRS.Fields("UserID").Value
                mName(timeRead) = systemUserRS.Fields("Name").Value
                mFullname(timeRead) = TextOrBlank(systemUserRS.Fields("FullName").Value)
                mPassword(timeRead) = TextOrBlank(systemUserRS.Fields("Password").Value)
                mDomain(timeRead) = TextOrBlank(systemUserRS.Fields("Domain").Value)
                If IsDBNull(systemUserRS.Fields("ContactID").Value) Then
                    mContactID(timeRead) = 0
                Else
                    mContactID(timeRead) = systemUserRS.Fields("ContactID").Value
                End If
                mLastLogin(timeRead) = systemUserRS.Fields("LastLogin").Value
                mAccountDisabled(timeRead) = (systemUserRS.Fields("AccountDisabled").Value = True)
                mLastUpdated(timeRead) = systemUserRS.Fields("LastUpdated").Value
                mLastUpdatedBy(timeRead) = systemUserRS.Fields("LastUpdatedBy").Value
            Else
                readStat = ReadStatus.NoRecord
                mUserID(DateTime.MinValue) = NEW_RECORD
                mUserID.TimeLastReadFromDatabase = Nothing
                mName(DateTime.MinValue) = ""
                mFullname(DateTime.MinValue) = ""
                mPassword(DateTime.MinValue) = ""
                mDomain(DateTime.MinValue) = ""
                mContactID(DateTime.MinValue) = 0
                mLastLogin(DateTime.MinValue) = Nothing
                mAccountDisabled(DateTime.MinValue) = False
                mLastUpdated(DateTime.MinValue) = Nothing
                mLastUpdatedBy(DateTime.MinValue) = ""
            End If
        Catch ex As Exception
            readStat = ReadStatus.ReadFailed
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "dcSystemUser.ReadFromADORecordset")
        End Try
        HasChanged = False
        Return readStat
    End Function

    '------------------------------------------------------------------------------------------
    Public Function SaveToDatabase() As SaveStatus
        Dim systemUserRS As New ADODB.Recordset
        Dim saveStat As SaveStatus = SaveStatus.NoChangesNothingSaved
        Dim cancelUpdate As Boolean
        If Not mClassDataHasChanged Then Return saveStat
        Try
            With systemUserRS
                .LockType = LockTypeEnum.adLockOptimistic
                .CursorType = CursorTypeEnum.adOpenKeyset
                .Open(CmdSELSystemUserWithUserID(mUserID.Value), dbConnection)
                If .EOF Then
                    .AddNew()
                    saveStat = SaveStatus.NewRecordSave
                Else
                    saveStat = SaveStatus.ExistingRecordSave
                    If Not IsDBNull(.Fields("LastUpdated").Value) Then
                        If mLastUpdated.Value <> .Fields("LastUpdated").Value Then
                            CauseLastUpdatedMismatchEvent(cancelUpdate)
                            If cancelUpdate Then
                                .Close()
                                saveStat = SaveStatus.SaveCanceled
                                Exit Try
                            End If
                        End If
                    End If
                End If
                .Fields("Name").Value = mName.Value
                .Fields("FullName").Value = BlankAsNull(mFullname.Value)
                .Fields("Password").Value = BlankAsNull(mPassword.Value)
                .Fields("Domain").Value = BlankAsNull(mDomain.Value)
                .Fields("ContactID").Value = mContactID.Value
                .Fields("LastLogin").Value = mLastLogin.Value
                .Fields("AccountDisabled").Value = mAccountDisabled.Value
                .Fields("LastUpdated").Value = Now
                .Fields("LastUpdatedBy").Value = UCase(Mid(My.User.Name, InStr(My.User.Name, "\") + 1))
                .Update()
                Dim timeSaved As DateTime = Now
                mName.LastReadFromDatabase = timeSaved
                mFullname.LastReadFromDatabase = timeSaved
                mPassword.LastReadFromDatabase = timeSaved
                mDomain.LastReadFromDatabase = timeSaved
                mContactID.LastReadFromDatabase = timeSaved
                mLastLogin.LastReadFromDatabase = timeSaved
                mAccountDisabled.LastReadFromDatabase = timeSaved
                ' For a new row this replaces NEW_RECORD with the key the database assigned.
                mUserID(timeSaved) = .Fields("UserID").Value
                mLastUpdated(timeSaved) = .Fields("LastUpdated").Value
                mLastUpdatedBy(timeSaved) = .Fields("LastUpdatedBy").Value
                .Close()
            End With
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "dcSystemUser.SaveToDatabase")
            saveStat = SaveStatus.SaveFailed
        End Try
        HasChanged = False
        systemUserRS = Nothing
        Return saveStat
    End Function

    '------------------------------------------------------------------------------------------
    Public Function DeleteFromDatabase() As Boolean
        Dim systemUserRS As New ADODB.Recordset
        Dim cancelUpdate As Boolean
        Try
            With systemUserRS
                .LockType = LockTypeEnum.adLockOptimistic
                .CursorType = CursorTypeEnum.adOpenKeyset
                .Open(CmdSELSystemUserWithUserID(mUserID.Value), dbConnection)
                If Not .EOF Then
                    If Not IsDBNull(.Fields("LastUpdated").Value) Then
                        If mLastUpdated.Value <> .Fields("LastUpdated").Value Then
                            CauseLastUpdatedMismatchEvent(cancelUpdate)
                            If cancelUpdate Then
                                .Close()
                                DeleteFromDatabase = False
                                Exit Try
                            End If
                        End If
                    End If
                    .Delete(AffectEnum.adAffectCurrent)
                End If
                DeleteFromDatabase = True
                .Close()
            End With
        Catch ex As Exception
            MsgBox(ex.Message())
            DeleteFromDatabase = False
        End Try
        HasChanged = False
        systemUserRS = Nothing
    End Function

    '------------------------------------------------------------------------------------------
    Public Overridable Property HasChanged() As Boolean
        Get
            Return mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            If mClassDataHasChanged <> Value Then
                mClassDataHasChanged = Value
                CauseClassDataChangedEvent()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The first read of a field not yet loaded, on a stored user, loads the whole row.
    ''' </summary>
    Private Sub LoadIfInitial(ByVal field As cDBStatusBase)
        If field.Source = cDBStatusBase.eSource.Initial And mUserID.Value > 0 Then
            ReadFromDatabase(mUserID.Value)
        End If
    End Sub

    'This is so the user can set the value to force a load.
    Public Property UserID() As Long
        Get
            Return mUserID.Value
        End Get
        Set(ByVal Value As Long)
            If mUserID.Value <> Value Then
                mUserID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Public Property Name() As String
        Get
            LoadIfInitial(mName)
            Return mName.Value
        End Get
        Set(ByVal Value As String)
            If mName.Value <> Value Then
                mName.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Public Property Fullname() As String
        Get
            LoadIfInitial(mFullname)
            Return mFullname.Value
        End Get
        Set(ByVal Value As String)
            If mFullname.Value <> Value Then
                mFullname.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Public Property Password() As String
        Get
            LoadIfInitial(mPassword)
            Return mPassword.Value
        End Get
        Set(ByVal Value As String)
            If mPassword.Value <> Value Then
                mPassword.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Public Property Domain() As String
        Get
            LoadIfInitial(mDomain)
            Return mDomain.Value
        End Get
        Set(ByVal Value As String)
            If mDomain.Value <> Value Then
                mDomain.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Public Property ContactID() As Long
        Get
            LoadIfInitial(mContactID)
            Return mContactID.Value
        End Get
        Set(ByVal Value As Long)
            If mContactID.Value <> Value Then
                mContactID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Public Property LastLogin() As Date
        Get
            LoadIfInitial(mLastLogin)
            Return mLastLogin.Value
        End Get
        Set(ByVal Value As Date)
            If mLastLogin.Value <> Value Then
                mLastLogin.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Public Property AccountDisabled() As Boolean
        Get
            LoadIfInitial(mAccountDisabled)
            Return mAccountDisabled.Value
        End Get
        Set(ByVal Value As Boolean)
            If mAccountDisabled.Value <> Value Then
                mAccountDisabled.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Public ReadOnly Property LastUpdated() As Date
        Get
            LoadIfInitial(mLastUpdated)
            Return mLastUpdated.Value
        End Get
    End Property

    Public ReadOnly Property LastUpdatedBy() As String
        Get
            LoadIfInitial(mLastUpdatedBy)
            Return mLastUpdatedBy.Value
        End Get
    End Property

    '------------------------------------------------------------------------------------------
    Private Shared Function TextOrBlank(ByVal value As Object) As String
        If IsDBNull(value) Then Return ""
        Return CStr(value)
    End Function

    Private Shared Function BlankAsNull(ByVal value As String) As Object
        If Trim(value) = "" Then Return DBNull.Value
        Return value
    End Function

    Private Function CmdSELSystemUserWithUserID(ByVal dbUserID As Long) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = dbConnection
        cmd.CommandText = "SELECT UserID, Name, Password, Domain, FullName, ContactID, LastLogin, " & _
            "AccountDisabled, LastUpdated, LastUpdatedBy FROM SystemUser WHERE SystemUser.UserID=?"
        cmd.Parameters.Append(cmd.CreateParameter("UserID", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 4, dbUserID))
        Return cmd
    End Function

End Class
