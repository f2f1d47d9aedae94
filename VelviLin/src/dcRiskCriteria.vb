' Keeps one row of the RiskCriteria table in memory, loading it by ID (or lazily on the first
' property read), or from a caller's recordset, and writing it back through ADO. Each column sits
' in a cDBStatus wrapper. Public setters mark the object changed only when a value really differs,
' and HasChanged raises ClassDataChanged each time that flag flips. Read, save and delete all open
' the same single-row SELECT on the shared connection and clear the flag when the database work
' ends. A new object carries ID NEW_RECORD, so its getters never query the database and its first
' save inserts a row and picks up the stored ID. Database errors are caught, shown in a message
' box and reported through the returned value.
Imports ADODB
Public Class dcRiskCriteria

    ''' <summary>
    ''' Raised with the new value of the change flag, only when that flag actually flips between
    ''' True and False.
    ''' </summary>
    Public Event ClassDataChanged(ByVal Status As Boolean)
    ''' <summary>
    ''' Marks an object not tied to a row. Because it is not above zero, getters skip lazy loading,
    ''' and unless a row really has ID -1 the SELECT finds nothing, so a save inserts.
    ''' </summary>
    Public Const NEW_RECORD As Integer = -1
    ''' <summary>
    ''' Supplied by the caller and never opened or closed here; it must already be open before any
    ''' read, save, delete or lazy getter runs.
    ''' </summary>
    Friend dbConnection As Connection

    Private bClassDataHasChanged As Boolean 'Tracks when  a properties of Me has changed

    Private mRiskCriteriaID As New cDBStatusLong
    Private mRiskAreaID As New cDBStatusLong
    Private mRiskCategoryID As New cDBStatusLong
    Private mDescription As New cDBStatusString
    Private mInactive As New cDBStatusBoolean
    Private mViewOrder As New cDBStatusLong
    Private mWeight As New cDBStatusSingle
    Private mHelp As New cDBStatusString
    'NOTE: External code only may access public properties  Code in the data class can access the mE properties directly.
    'NOTE: The mE properties can be accesed directly as a group by making them public, but this eliminates
    'NOTE:the abilitlity of track individual changes and the ability of property procedures to have side effects
    'NOTE: e.g. Other changes or database accesses that are a result of assignemnt to the property.

    Public Sub New(ByRef dbCn As Connection)
        MyBase.New()
        ' Only the reference is kept, so every instance built from the same Connection shares that
        ' one session.
        dbConnection = dbCn
        'NOTE: Initial values of properties that are not the defaukt should be set here
        mRiskCriteriaID(Date.MinValue) = NEW_RECORD

    End Sub
    ''' <summary>
    ''' Called only from the HasChanged setter, after the flag has been updated, so handlers receive
    ''' the current state.
    ''' </summary>
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(Me.bClassDataHasChanged)
    End Sub
    ''' <summary>
    ''' Loads the row with the given ID into this object and returns RecordFound, NoRecord (fields
    ''' reset to defaults) or ReadFailed.
    ''' </summary>
    Public Function ReadFromDatabase(ByVal dbRiskCriteriaID As Long) As ReadStatus
        Dim dbRecSet As New Recordset

        Try
            ' A read-only lock is enough because this path never edits the recordset.
            dbRecSet.LockType = LockTypeEnum.adLockReadOnly
            Dim sReadTime As Date = Now()
            dbRecSet.Open(SqlSELRiskAreaWithRiskCriteriaID(dbRiskCriteriaID), dbConnection)

            ' Delegates the field copying so rows from caller-supplied recordsets are handled by
            ' the same code.
            ReadFromDatabase = Me.ReadFromADORecordset(dbRecSet)

            dbRecSet.Close()

        Catch ex As Exception
            ' Reached when Open or the query fails, for example on a closed connection; fields
            ' keep whatever values they already had.
            ReadFromDatabase = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcRiskCriteria.ReadFromDatabase")
        End Try
        dbRecSet = Nothing
        ' Runs even after a failure, so a failed read also leaves the object marked unchanged.
        Me.HasChanged = False 'NOTE: THIS MUST come after the ReadFromADORecordset method
    End Function

    Public Function SaveToDatabase() As SaveStatus
        Dim dbRecSet As New ADODB.Recordset


        ' With no pending edits the database is not touched, so a new object whose setters were
        ' never called is never inserted.
        If bClassDataHasChanged = False Then
            SaveToDatabase = SaveStatus.NoChangesNothingSaved

        Else
            Try
                ' An optimistic lock with a keyset cursor gives an updatable recordset, which
                ' AddNew and Update require.
                dbRecSet.LockType = LockTypeEnum.adLockOptimistic
                dbRecSet.CursorType = CursorTypeEnum.adOpenKeyset

                dbRecSet.Open(SqlSELRiskAreaWithRiskCriteriaID(mRiskCriteriaID.Value), dbConnection)

                'If there is no record with this RiskCriteriaID, create one.  Otherwise, you will update the existing record
                If dbRecSet.EOF Then
                    ' For example, ID -1 finds no row, so a blank row is added and NewRecordSave
                    ' returned; ID 12 with an existing row is edited in place and gives
                    ' ExistingRecordSave.
                    dbRecSet.AddNew()
                    SaveToDatabase = SaveStatus.NewRecordSave
                Else
                    SaveToDatabase = SaveStatus.ExistingRecordSave
                End If

                ' Every column is written on each save, not only the ones that changed.
                dbRecSet.Fields("RiskAreaID").value = mRiskAreaID.value
                dbRecSet.Fields("RiskCategoryID").value = mRiskCategoryID.value
                dbRecSet.Fields("Description").value = mDescription.value
                ' Normalises the wrapper value to a plain True or False before storing it.
                If mInactive.value = True Then
                    dbRecSet.Fields("Inactive").value = True     'TRUE condition
                Else
                    dbRecSet.Fields("Inactive").value = False     'FALSE condition
                End If
                dbRecSet.Fields("ViewOrder").value = mViewOrder.value
                dbRecSet.Fields("Weight").value = mWeight.value
                ' Blank or whitespace-only help is stored as NULL, and reading back turns NULL
                ' into "", so "  " saved and reread becomes "".
                If Trim(mHelp.Value) = "" Then
                    dbRecSet.Fields("Help").Value = System.DBNull.Value
                Else
                    dbRecSet.Fields("Help").value = mHelp.value
                End If
                ' Commits the insert or update; the generated RiskCriteriaID is readable from the
                ' recordset only after this.
                dbRecSet.Update()
                'Update the read time for properties just updated
                'NOTE: Since properties may be written to the record in addition to the
                '      one explicitly assigned, you must check for changes
                Dim sReadTime As Date = Now()

                ' All fields share one timestamp, marking them as matching the database as of this
                ' save.
                mRiskAreaID.LastReadFromDatabase = sReadTime
                mRiskCategoryID.LastReadFromDatabase = sReadTime
                mDescription.LastReadFromDatabase = sReadTime
                mInactive.LastReadFromDatabase = sReadTime
                mViewOrder.LastReadFromDatabase = sReadTime
                mWeight.LastReadFromDatabase = sReadTime
                mHelp.LastReadFromDatabase = sReadTime
                'RiskCriteriaID is also auto-numbered. Reread them to ensure they are in synch with the database
                mRiskCriteriaID(sReadTime) = dbRecSet.Fields("RiskCriteriaID").Value

                dbRecSet.Close()
            Catch ex As Exception
                ' An error at any step, including Update, returns SaveFailed; fields written
                ' before the error are not committed unless Update already ran.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "dcRiskCriteria.SaveToDatabase")
                SaveToDatabase = SaveStatus.SaveFailed
            End Try
            ' This is skipped after a failed save, so the edits remain marked as changed.
            If SaveToDatabase <> SaveStatus.SaveFailed Then Me.HasChanged = False 'NOTE: This must be done last so the can read data to test for changes.
            ' Released on success and on failure alike; on failure the recordset is not explicitly
            ' closed first.
            dbRecSet = Nothing
        End If
    End Function

    ''' <summary>
    ''' Deletes the row whose ID this object holds and returns True whether or not such a row
    ''' existed. It returns False only when an exception occurs. The in-memory values, including the
    ''' ID, are left as they were.
    ''' </summary>
    Public Function DeleteFromDatabase() As Boolean
        Dim dbRecSet As New ADODB.Recordset
        Try
            dbRecSet.LockType = LockTypeEnum.adLockOptimistic
            dbRecSet.CursorType = CursorTypeEnum.adOpenKeyset

            dbRecSet.Open(SqlSELRiskAreaWithRiskCriteriaID(mRiskCriteriaID.Value), dbConnection)

            'Delete this record
            If dbRecSet.EOF = False Then
                ' Removes only the current record, which is the single row the SELECT by ID can
                ' return.
                dbRecSet.Delete(AffectEnum.adAffectCurrent)
                DeleteFromDatabase = True
            Else
                DeleteFromDatabase = True
            End If
            dbRecSet.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            DeleteFromDatabase = False
        End Try
        ' The flag is cleared even when the delete failed, so pending edits are no longer reported
        ' as changed.
        Me.HasChanged = False 'NOTE: This must be done last so the can read data to test for changes.
        dbRecSet = Nothing
    End Function

    ''' <summary>
    ''' Copies only the row the recordset is currently on. It neither moves nor closes the
    ''' recordset, so a caller can walk a multi-row set and load each row into its own object.
    ''' </summary>
    Public Function ReadFromADORecordset(ByRef RiskCriteriaRS As Recordset) As ReadStatus
        Dim datRecTime As Date

        Try
            ' An empty or exhausted recordset takes the Else branch and resets the object to a
            ' new, unsaved state.
            If Not RiskCriteriaRS.EOF Then
                ' One timestamp is shared by every field read from this row.
                datRecTime = Now()
                ReadFromADORecordset = ReadStatus.RecordFound
                mRiskCriteriaID(datRecTime) = RiskCriteriaRS("RiskCriteriaID").Value
                mRiskAreaID(datRecTime) = RiskCriteriaRS("RiskAreaID").Value
                mRiskCategoryID(datRecTime) = RiskCriteriaRS("RiskCategoryID").Value
                mDescription(datRecTime) = RiskCriteriaRS("Description").Value
                ' Converts the stored value to a strict Boolean so the wrapper holds only True or
                ' False.
                If RiskCriteriaRS("Inactive").Value = True Then
                    mInactive(datRecTime) = True
                Else
                    mInactive(datRecTime) = False
                End If
                mViewOrder(datRecTime) = RiskCriteriaRS("ViewOrder").Value
                mWeight(datRecTime) = RiskCriteriaRS("Weight").Value
                ' A NULL in Help becomes an empty string, the same form that SaveToDatabase turns
                ' back into NULL.
                If Not IsDBNull(RiskCriteriaRS("Help").Value) Then
                    mHelp(datRecTime) = RiskCriteriaRS("Help").Value
                Else
                    mHelp(datRecTime) = ""
                End If
            Else
                ' Restores NEW_RECORD so getters will not try to lazy-load and a later save
                ' inserts a fresh row.
                ReadFromADORecordset = ReadStatus.NoRecord
                mRiskCriteriaID(Date.MinValue) = NEW_RECORD
                mRiskCriteriaID.TimeLastReadFromDatabase = Nothing
                mRiskAreaID(Date.MinValue) = Nothing
                mRiskCategoryID(Date.MinValue) = Nothing
                mDescription(Date.MinValue) = ""
                mInactive(Date.MinValue) = False
                mViewOrder(Date.MinValue) = Nothing
                mWeight(Date.MinValue) = Nothing
                mHelp(Date.MinValue) = ""

            End If
        Catch ex As Exception
            ' Fields assigned before the failing column keep their new values; later ones are
            ' unchanged.
            ReadFromADORecordset = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcRiskCriteria.ReadFromADORecordset")
        End Try
        ' The per-field assignments above can raise the change flag, so this must come last to
        ' report the object as matching the database.
        Me.HasChanged = False 'NOTE: This must come after the ReadFromADORecordset method.
    End Function

    ''' <summary>
    ''' True while in-memory values differ from what was last read or saved. Public setters set it,
    ''' and reads, saves and deletes clear it.
    ''' </summary>
    Public Overridable Property HasChanged() As Boolean
        Get
            HasChanged = bClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            ' Assigning the current value again raises no event, so setting True twice fires
            ' ClassDataChanged once.
            If bClassDataHasChanged <> Value Then
                bClassDataHasChanged = Value
                CauseClassDataChangedEvent()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Changing the ID retargets later saves, deletes and lazy reads to a different row; if no row
    ''' has the new ID, the next save inserts one.
    ''' </summary>
    Public Property RiskCriteriaID() As Long
        Get
            RiskCriteriaID = mRiskCriteriaID.Value
        End Get
        Set(ByVal Value As Long)
            ' Unchanged values leave the change flag alone.
            If mRiskCriteriaID.Value <> Value Then
                mRiskCriteriaID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Read-path setter that also records when the value came from the database; it still marks the
    ''' object changed when the value differs, so callers clear HasChanged afterwards.
    ''' </summary>
    Friend WriteOnly Property RiskCriteriaID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mRiskCriteriaID.Value <> Value Then
                mRiskCriteriaID.Value = Value
                HasChanged = True
            End If
            mRiskCriteriaID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property RiskAreaID() As Long
        Get
            ' Lazy load: while this wrapper still reports its Initial source and the ID is
            ' positive, reading the property first reloads every field from the database. That
            ' reload also clears HasChanged and can show an error box.
            If mRiskAreaID.Source = cDBStatusLong.eSource.Initial And mRiskCriteriaID.Value > 0 Then ReadFromDatabase(mRiskCriteriaID.Value)
            RiskAreaID = mRiskAreaID.Value
        End Get
        Set(ByVal Value As Long)
            ' Only a real difference marks the object changed and can raise ClassDataChanged.
            If mRiskAreaID.Value <> Value Then
                mRiskAreaID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property RiskAreaID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mRiskAreaID.Value <> Value Then
                mRiskAreaID.Value = Value
                HasChanged = True
            End If
            mRiskAreaID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property RiskCategoryID() As Long
        Get
            ' Same lazy-load rule as RiskAreaID; the check reuses the cDBStatusLong source enum
            ' for every wrapper type.
            If mRiskCategoryID.Source = cDBStatusLong.eSource.Initial And mRiskCriteriaID.Value > 0 Then ReadFromDatabase(mRiskCriteriaID.Value)
            RiskCategoryID = mRiskCategoryID.Value
        End Get
        Set(ByVal Value As Long)
            If mRiskCategoryID.Value <> Value Then
                mRiskCategoryID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property RiskCategoryID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mRiskCategoryID.Value <> Value Then
                mRiskCategoryID.Value = Value
                HasChanged = True
            End If
            mRiskCategoryID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property Description() As String
        Get
            ' The string comparison in the setter below is a plain value comparison, so changing
            ' only letter case still counts as a change.
            If mDescription.Source = cDBStatusLong.eSource.Initial And mRiskCriteriaID.Value > 0 Then ReadFromDatabase(mRiskCriteriaID.Value)
            Description = mDescription.Value
        End Get
        Set(ByVal Value As String)
            If mDescription.Value <> Value Then
                mDescription.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Description(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mDescription.Value <> Value Then
                mDescription.Value = Value
                HasChanged = True
            End If
            mDescription.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property Inactive() As Boolean
        Get
            ' A getter call can reload the whole row, so reading Inactive may replace values set
            ' earlier if the wrapper still reports Initial.
            If mInactive.Source = cDBStatusLong.eSource.Initial And mRiskCriteriaID.Value > 0 Then ReadFromDatabase(mRiskCriteriaID.Value)
            Inactive = mInactive.Value
        End Get
        Set(ByVal Value As Boolean)
            If mInactive.Value <> Value Then
                mInactive.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Inactive(ByVal TimeReadFromDB As Date) As Boolean
        Set(ByVal Value As Boolean)
            If mInactive.Value <> Value Then
                mInactive.Value = Value
                HasChanged = True
            End If
            mInactive.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property ViewOrder() As Long
        Get
            ' Lazy-load check identical to the other getters; IDs of zero or below never cause a
            ' database read.
            If mViewOrder.Source = cDBStatusLong.eSource.Initial And mRiskCriteriaID.Value > 0 Then ReadFromDatabase(mRiskCriteriaID.Value)
            ViewOrder = mViewOrder.Value
        End Get
        Set(ByVal Value As Long)
            If mViewOrder.Value <> Value Then
                mViewOrder.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ViewOrder(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mViewOrder.Value <> Value Then
                mViewOrder.Value = Value
                HasChanged = True
            End If
            mViewOrder.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property Weight() As Single
        Get
            ' The Single setter below compares exactly, so any bit-level difference in Weight
            ' marks the object changed.
            If mWeight.Source = cDBStatusLong.eSource.Initial And mRiskCriteriaID.Value > 0 Then ReadFromDatabase(mRiskCriteriaID.Value)
            Weight = mWeight.Value
        End Get
        Set(ByVal Value As Single)
            If mWeight.Value <> Value Then
                mWeight.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Weight(ByVal TimeReadFromDB As Date) As Single
        Set(ByVal Value As Single)
            If mWeight.Value <> Value Then
                mWeight.Value = Value
                HasChanged = True
            End If
            mWeight.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property Help() As String
        Get
            ' After the reload, Help is never NULL here, because reads convert NULL to "".
            If mHelp.Source = cDBStatusLong.eSource.Initial And mRiskCriteriaID.Value > 0 Then ReadFromDatabase(mRiskCriteriaID.Value)
            Help = mHelp.Value
        End Get
        Set(ByVal Value As String)
            If mHelp.Value <> Value Then
                mHelp.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Help(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mHelp.Value <> Value Then
                mHelp.Value = Value
                HasChanged = True
            End If
            mHelp.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Builds the single-row SELECT of all eight RiskCriteria columns, filtered by ID, that read,
    ''' save and delete all open.
    ''' </summary>
    Private Function SqlSELRiskAreaWithRiskCriteriaID( _
                       ByVal dbRiskCriteriaID As Long) As String
        'RETURNs a SQL statement to get a recordset from the database table: RiskCriteria 

        SqlSELRiskAreaWithRiskCriteriaID = "SELECT " & vbCrLf
        SqlSELRiskAreaWithRiskCriteriaID = SqlSELRiskAreaWithRiskCriteriaID & "RiskCriteriaID," & vbCrLf
        SqlSELRiskAreaWithRiskCriteriaID = SqlSELRiskAreaWithRiskCriteriaID & "RiskAreaID," & vbCrLf
        SqlSELRiskAreaWithRiskCriteriaID = SqlSELRiskAreaWithRiskCriteriaID & "RiskCategoryID," & vbCrLf
        SqlSELRiskAreaWithRiskCriteriaID = SqlSELRiskAreaWithRiskCriteriaID & "Description," & vbCrLf
        SqlSELRiskAreaWithRiskCriteriaID = SqlSELRiskAreaWithRiskCriteriaID & "Inactive," & vbCrLf
        SqlSELRiskAreaWithRiskCriteriaID = SqlSELRiskAreaWithRiskCriteriaID & "ViewOrder," & vbCrLf
        SqlSELRiskAreaWithRiskCriteriaID = SqlSELRiskAreaWithRiskCriteriaID & "Weight," & vbCrLf
        SqlSELRiskAreaWithRiskCriteriaID = SqlSELRiskAreaWithRiskCriteriaID & "Help" & vbCrLf
        SqlSELRiskAreaWithRiskCriteriaID = SqlSELRiskAreaWithRiskCriteriaID & "FROM RiskCriteria" & vbCrLf
        ' The ID is a Long, so the concatenated filter contains only digits and an optional minus
        ' sign, e.g. "WHERE RiskCriteria.RiskCriteriaID=-1".
        SqlSELRiskAreaWithRiskCriteriaID = SqlSELRiskAreaWithRiskCriteriaID & "WHERE RiskCriteria.RiskCriteriaID=" & dbRiskCriteriaID & vbCrLf

    End Function
    ''' <summary>
    ''' Copies every value, including the ID, so both objects then refer to the same row. It reads
    ''' through the source's public getters, which may lazy-load the source, and writes the wrappers
    ''' directly. As a result, this object's change flag, event and read timestamps are left
    ''' untouched.
    ''' </summary>
    Public Sub CopyFrom(ByRef RiskCriteria As dcRiskCriteria)
        'Copy from another RiskCriteria object to self.
        mRiskCriteriaID.Value = RiskCriteria.RiskCriteriaID
        mRiskAreaID.Value = RiskCriteria.RiskAreaID
        mRiskCategoryID.Value = RiskCriteria.RiskCategoryID
        mDescription.Value = RiskCriteria.Description
        mInactive.Value = RiskCriteria.Inactive
        mViewOrder.Value = RiskCriteria.ViewOrder
        mWeight.Value = RiskCriteria.Weight
        mHelp.Value = RiskCriteria.Help
    End Sub

    ''' <summary>
    ''' ReadFailed is 0, the default value a ReadStatus result holds before any branch assigns it.
    ''' </summary>
    Public Enum ReadStatus As Integer
        ReadFailed = 0
        NoRecord = 1
        RecordFound = 2
    End Enum

    ''' <summary>
    ''' SaveFailed is 0, so the function result starts as SaveFailed until a branch sets another
    ''' value.
    ''' </summary>
    Public Enum SaveStatus As Integer
        SaveFailed = 0
        SaveCanceled = 1
        NewRecordSave = 2
        ExistingRecordSave = 3
        NoChangesNothingSaved = 4
    End Enum
End Class
