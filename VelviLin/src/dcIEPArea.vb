' Maps one row of the IEPArea table (ID, Inactive flag, Name) onto an object that remembers
' whether it has unsaved edits. Each field lives in a status wrapper, and all setters share one
' dirty flag that raises ClassDataChanged when it flips. ReadFromDatabase and ReadFromADORecordset
' fill the fields and clear the flag. SaveToDatabase writes them back and picks up the stored ID.
' The Inactive and Name getters load the row on first use when the object has a positive ID.
Option Explicit On

Public Class dcIEPArea
    ''' <summary>
    ''' The ID a fresh object starts with and gets back after a read finds no row; a Long parameter
    ''' can only put digits and a minus sign into the WHERE clause built later.
    ''' </summary>
    Public Const NEW_RECORD As Integer = -1

    Friend dbConnection As ADODB.Connection
    ''' <summary>
    ''' The dirty flag shared by every setter; only HasChanged writes it, so the change event fires
    ''' once per flip.
    ''' </summary>
    Private mClassDataHasChanged As Boolean
    Private mIEPAreaID As New cDBStatusLong
    Private mInactive As New cDBStatusBoolean
    Private mName As New cDBStatusString

    Public Event ClassDataChanged(ByVal status As Boolean)

    Public Sub New(ByRef dbCn As ADODB.Connection)
        dbConnection = dbCn
        ' Starting at NEW_RECORD (-1) keeps the getters' lazy load off, since it needs an ID above
        ' zero, and lets a first save insert a row.
        mIEPAreaID.Value(CType(Nothing, Date)) = dcIEPArea.NEW_RECORD

    End Sub

    ' Used for self monitoring data
    Private Sub CauseClassDataChangedEvent()
        ' Sends the flag's new value; HasChanged calls this only after the value has actually
        ' changed.
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    Public Enum ReadStatus
        ReadFailed = 0
        NoRecord = 1
        RecordFound = 2
    End Enum
    ''' <summary>
    ''' Opens a read-only query for one ID and hands the recordset to ReadFromADORecordset, which
    ''' fills the fields and sets the status.
    ''' </summary>
    Public Function ReadFromDatabase(ByVal dbIEPAreaID As Long) As dcIEPArea.ReadStatus
        Dim Now As Date
        Dim IEPAreaRS As New ADODB.Recordset
        Try
            With IEPAreaRS
                .LockType = ADODB.LockTypeEnum.adLockReadOnly
                Now = DateAndTime.Now
                ' Open gets unspecified cursor and lock types, so the recordset properties set
                ' just before it apply.
                .Open(SqlSELIEPAreaWithIEPAreaID(dbIEPAreaID), dbConnection, ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)
                ReadFromDatabase = ReadFromADORecordset(IEPAreaRS)
                .Close()
            End With
        Catch excError As Exception
            ReadFromDatabase = ReadStatus.ReadFailed
            MsgBox(excError.Message, MsgBoxStyle.Critical, "dcIEPArea.ReadFromDatabase")
        End Try
        IEPAreaRS = Nothing
        ' Runs even after a failure, so the object reports no pending edits afterward.
        HasChanged = False
    End Function

    Public Enum SaveStatus
        SaveFailed = 0
        SaveCanceled = 1
        NewRecordSave = 2
        ExistingRecordSave = 3
        NoChangesNothingSaved = 4
    End Enum
    ''' <summary>
    ''' Returns early without touching the database when nothing has changed; otherwise it inserts
    ''' or updates depending on whether the current ID matches a row.
    ''' </summary>
    Public Function SaveToDatabase() As dcIEPArea.SaveStatus
        Dim IEPAreaRS As New ADODB.Recordset
        SaveToDatabase = SaveStatus.NoChangesNothingSaved
        If Not mClassDataHasChanged Then
            SaveToDatabase = SaveStatus.NoChangesNothingSaved
            Exit Function
        End If
        Dim Now As Date
        Try
            With IEPAreaRS
                .LockType = ADODB.LockTypeEnum.adLockOptimistic
                .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
                .Open(SqlSELIEPAreaWithIEPAreaID(mIEPAreaID.Value), dbConnection, ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)
                ' A new object queries ID -1; when no row has that ID the result is empty, so a
                ' row is added and NewRecordSave is returned.
                If .EOF Then
                    .AddNew()
                    SaveToDatabase = SaveStatus.NewRecordSave
                Else
                    SaveToDatabase = SaveStatus.ExistingRecordSave
                End If
                If Me.mInactive.Value = True Then
                    .Fields("Inactive").Value = True
                Else
                    .Fields("Inactive").Value = False
                End If
                .Fields("Name").Value = mName.Value
                .Update()
                Now = DateAndTime.Now
                mInactive.LastReadFromDatabase = Now
                mName.LastReadFromDatabase = Now

                ' Read back after Update so that an inserted row's stored ID replaces -1 in this
                ' object.
                Me.mIEPAreaID.Value(Now) = CType(.Fields("IEPAreaID").Value, Long)
                .Close()
            End With
        Catch excError As Exception
            MsgBox(excError.Message, MsgBoxStyle.Critical, "dcIEPArea.SaveToDatabase")
            SaveToDatabase = SaveStatus.SaveFailed
            CloseRecordset(IEPAreaRS)
        End Try
        ' This is cleared only when the save did not fail. Until a field changes again,
        ' further saves return NoChangesNothingSaved.
        If SaveToDatabase <> SaveStatus.SaveFailed Then HasChanged = False
        IEPAreaRS = Nothing
    End Function
    ''' <summary>
    ''' Returns True whether or not a matching row existed, and False only when ADO throws.
    ''' </summary>
    Public Function DeleteFromDatabase() As Boolean
        Dim IEPAreaRS As New ADODB.Recordset
        Try
            With IEPAreaRS
                .LockType = ADODB.LockTypeEnum.adLockOptimistic
                .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
                .Open(SqlSELIEPAreaWithIEPAreaID(mIEPAreaID.Value), dbConnection, ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)
                If Not .EOF Then
                    .Delete()
                    DeleteFromDatabase = True
                Else
                    DeleteFromDatabase = True
                End If
                .Close()
            End With
        Catch excError As Exception
            MsgBox(excError.Message)
            DeleteFromDatabase = False
            If IEPAreaRS.State = ADODB.ObjectStateEnum.adStateOpen Then IEPAreaRS.Close()
        End Try
        ' Cleared on success and failure alike; the in-memory ID and fields are left as they were.
        HasChanged = False
        IEPAreaRS = Nothing
    End Function

    ''' <summary>
    ''' Reads only the row the recordset is currently on, so a caller can pass a recordset it is
    ''' moving through. At EOF the fields reset to new-record values: ID -1, Inactive False, Name
    ''' empty.
    ''' </summary>
    Public Function ReadFromADORecordset(ByRef IEPAreaRS As ADODB.Recordset) As dcIEPArea.ReadStatus
        Try
            If Not IEPAreaRS.EOF Then
                Dim Now As Date = DateAndTime.Now()
                ReadFromADORecordset = ReadStatus.RecordFound
                mIEPAreaID.Value(Now) = CType(IEPAreaRS.Fields("IEPAreaID").Value, Long)
                ' Comparing with True stores a plain Boolean whatever the field's value type is.
                If IEPAreaRS.Fields("Inactive").Value = True Then
                    mInactive.Value(Now) = True
                Else
                    mInactive.Value(Now) = False
                End If
                mName.Value(Now) = CType(IEPAreaRS.Fields("Name").Value, String)
            Else
                ReadFromADORecordset = ReadStatus.NoRecord
                mIEPAreaID.Value(CType(Nothing, Date)) = dcIEPArea.NEW_RECORD
                ' The read time is cleared as well, so the object looks as if it has never been
                ' loaded.
                mIEPAreaID.TimeLastReadFromDatabase = CType(Nothing, Date)
                mInactive.Value(CType(Nothing, Date)) = False
                mName.Value(CType(Nothing, Date)) = ""
            End If
        Catch excError As Exception
            ReadFromADORecordset = ReadStatus.ReadFailed
            MsgBox(excError.Message, MsgBoxStyle.Critical, "dcIEPArea.ReadFromADORecordset")
        End Try
        ' The values just read count as the stored state, so the flag is cleared. This also
        ' happens after a failed read.
        HasChanged = False
    End Function

    Public Overridable Property HasChanged() As Boolean
        Get
            HasChanged = mClassDataHasChanged
        End Get
        Set(ByVal value As Boolean)
            ' Returning when the value is unchanged keeps ClassDataChanged from firing on repeated
            ' sets.
            If mClassDataHasChanged = value Then Exit Property
            mClassDataHasChanged = value
            CauseClassDataChangedEvent()
        End Set
    End Property

    ''' <summary>
    ''' Sets the value and records when it was read. The time is stamped even when the value is
    ''' unchanged, and only a different value marks the object changed.
    ''' </summary>
    Friend WriteOnly Property IEPAreaID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal value As Long)
            If Not mIEPAreaID.Value = value Then
                mIEPAreaID.Value = value
                HasChanged = True
            End If
            mIEPAreaID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property IEPAreaID() As Long
        Get
            IEPAreaID = mIEPAreaID.Value
        End Get
        Set(ByVal value As Long)
            If mIEPAreaID.Value = value Then Exit Property
            mIEPAreaID.Value = value
            HasChanged = True
        End Set
    End Property

    Friend WriteOnly Property Inactive(ByVal TimeReadFromDB As Date) As Boolean
        Set(ByVal value As Boolean)
            If Not mInactive.Value = value Then
                mInactive.Value = value
                HasChanged = True
            End If
            mInactive.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property Inactive() As Boolean
        Get
            ' If this field has never been set or loaded and the record has a stored ID, the whole
            ' record is read first. A Name that was already set is kept and still counts as a change.
            If mInactive.Source = cDBStatusBase.eSource.Initial And mIEPAreaID.Value > 0 Then
                Dim pendingName As String = mName.Value
                Dim keepName As Boolean = mName.Source <> cDBStatusBase.eSource.Initial
                ' Example: Name was set to "Art" on an object with ID 12 whose stored Name is
                ' "Math". Reading Inactive loads row 12, which clears the flag, then sets Name
                ' back to "Art"; because that differs, HasChanged turns True again.
                ReadFromDatabase(mIEPAreaID.Value)
                If keepName Then Me.Name = pendingName
            End If
            Inactive = mInactive.Value
        End Get
        Set(ByVal value As Boolean)
            If mInactive.Value = value Then Exit Property
            mInactive.Value = value
            HasChanged = True
        End Set
    End Property

    Friend WriteOnly Property Name(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If Not mName.Value = value Then
                mName.Value = value
                HasChanged = True
            End If
            mName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property Name() As String
        Get
            ' Mirrors the Inactive getter: if Name was never loaded and the ID is above zero, the
            ' row is read first, and an Inactive value that was set beforehand is reapplied
            ' through its public setter.
            If mName.Source = cDBStatusBase.eSource.Initial And mIEPAreaID.Value > 0 Then
                Dim pendingInactive As Boolean = mInactive.Value
                Dim keepInactive As Boolean = mInactive.Source <> cDBStatusBase.eSource.Initial
                ReadFromDatabase(mIEPAreaID.Value)
                If keepInactive Then Me.Inactive = pendingInactive
            End If
            Name = mName.Value
        End Get
        Set(ByVal value As String)
            If mName.Value = value Then Exit Property
            mName.Value = value
            HasChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Example: 12 gives a query ending "WHERE IEPArea.IEPAreaID=12", which selects the three
    ''' columns the read and save code use.
    ''' </summary>
    Private Function SqlSELIEPAreaWithIEPAreaID(ByVal dbIEPAreaID As Long) As String
        SqlSELIEPAreaWithIEPAreaID = "SELECT " & vbCrLf
        SqlSELIEPAreaWithIEPAreaID = SqlSELIEPAreaWithIEPAreaID & "IEPAreaID," & vbCrLf
        SqlSELIEPAreaWithIEPAreaID = SqlSELIEPAreaWithIEPAreaID & "Inactive," & vbCrLf
        SqlSELIEPAreaWithIEPAreaID = SqlSELIEPAreaWithIEPAreaID & "Name" & vbCrLf
        SqlSELIEPAreaWithIEPAreaID = SqlSELIEPAreaWithIEPAreaID & "FROM IEPArea" & vbCrLf
        SqlSELIEPAreaWithIEPAreaID = SqlSELIEPAreaWithIEPAreaID & "WHERE IEPArea.IEPAreaID=" & CType(dbIEPAreaID, String) & vbCrLf
    End Function

    ''' <summary>
    ''' Reads the source through its public getters, which may load its row. It writes straight into
    ''' this object's wrappers, so HasChanged is not set here.
    ''' </summary>
    Public Sub CopyFrom(ByRef IEPArea As dcIEPArea)
        mIEPAreaID.Value = IEPArea.IEPAreaID
        mInactive.Value = IEPArea.Inactive
        mName.Value = IEPArea.Name
    End Sub

    ''' <summary>
    ''' Adds one "Label: mine &lt;&gt; theirs" line for each field that differs and leaves returnVal
    ''' as it was when all match. Name "Math" against "Art" adds "Name: Math &lt;&gt; Art". Its own
    ''' fields are read directly, so only the other object may load its row.
    ''' </summary>
    Public Sub DifferencesWith(ByRef IEPArea As dcIEPArea, ByRef returnVal As String)
        If Not mIEPAreaID.Value = IEPArea.IEPAreaID Then returnVal = returnVal & "IEP Area ID: " & CType(mIEPAreaID.Value, String) & " <> " & CType(IEPArea.IEPAreaID, String) & vbCrLf
        If Not mInactive.Value = IEPArea.Inactive Then returnVal = returnVal & "Inactive: " & CType(mInactive.Value, String) & " <> " & CType(IEPArea.Inactive, String) & vbCrLf
        If Not mName.Value = IEPArea.Name Then returnVal = returnVal & "Name: " & mName.Value & " <> " & IEPArea.Name & vbCrLf
    End Sub
End Class
