''' <summary>
''' Loads, edits, saves and deletes one row of the SafetyArea table through the ADO connection given
''' at construction. It holds the ID, Inactive flag and Name in status wrappers that are stamped
''' with the time each value was read. Reads go through ReadFromDatabase, which opens a read-only
''' recordset and passes it to ReadFromADORecordset; the Inactive and Name getters trigger that read
''' on first access for a stored ID. Public setters mark HasChanged, which raises ClassDataChanged
''' only when the flag flips, and SaveToDatabase writes only while the flag is set. Reads and
''' deletes clear the flag, so pending edits should be saved before reloading.
''' </summary>
Public Class dcSafetyArea

    ''' <summary>
    ''' Marks an ID with no stored row. SaveToDatabase then leaves the SafetyAreaID field unassigned
    ''' and reads the stored value back after Update.
    ''' </summary>
    Public Const NEW_RECORD As Integer = -1

    Friend dbConnection As ADODB.Connection

    ''' <summary>
    ''' Dirty flag behind HasChanged. Inside the class it changes only through that property, so
    ''' ClassDataChanged fires on each flip.
    ''' </summary>
    Private mClassDataHasChanged As Boolean
    Private mSafetyAreaID As cDBStatusLong
    Private mInactive As cDBStatusBoolean
    Private mName As cDBStatusString

    Public Enum ReadStatus
        ReadFailed
        NoRecord
        RecordFound
    End Enum

    Public Enum SaveStatus
        SaveFailed
        SaveCanceled
        NewRecordSave
        ExistingRecordSave
        NoChangesNothingSaved
    End Enum

    '---------------------------------------------------------------------------
    '---------------------------------------------------------------------------

    Public Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.New()

        mSafetyAreaID = New cDBStatusLong
        mInactive = New cDBStatusBoolean
        mName = New cDBStatusString

        dbConnection = dbCn

        ' A new object starts as an unsaved record, using Date.MinValue as its read time, just as
        ' ReadFromADORecordset does when no row is found.
        mSafetyAreaID.Value(Date.MinValue) = NEW_RECORD
    End Sub

    '---------------------------------------------------------------------------
    '---------------------------------------------------------------------------

    Public Event ClassDataChanged(ByVal status As Boolean)

    ''' <summary>
    ''' Handlers receive the flag's value after the change.
    ''' </summary>
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    '---------------------------------------------------------------------------
    '---------------------------------------------------------------------------

    Public Function ReadFromDatabase(ByVal dbSafetyAreaID As Long) As ReadStatus
        Dim dbsafetyAreaRS As New ADODB.Recordset
        Dim returnStatus As ReadStatus
        Try
            dbsafetyAreaRS.LockType = ADODB.LockTypeEnum.adLockReadOnly
            Dim TimeReadFromDB As Date = Now
            dbsafetyAreaRS.Open(Me.SqlSELSafetyAreaWithSafetyAreaID(dbSafetyAreaID), dbConnection)
            ' Field loading and the choice between RecordFound and NoRecord happen in
            ' ReadFromADORecordset, which catches its own errors and returns ReadFailed.
            returnStatus = Me.ReadFromADORecordset(dbsafetyAreaRS)

            dbsafetyAreaRS.Close()
        Catch ex As System.Exception
            returnStatus = ReadStatus.ReadFailed
            ' Errors are shown to the user and not rethrown, so callers must check the returned
            ' status.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcSafetyArea.ReadFromDatabase")
        End Try
        dbsafetyAreaRS = Nothing
        ' Cleared on every outcome, including ReadFailed, so freshly loaded values never count as
        ' unsaved edits.
        Me.HasChanged = False
        ReadFromDatabase = returnStatus
    End Function

    Public Function SaveToDatabase() As SaveStatus
        Dim dbsafetyAreaRS As New ADODB.Recordset
        Dim returnStatus As SaveStatus = SaveStatus.NoChangesNothingSaved
        ' Returns before opening any recordset when there is nothing to write.
        If mClassDataHasChanged = False Then
            returnStatus = SaveStatus.NoChangesNothingSaved
            Return returnStatus
        End If
        Try
            dbsafetyAreaRS.LockType = ADODB.LockTypeEnum.adLockOptimistic
            dbsafetyAreaRS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset

            ' Opens an updatable keyset cursor on the row with the current ID; an unsaved object
            ' queries with NEW_RECORD as the ID.
            dbsafetyAreaRS.Open(SqlSELSafetyAreaWithSafetyAreaID(mSafetyAreaID.Value), dbConnection)

            ' No matching row means insert. For example, an absent ID of 12 gets AddNew with
            ' SafetyAreaID 12 written below, while ID -1 gets AddNew with the ID left to the
            ' database.
            If dbsafetyAreaRS.EOF Then
                dbsafetyAreaRS.AddNew()
                returnStatus = SaveStatus.NewRecordSave
            Else
                returnStatus = SaveStatus.ExistingRecordSave
            End If

            If mSafetyAreaID.Value <> NEW_RECORD Then
                dbsafetyAreaRS.Fields("SafetyAreaID").Value = mSafetyAreaID.Value
            End If

            ' The column always receives an explicit True or False.
            If mInactive.Value = True Then
                dbsafetyAreaRS.Fields("Inactive").Value = True
            Else
                dbsafetyAreaRS.Fields("Inactive").Value = False
            End If

            dbsafetyAreaRS.Fields("Name").Value = mName.Value

            dbsafetyAreaRS.Update()
            Dim TimeReadFromDB As Date = Now
            mInactive.LastReadFromDatabase = TimeReadFromDB
            mName.LastReadFromDatabase = TimeReadFromDB
            ' Reading the ID back means that after an insert the object holds the row's real ID,
            ' so the next save updates that row instead of adding another.
            mSafetyAreaID.Value(TimeReadFromDB) = CLng(dbsafetyAreaRS.Fields("SafetyAreaID").Value)
            dbsafetyAreaRS.Close()

        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcSafetyArea.SaveToDatabase")
            returnStatus = SaveStatus.SaveFailed
            ' The recordset may still be open after a failure, so it is closed before the status
            ' check below.
            CloseRecordset(dbsafetyAreaRS)
        End Try
        ' This is cleared only after a successful save. Until a property changes again,
        ' another call returns NoChangesNothingSaved.
        If returnStatus <> SaveStatus.SaveFailed Then Me.HasChanged = False
        dbsafetyAreaRS = Nothing
        SaveToDatabase = returnStatus
    End Function

    ''' <summary>
    ''' Deletes the row for the current ID. It returns True even when no row matches, and False only
    ''' when ADO throws.
    ''' </summary>
    Public Function DeleteFromDatabase() As Boolean
        Dim dbsafetyAreaRS As New ADODB.Recordset
        Dim returnVal As Boolean
        Try
            dbsafetyAreaRS.LockType = ADODB.LockTypeEnum.adLockOptimistic
            dbsafetyAreaRS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            dbsafetyAreaRS.Open(Me.SqlSELSafetyAreaWithSafetyAreaID(mSafetyAreaID.Value), dbConnection)

            If Not dbsafetyAreaRS.EOF() Then
                dbsafetyAreaRS.Delete()
                returnVal = True
            Else
                returnVal = True
            End If
            dbsafetyAreaRS.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            returnVal = False
        End Try
        ' Cleared on success or failure; the field values, including the ID, stay in the object.
        Me.HasChanged = False
        dbsafetyAreaRS = Nothing
        Return returnVal

    End Function

    ''' <summary>
    ''' Fills the wrappers from the current row of a recordset that the caller opened and still owns
    ''' and closes. Every field gets the same read time.
    ''' </summary>
    Public Function ReadFromADORecordset(ByRef safetyAreaRS As ADODB.Recordset) As ReadStatus
        Dim returnStatus As ReadStatus

        Try
            If Not safetyAreaRS.EOF Then
                Dim TimeReadFromDB As Date = Now
                returnStatus = ReadStatus.RecordFound
                mSafetyAreaID.Value(TimeReadFromDB) = CLng(safetyAreaRS.Fields("SafetyAreaID").Value)

                ' The stored value is compared to True, so the wrapper always holds a plain
                ' Boolean.
                If safetyAreaRS.Fields("Inactive").Value = True Then
                    mInactive.Value(TimeReadFromDB) = True
                Else
                    mInactive.Value(TimeReadFromDB) = False
                End If

                mName.Value(TimeReadFromDB) = CStr(safetyAreaRS.Fields("Name").Value)
            Else
                returnStatus = ReadStatus.NoRecord
                ' With no row, the object becomes an unsaved record with Inactive False and an
                ' empty Name, so a later save would insert.
                mSafetyAreaID.Value(Date.MinValue) = NEW_RECORD
                mSafetyAreaID.TimeLastReadFromDatabase = Nothing
                mInactive.Value(Date.MinValue) = False
                mName.Value(Date.MinValue) = ""
            End If
        Catch ex As System.Exception
            returnStatus = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcSafetyArea.ReadFromADORecordset")
        End Try
        ' Runs after every outcome, so the loaded values start unchanged.
        Me.HasChanged = False
        Return returnStatus
    End Function

    '---------------------------------------------------------------------------

    Public Overridable Property HasChanged() As Boolean
        Get
            Return mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            ' No event fires when the flag already holds the value.
            If mClassDataHasChanged = Value Then Exit Property
            mClassDataHasChanged = Value
            CauseClassDataChangedEvent()
        End Set
    End Property

    Public Property SafetyAreaID() As Long
        Get
            Return mSafetyAreaID.Value
        End Get
        Set(ByVal Value As Long)
            ' Only a different ID marks the object changed.
            If mSafetyAreaID.Value = Value Then Exit Property
            mSafetyAreaID.Value = Value
            Me.HasChanged = True
        End Set
    End Property
    ''' <summary>
    ''' Sets the ID together with its read time. A different value still marks the object changed,
    ''' and the time is stamped even when the value is equal.
    ''' </summary>
    Friend WriteOnly Property SafetyAreaID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mSafetyAreaID.Value <> Value Then
                mSafetyAreaID.Value = Value
                Me.HasChanged = True
            End If
            mSafetyAreaID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Inactive() As Boolean
        Get
            ' A stored record (ID > 0) whose field is still in its initial state is loaded on
            ' first access. A Name that was already set is kept and still counts as a change.
            If mInactive.Source = cDBStatusBase.eSource.Initial And mSafetyAreaID.Value > 0 Then
                ' A reload would overwrite a Name that was set before this first load, so the
                ' pending value is reapplied through the setter. Example: with ID 7, Name set to
                ' "North" and "South" stored, the read clears HasChanged and loads "South", and
                ' reapplying "North" sets HasChanged back to True.
                Dim pendingName As String = mName.Value
                Dim keepName As Boolean = mName.Source <> cDBStatusBase.eSource.Initial
                Me.ReadFromDatabase(mSafetyAreaID.Value)
                If keepName Then Me.Name = pendingName
            End If
            Return mInactive.Value
        End Get
        Set(ByVal Value As Boolean)
            ' Only a different value marks the object changed.
            If mInactive.Value = Value Then Exit Property
            mInactive.Value = Value
            Me.HasChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as the timed SafetyAreaID setter: the read time is stamped even when the value
    ''' is unchanged.
    ''' </summary>
    Friend WriteOnly Property Inactive(ByVal TimeReadFromDB As Date) As Boolean
        Set(ByVal Value As Boolean)
            If mInactive.Value <> Value Then
                mInactive.Value = Value
                Me.HasChanged = True
            End If
            mInactive.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Name() As String
        Get
            ' Mirrors the Inactive getter: a stored ID triggers a first-access load, and an
            ' Inactive value set earlier is kept and reapplied.
            If mName.Source = cDBStatusBase.eSource.Initial And mSafetyAreaID.Value > 0 Then
                Dim pendingInactive As Boolean = mInactive.Value
                Dim keepInactive As Boolean = mInactive.Source <> cDBStatusBase.eSource.Initial
                Me.ReadFromDatabase(mSafetyAreaID.Value)
                If keepInactive Then Me.Inactive = pendingInactive
            End If
            Return mName.Value
        End Get
        Set(ByVal Value As String)
            ' Only a different name marks the object changed.
            If mName.Value = Value Then Exit Property
            mName.Value = Value
            Me.HasChanged = True
        End Set
    End Property
    ''' <summary>
    ''' The read time is stamped whether or not the name differs.
    ''' </summary>
    Friend WriteOnly Property Name(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mName.Value <> Value Then
                mName.Value = Value
                Me.HasChanged = True
            End If
            mName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Builds the single-row SELECT of the three columns for one ID, with the Long joined in as
    ''' text; for example, 5 gives "WHERE SafetyArea.SafetyAreaID=5".
    ''' </summary>
    Private Function SqlSELSafetyAreaWithSafetyAreaID(ByVal dbSafetyAreaID As Long) As String
        Dim szSQL As String

        szSQL = "SELECT " & vbCrLf
        szSQL = szSQL & "SafetyAreaID," & vbCrLf
        szSQL = szSQL & "Inactive," & vbCrLf
        szSQL = szSQL & "Name" & vbCrLf
        szSQL = szSQL & "FROM SafetyArea" & vbCrLf
        szSQL = szSQL & "WHERE SafetyArea.SafetyAreaID=" & dbSafetyAreaID & vbCrLf

        SqlSELSafetyAreaWithSafetyAreaID = szSQL
    End Function

    '---------------------------------------------------------------------------
    '---------------------------------------------------------------------------

    Public Sub CopyFrom(ByRef SafetyArea As dcSafetyArea)
        ' Values come through the source's public getters, which can trigger its lazy load. They
        ' are written straight into the wrappers, so HasChanged is not set and no event fires.
        mSafetyAreaID.Value = SafetyArea.SafetyAreaID
        mInactive.Value = SafetyArea.Inactive
        mName.Value = SafetyArea.Name
    End Sub

    ''' <summary>
    ''' Appends one line per differing field to returnVal without clearing it first; for example,
    ''' names "North" and "South" add "Name: North &lt;&gt; South".
    ''' </summary>
    Public Sub DifferencesWith(ByRef SafetyArea As dcSafetyArea, ByRef returnVal As String)
        If mSafetyAreaID.Value <> SafetyArea.SafetyAreaID Then
            returnVal &= "Safety Area ID: " & mSafetyAreaID.Value & " <> " & SafetyArea.SafetyAreaID & vbCrLf
        End If
        If mInactive.Value <> SafetyArea.Inactive Then
            returnVal &= "Inactive: " & mInactive.Value & " <> " & SafetyArea.Inactive & vbCrLf
        End If
        If mName.Value <> SafetyArea.Name Then
            returnVal &= "Name: " & mName.Value & " <> " & SafetyArea.Name & vbCrLf
        End If
    End Sub
End Class
