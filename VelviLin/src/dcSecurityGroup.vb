' Maps one SecurityGroup table row onto an object through ADO recordsets. ReadFromDatabase opens a
' SELECT by id and passes it to ReadFromADORecordset, which fills three cDBStatus holders or
' resets them to new-record defaults. Setters raise HasChanged, and SaveToDatabase inserts or
' updates only while it is set. Description is the nullable column: blank or whitespace-only text
' is written as NULL, and NULL reads back as an empty string. The lazy loads in Name and
' Description keep whichever of the two was already set.
Option Explicit On

Imports ADODB
Imports VelviLin.cDBStatusBase


'------------------------------------------------------------------------------------------
' Class for accessing data for Security Group. 
'------------------------------------------------------------------------------------------
''' <summary>
''' Holds one SecurityGroup row. It works like dcSecurityFeature, except that Description may be
''' NULL in the database.
''' </summary>
Public Class dcSecurityGroup
    ''' <summary>
    ''' Id of an object with no stored row. ReadFromADORecordset returns to it when the SELECT is
    ''' empty, and because the lazy loads need an id above zero, it never starts one.
    ''' </summary>
    Public Const NEW_RECORD As Int32 = -1
    ''' <summary>
    ''' Connection used by every query here; this class neither opens nor closes it.
    ''' </summary>
    Friend dbConnection As ADODB.Connection

    ''' <summary>
    ''' Dirty flag behind HasChanged; SaveToDatabase exits early while it is False.
    ''' </summary>
    Private mClassDataHasChanged As Boolean
    Private mSecurityGroupID As cDBStatusLong
    Private mName As cDBStatusString
    Private mDescription As cDBStatusString
    Public Event ClassDataChanged(ByVal status As Boolean)
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub
    '------------------------------------------------------------------------------------------
    Public Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.new()
        mSecurityGroupID = New cDBStatusLong()
        mName = New cDBStatusString()
        mDescription = New cDBStatusString()
        dbConnection = dbCn
        ' The MinValue read time tags the NEW_RECORD id as never read from the database.
        mSecurityGroupID.Value(DateTime.MinValue) = NEW_RECORD
    End Sub

    Public Enum ReadStatus
        ReadFailed = 0
        NoRecord = 1
        RecordFound = 2
    End Enum

    '------------------------------------------------------------------------------------------
    Public Function ReadFromDatabase(ByVal dbSecurityGroupID As Long) As ReadStatus
        ' Loads the row for the given id; this class has no lookup by name. An exception shows a
        ' message box and yields ReadFailed, and HasChanged is cleared on every path.
        Dim securityGroupRS As ADODB.Recordset = New ADODB.Recordset
        Dim readStat As ReadStatus
        Dim currentTime As DateTime
        Try
            securityGroupRS.LockType = 1 'Read only records LockTypeEnum.adLockReadOnly
            currentTime = Now
            securityGroupRS.Open(SqlSELSecurityGroupWithSecurityGroupID(dbSecurityGroupID), _
                        dbConnection, CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)
            ' Only the current row is read, and this call already clears HasChanged; the later
            ' clear also covers an exception from Open.
            readStat = ReadFromADORecordset(securityGroupRS)
            securityGroupRS.Close()
        Catch ex As Exception
            readStat = ReadStatus.ReadFailed
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "dcSecurityGroup.ReadFromDatabase")
        End Try
        securityGroupRS = Nothing
        HasChanged = False
        Return readStat
    End Function
    '------------------------------------------------------------------------------------------
    Public Enum SaveStatus
        SaveFailed = 0
        SaveCanceled = 1
        NewRecordSave = 2 'Success
        ExistingRecordSave = 3 'Success
        NoChangesNothingSaved = 4 'Success
    End Enum

    Public Function SaveToDatabase() As SaveStatus
        ' Inserts when no row has the current id, otherwise updates Name and Description. The id
        ' column is not written: after Update it is read back, so an inserted row's identity value
        ' becomes SecurityGroupID.
        Dim securityGroupRS As ADODB.Recordset = New ADODB.Recordset
        Dim saveStat As SaveStatus = SaveStatus.NoChangesNothingSaved
        Dim currentTime As DateTime
        Dim ex As Exception
        If mClassDataHasChanged = False Then
            'No need to save
            saveStat = SaveStatus.NoChangesNothingSaved
        Else
            Try
                securityGroupRS.LockType = 3 'adLockOptimistic
                securityGroupRS.CursorType = 1 'adOpenKeyset 
                ' The lock and cursor settings above make the result updatable, and an empty
                ' result turns the save into an insert.
                securityGroupRS.Open(SqlSELSecurityGroupWithSecurityGroupID(mSecurityGroupID.Value), _
                         dbConnection, CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)
                If securityGroupRS.EOF Then
                    securityGroupRS.AddNew()
                    saveStat = SaveStatus.NewRecordSave
                Else
                    'Record exists Edit it
                    saveStat = SaveStatus.ExistingRecordSave
                End If
                securityGroupRS.Fields("Name").Value = mName.Value
                ' Trim makes whitespace-only text count as blank, so "  " is stored as NULL and
                ' later reads back as "".
                If Trim(mDescription.Value) = "" Then
                    securityGroupRS.Fields("Description").Value = DBNull.Value
                Else
                    securityGroupRS.Fields("Description").Value = mDescription.Value
                End If
                securityGroupRS.Update()
                currentTime = Now
                ' Stamps both string holders with the save time, treating what was written as the
                ' current database values.
                mName.LastReadFromDatabase = currentTime
                mDescription.LastReadFromDatabase = currentTime

                'If adding a new record set the record ID which is read only
                mSecurityGroupID.Value(currentTime) = securityGroupRS.Fields("SecurityGroupID").Value
                securityGroupRS.Close()
                ' Cleared inside the Try, right after a completed Update, so a failure anywhere
                ' above leaves the object dirty for a retry.
                HasChanged = False
            Catch ex
                ' The recordset is closed before the blocking message box, so it is not held open
                ' while the box waits.
                CloseRecordset(securityGroupRS)
                MsgBox(ex.Message(), MsgBoxStyle.Critical, "dcSecurityGroup.SaveToDatabase")
                saveStat = SaveStatus.SaveFailed
            End Try
        End If
        securityGroupRS = Nothing
        Return saveStat
    End Function
    '------------------------------------------------------------------------------------------
    Public Function DeleteFromDatabase() As Boolean
        ' Deletes the row with the current id. Returns True whether a row was deleted or none
        ' existed, and False only when an exception was caught. The in-memory values stay, and
        ' HasChanged is cleared either way.
        Dim securityGroupRS As ADODB.Recordset = New ADODB.Recordset
        Try
            securityGroupRS.LockType = 3 'adLockOptimistic
            securityGroupRS.CursorType = 1 'adOpenKeyset 
            securityGroupRS.Open(SqlSELSecurityGroupWithSecurityGroupID(mSecurityGroupID.Value), _
                    dbConnection, CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)
            If securityGroupRS.EOF = False Then
                securityGroupRS.Delete(AffectEnum.adAffectCurrent)
                DeleteFromDatabase = True
            Else
                DeleteFromDatabase = True
            End If
            securityGroupRS.Close()
        Catch ex As Exception
            CloseRecordset(securityGroupRS)
            MsgBox(ex.Message())
            DeleteFromDatabase = False
        End Try
        HasChanged = False
        securityGroupRS = Nothing
    End Function
    '------------------------------------------------------------------------------------------
    Public Function ReadFromADORecordset(ByRef securityGroupRS As ADODB.Recordset) As ReadStatus
        ' Copies the current row into the holders with one shared read time, leaving the
        ' recordset's position and open state to the caller. On EOF the object is reset to a blank
        ' new record.
        Dim currentTime As DateTime
        Dim readStat As ReadStatus

        Try
            If securityGroupRS.EOF = False Then
                currentTime = Now
                readStat = ReadStatus.RecordFound

                mSecurityGroupID.Value(currentTime) = securityGroupRS.Fields("SecurityGroupID").Value
                mName.Value(currentTime) = securityGroupRS.Fields("Name").Value
                ' IsDBNull maps a NULL Description to "", the same value that a blank Description
                ' is saved from.
                If Not IsDBNull(securityGroupRS.Fields("Description").Value) Then
                    mDescription.Value(currentTime) = securityGroupRS.Fields("Description").Value
                Else
                    mDescription.Value(currentTime) = ""
                End If
            Else
                readStat = ReadStatus.NoRecord
                ' With no row, the object returns to a blank new record, so filling it and saving
                ' inserts a row.
                mSecurityGroupID.Value(DateTime.MinValue) = NEW_RECORD
                mSecurityGroupID.TimeLastReadFromDatabase = Nothing
                mName.Value(DateTime.MinValue) = ""
                mDescription.Value(DateTime.MinValue) = ""
            End If
        Catch ex As Exception
            readStat = ReadStatus.ReadFailed
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "dcSecurityGroup.ReadFromADORecordset")
        End Try
        HasChanged = False
        Return readStat
    End Function

    Public Overridable Property HasChanged() As Boolean
        Get
            Return mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            ' ClassDataChanged fires only when the flag actually flips, not on every edit.
            If mClassDataHasChanged <> Value Then
                mClassDataHasChanged = Value
                CauseClassDataChangedEvent()
            End If
        End Set
    End Property
    '------------------------------------------------------------------------------------------
    Public Property SecurityGroupID() As Long
        Get
            Return mSecurityGroupID.Value
        End Get
        'This is so the user can set the value to force a load.
        Set(ByVal Value As Long)
            ' A different id marks the object dirty. With a positive id and a field not yet
            ' filled, the next Name or Description read loads that row and clears the flag.
            If mSecurityGroupID.Value <> Value Then
                mSecurityGroupID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Friend overload that takes the read time; it flags a change when the value differs, then
    ''' records that time.
    ''' </summary>
    Friend WriteOnly Property SecurityGroupID(ByVal TimeReadFromDB As DateTime) As Long
        Set(ByVal Value As Long)
            If mSecurityGroupID.Value <> Value Then
                mSecurityGroupID.Value = Value
                HasChanged = True
            End If
            mSecurityGroupID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    '------------------------------------------------------------------------------------------
    Public Property Name() As String
        Get
            ' The first read of an unset field on a stored record loads the whole row. A
            ' Description that was already set is kept and still counts as a change.
            If mName.Source = eSource.Initial And mSecurityGroupID.Value > 0 Then
                Dim pendingDescription As String = mDescription.Value
                Dim keepDescription As Boolean = mDescription.Source <> eSource.Initial
                ' If no row has the id, the reload resets the id to NEW_RECORD and blanks both
                ' strings before the kept Description is put back.
                ReadFromDatabase(mSecurityGroupID.Value)
                If keepDescription Then Me.Description = pendingDescription
            End If
            Return mName.Value
        End Get
        Set(ByVal Value As String)
            If mName.Value <> Value Then
                mName.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Name(ByVal TimeReadFromDB As DateTime) As String
        Set(ByVal Value As String)
            If mName.Value <> Value Then
                mName.Value = Value
                HasChanged = True
            End If
            mName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    '------------------------------------------------------------------------------------------
    Public Property Description() As String
        Get
            ' Same lazy load as Name, keeping a Name that was already set.
            If mDescription.Source = eSource.Initial And mSecurityGroupID.Value > 0 Then
                Dim pendingName As String = mName.Value
                Dim keepName As Boolean = mName.Source <> eSource.Initial
                ' Reloads all three fields and clears HasChanged, so reassigning the kept Name
                ' through the public setter is what marks it dirty again.
                ReadFromDatabase(mSecurityGroupID.Value)
                If keepName Then Me.Name = pendingName
            End If
            Return mDescription.Value
        End Get
        Set(ByVal Value As String)
            If mDescription.Value <> Value Then
                mDescription.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Description(ByVal TimeReadFromDB As DateTime) As String
        Set(ByVal Value As String)
            If mDescription.Value <> Value Then
                mDescription.Value = Value
                HasChanged = True
            End If
            mDescription.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    '------------------------------------------------------------------------------------------
    Private Function SqlSELSecurityGroupWithSecurityGroupID(ByVal dbSecurityGroupID As Long) As String
        ' The Long is appended as digits, e.g. 7 gives WHERE SecurityGroup.SecurityGroupID=7.
        Dim SQL As String = ""
        SQL &= "SELECT " & vbCrLf
        SQL &= "SecurityGroupID," & vbCrLf
        SQL &= "Name," & vbCrLf
        SQL &= "Description" & vbCrLf
        SQL &= "FROM SecurityGroup" & vbCrLf
        SQL &= "WHERE SecurityGroup.SecurityGroupID=" & dbSecurityGroupID & vbCrLf
        Return SQL
    End Function
    '------------------------------------------------------------------------------------------
    Public Sub CopyFrom(ByRef SecurityGroup As dcSecurityGroup)
        ' Reads through the other object's public getters, which may lazy-load its row. The holder
        ' setters used here do not touch HasChanged.
        mSecurityGroupID.Value = SecurityGroup.SecurityGroupID
        mName.Value = SecurityGroup.Name
        mDescription.Value = SecurityGroup.Description
    End Sub

    '------------------------------------------------------------------------------------------
    Public Sub DifferencesWith(ByRef SecurityGroup As dcSecurityGroup, ByRef returnVal As String)
        ' Appends one line per differing field to returnVal without clearing it first, e.g.
        ' descriptions X and Y add "Description: X <> Y". Matching objects leave returnVal
        ' unchanged.
        If mSecurityGroupID.Value <> SecurityGroup.SecurityGroupID Then
            returnVal &= "Security Group ID: " & CStr(mSecurityGroupID.Value) & " <> " & CStr(SecurityGroup.SecurityGroupID) & vbCrLf
        End If
        If mName.Value <> SecurityGroup.Name Then
            returnVal &= "Name: " & CStr(mName.Value) & " <> " & CStr(SecurityGroup.Name) & vbCrLf
        End If
        If mDescription.Value <> SecurityGroup.Description Then
            returnVal &= "Description: " & CStr(mDescription.Value) & " <> " & CStr(SecurityGroup.Description) & vbCrLf
        End If
    End Sub
    '------------------------------------------------------------------------------------------

End Class
