' Keeps one row of the RiskAssessment table in memory and moves it between the database and the
' program over a shared ADODB connection. Each column sits in its own cDBStatus wrapper.
' ReadFromDatabase builds a single-row SELECT and hands the recordset to ReadFromADORecordset,
' which fills every wrapper. SaveToDatabase and DeleteFromDatabase reopen the same SELECT with an
' updatable keyset cursor. Public setters mark the object dirty through HasChanged, which raises
' ClassDataChanged on each transition, and getters load the row on demand when the key is
' positive. Before writing or deleting, the stored LastUpdated stamp is compared with the one last
' loaded, and LastUpdatedMismatch lets the caller cancel.
Imports ADODB

Public Class dcRiskAssessmentOLD

    ''' <summary>
    ''' Key value meaning no stored row yet. It is not positive, so the lazy getters never try to
    ''' load a record holding it.
    ''' </summary>
    Public Const NEW_RECORD As Integer = -1
    ''' <summary>
    ''' Shared with the caller and neither opened nor closed in this class. Every recordset here
    ''' runs on it, so it must be open before any read, save or delete.
    ''' </summary>
    Friend dbConnection As ADODB.Connection
    ''' <summary>
    ''' Backing flag for HasChanged. SaveToDatabase tests it directly to skip all database work when
    ''' nothing was edited.
    ''' </summary>
    Private mClassDataHasChanged As Boolean

    ''' <summary>
    ''' One wrapper per column of the RiskAssessment table. Besides the value, each holds a read
    ''' time and a source, and the getters test the source to decide whether to load the row first.
    ''' </summary>
    Private mRiskAssessmentID As New cDBStatusLong
    Private mRiskAreaID As New cDBStatusLong
    Private mBracket1ScoreEnd As New cDBStatusLong
    Private mBracket1Value As New cDBStatusString
    Private mBracket2ScoreEnd As New cDBStatusLong
    Private mBracket2Value As New cDBStatusString
    Private mBracket3ScoreEnd As New cDBStatusLong
    Private mBracket3Value As New cDBStatusString
    Private mBracket4Value As New cDBStatusString
    Private mCreatedInDataBaseID As New cDBStatusString
    Private mDescription As New cDBStatusString
    Private mLastUpdated As New cDBStatusDate
    Private mLastUpdatedBy As New cDBStatusString
    Private mScore As New cDBStatusLong
    Private mScoreBracket As New cDBStatusString
    Private mTotalOfHazards As New cDBStatusLong
    Private mTotalOfHazardsRemoved As New cDBStatusLong
    Private mUserDate1 As New cDBStatusDate
    Private mCreatedInRiskAssessmentID As New cDBStatusLong
    Private mDeviationAuthorization As New cDBStatusString
    Private mUserText1 As New cDBStatusString
    Private mUserText2 As New cDBStatusString
    Private mUserText3 As New cDBStatusString
    Private mUserText4 As New cDBStatusString

    ''' <summary>
    ''' Result of SaveToDatabase. NoChangesNothingSaved is returned before the database is touched
    ''' at all.
    ''' </summary>
    Public Enum SaveStatus
        SaveFailed
        SaveCanceled
        NewRecordSave
        ExistingRecordSave
        NoChangesNothingSaved
    End Enum

    ''' <summary>
    ''' Result of ReadFromDatabase and ReadFromADORecordset. NoRecord means the key matched no row
    ''' and every field was reset to an empty value.
    ''' </summary>
    Public Enum ReadStatus
        ReadFailed
        NoRecord
        RecordFound
    End Enum

    ''' <summary>
    ''' Raised before a save or delete overwrites a row whose stored stamp differs from the one
    ''' loaded. A handler sets cancel to True to stop the write.
    ''' </summary>
    Public Event LastUpdatedMismatch(ByRef cancel As Boolean)
    ''' <summary>
    ''' Carries the new value of the dirty flag and is raised only when that value actually flips.
    ''' </summary>
    Public Event ClassDataChanged(ByVal status As Boolean)

    ''' <summary>
    ''' The connection is kept for later calls, and nothing is read from the database here.
    ''' </summary>
    Public Sub New(ByRef dbCn As ADODB.Connection)
        dbConnection = dbCn
        ' Stores NEW_RECORD through the wrapper's time-taking form, with Date.MinValue as the
        ' time. Every lazy getter needs a key above zero, so a fresh instance never queries the
        ' database until a key is set. Saving it finds no row for -1 and inserts one.
        mRiskAssessmentID(Date.MinValue) = NEW_RECORD
    End Sub

    ''' <summary>
    ''' Wraps the raise so the ByRef flag set by a handler flows back to the caller. With no handler
    ''' attached the flag stays False, and the write goes ahead.
    ''' </summary>
    Private Sub CauseLastUpdatedMismatchEvent(ByRef cancelUpdate As Boolean)
        RaiseEvent LastUpdatedMismatch(cancelUpdate)
    End Sub
    ''' <summary>
    ''' Passes the current flag so listeners learn the new state. HasChanged calls this only when
    ''' the flag changes.
    ''' </summary>
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    ''' <summary>
    ''' Loads the row with the given key and returns RecordFound, NoRecord or ReadFailed. The column
    ''' mapping is in ReadFromADORecordset; this method only opens and closes a read-only recordset
    ''' around it. Any exception, from the query or the mapping, is shown in a message box and
    ''' reported as ReadFailed rather than thrown. Whatever the outcome, HasChanged ends False, so
    ''' pending edits are no longer flagged after a read.
    ''' </summary>
    Public Function ReadFromDatabase(ByVal dbRiskAssessmentID As Long) As ReadStatus
        Dim readTime As Date
        Dim status As ReadStatus
        Dim RiskAssessmentRS As New ADODB.Recordset
        Try
            ' Read-only is enough because this path never writes. Save and delete open their own
            ' updatable recordsets.
            RiskAssessmentRS.LockType = LockTypeEnum.adLockReadOnly
            readTime = Now
            ' A key with no row gives an empty recordset. ReadFromADORecordset turns that into
            ' NoRecord and default values rather than an error.
            RiskAssessmentRS.Open(SqlSELRiskAssessmentWithRiskAssessmentID(dbRiskAssessmentID), dbConnection)
            status = ReadFromADORecordset(RiskAssessmentRS)
            RiskAssessmentRS.Close()
        Catch ex As Exception
            status = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcRiskAssessment.ReadFromDatabase")
        End Try
        RiskAssessmentRS = Nothing
        HasChanged = False
        ReadFromDatabase = status
    End Function

    ''' <summary>
    ''' Writes the in-memory values back to the row with key mRiskAssessmentID, and inserts a row
    ''' when none has that key. Returns NoChangesNothingSaved at once when HasChanged is False, so a
    ''' clean object never touches the database. Otherwise the result is NewRecordSave or
    ''' ExistingRecordSave on success. It is SaveCanceled when a LastUpdatedMismatch handler
    ''' cancels, and SaveFailed on any exception, which is also shown in a message box.
    ''' </summary>
    Public Function SaveToDatabase() As SaveStatus
        Dim mismatchCancel As Boolean
        Dim status As SaveStatus
        Dim RiskAssessmentRS As New ADODB.Recordset
        status = SaveStatus.NoChangesNothingSaved
        Dim saveTime As DateTime
        If Not mClassDataHasChanged Then
            SaveToDatabase = SaveStatus.NoChangesNothingSaved
            Exit Function
        End If
        Try
            ' An optimistic lock with a keyset cursor gives an updatable recordset, which AddNew,
            ' the field assignments and Update below all need. The read-only lock used by
            ' ReadFromDatabase would not allow them.
            RiskAssessmentRS.LockType = LockTypeEnum.adLockOptimistic
            RiskAssessmentRS.CursorType = CursorTypeEnum.adOpenKeyset
            RiskAssessmentRS.Open(SqlSELRiskAssessmentWithRiskAssessmentID(mRiskAssessmentID.Value), dbConnection)
            ' No row for the key, as with the NEW_RECORD value -1, means insert. AddNew starts a
            ' blank row that the assignments below fill in.
            If RiskAssessmentRS.EOF Then
                RiskAssessmentRS.AddNew()
                status = SaveStatus.NewRecordSave
            Else
                status = SaveStatus.ExistingRecordSave
            End If
            'check for Last updated mismatch
            If Not IsDBNull(RiskAssessmentRS.Fields("LastUpdated").Value) Then
                ' Optimistic concurrency: the stamp loaded with the row is compared with the one
                ' now stored. A difference means the row was saved elsewhere since this object
                ' read it. The check is skipped when the stored stamp is NULL.
                If mLastUpdated.Value <> RiskAssessmentRS.Fields("LastUpdated").Value Then
                    CauseLastUpdatedMismatchEvent(mismatchCancel)
                    ' The handler sets the ByRef flag to cancel. Leaving it False writes this
                    ' object's values over the other change.
                    If mismatchCancel Then
                        RiskAssessmentRS.Close()
                        status = SaveStatus.SaveCanceled
                        ' Exit Try skips the writes and Update but still continues after End Try.
                        Exit Try
                    End If
                End If
            End If
            RiskAssessmentRS.Fields("RiskAreaID").Value = mRiskAreaID.Value
            RiskAssessmentRS.Fields("Bracket1ScoreEnd").Value = mBracket1ScoreEnd.Value
            RiskAssessmentRS.Fields("Bracket1Value").Value = mBracket1Value.Value
            RiskAssessmentRS.Fields("Bracket2ScoreEnd").Value = mBracket2ScoreEnd.Value
            RiskAssessmentRS.Fields("Bracket2Value").Value = mBracket2Value.Value
            RiskAssessmentRS.Fields("Bracket3ScoreEnd").Value = mBracket3ScoreEnd.Value
            RiskAssessmentRS.Fields("Bracket3Value").Value = mBracket3Value.Value
            RiskAssessmentRS.Fields("Bracket4Value").Value = mBracket4Value.Value
            RiskAssessmentRS.Fields("CreatedInDataBaseID").Value = mCreatedInDataBaseID.Value
            RiskAssessmentRS.Fields("Description").Value = mDescription.Value
            ' The stamp comes from the local clock at save time, not from the in-memory value. It
            ' is read back after Update so the next comparison matches what was stored.
            RiskAssessmentRS.Fields("LastUpdated").Value = Now
            ' Keeps only the part of the Windows-style account name after the first backslash,
            ' upper-cased: SITE\operator is stored as OPERATOR. With no backslash InStr gives 0,
            ' Mid$ starts at position 1, and the whole name is kept.
            RiskAssessmentRS.Fields("LastUpdatedBy").Value = UCase$(Mid$(My.User.Name, (InStr(My.User.Name, "\") + 1)))
            RiskAssessmentRS.Fields("Score").Value = mScore.Value
            RiskAssessmentRS.Fields("ScoreBracket").Value = mScoreBracket.Value
            RiskAssessmentRS.Fields("TotalOfHazards").Value = mTotalOfHazards.Value
            RiskAssessmentRS.Fields("TotalOfHazardsRemoved").Value = mTotalOfHazardsRemoved.Value
            RiskAssessmentRS.Fields("UserDate1").Value = mUserDate1.Value
            RiskAssessmentRS.Fields("CreatedInRiskAssessmentID").Value = mCreatedInRiskAssessmentID.Value
            ' Blank or whitespace-only text is stored as NULL rather than as an empty string.
            ' ReadFromADORecordset maps NULL back to an empty string, so any blank value in these
            ' five columns comes back as an empty string.
            If Trim(mDeviationAuthorization.Value) = "" Then
                RiskAssessmentRS.Fields("DeviationAuthorization").Value = DBNull.Value
            Else
                RiskAssessmentRS.Fields("DeviationAuthorization").Value = mDeviationAuthorization.Value
            End If
            If Trim(mUserText1.Value) = "" Then
                RiskAssessmentRS.Fields("UserText1").Value = DBNull.Value
            Else
                RiskAssessmentRS.Fields("UserText1").Value = mUserText1.Value
            End If
            If Trim(mUserText2.Value) = "" Then
                RiskAssessmentRS.Fields("UserText2").Value = DBNull.Value
            Else
                RiskAssessmentRS.Fields("UserText2").Value = mUserText2.Value
            End If
            If Trim(mUserText3.Value) = "" Then
                RiskAssessmentRS.Fields("UserText3").Value = DBNull.Value
            Else
                RiskAssessmentRS.Fields("UserText3").Value = mUserText3.Value
            End If
            If Trim(mUserText4.Value) = "" Then
                RiskAssessmentRS.Fields("UserText4").Value = DBNull.Value
            Else
                RiskAssessmentRS.Fields("UserText4").Value = mUserText4.Value
            End If
            ' Nothing reaches the database until Update. An exception here or in any assignment
            ' above is caught and reported as SaveFailed.
            RiskAssessmentRS.Update()
            ' One time value is given to every wrapper so they all agree on when the object last
            ' matched the stored row.
            saveTime = Now
            mRiskAreaID.LastReadFromDatabase = saveTime
            mBracket1ScoreEnd.LastReadFromDatabase = saveTime
            mBracket1Value.LastReadFromDatabase = saveTime
            mBracket2ScoreEnd.LastReadFromDatabase = saveTime
            mBracket2Value.LastReadFromDatabase = saveTime
            mBracket3ScoreEnd.LastReadFromDatabase = saveTime
            mBracket3Value.LastReadFromDatabase = saveTime
            mBracket4Value.LastReadFromDatabase = saveTime
            mCreatedInDataBaseID.LastReadFromDatabase = saveTime
            mDescription.LastReadFromDatabase = saveTime
            mLastUpdated.LastReadFromDatabase = saveTime
            mLastUpdatedBy.LastReadFromDatabase = saveTime
            mScore.LastReadFromDatabase = saveTime
            mScoreBracket.LastReadFromDatabase = saveTime
            mTotalOfHazards.LastReadFromDatabase = saveTime
            mTotalOfHazardsRemoved.LastReadFromDatabase = saveTime
            mUserDate1.LastReadFromDatabase = saveTime
            mCreatedInRiskAssessmentID.LastReadFromDatabase = saveTime
            mDeviationAuthorization.LastReadFromDatabase = saveTime
            mUserText1.LastReadFromDatabase = saveTime
            mUserText2.LastReadFromDatabase = saveTime
            mUserText3.LastReadFromDatabase = saveTime
            mUserText4.LastReadFromDatabase = saveTime
            ' The code never assigns RiskAssessmentID, so the key comes from the database. Reading
            ' it back after Update replaces NEW_RECORD on an inserted row, and later saves then
            ' find that row instead of inserting again.
            mRiskAssessmentID(saveTime) = RiskAssessmentRS.Fields("RiskAssessmentID").Value
            ' Takes the stamp as stored, so the next save or delete compares against exactly what
            ' the database holds.
            mLastUpdated(saveTime) = RiskAssessmentRS.Fields("LastUpdated").Value
            RiskAssessmentRS.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcRiskAssessment.SaveToDatabase")
            status = SaveStatus.SaveFailed
            CloseRecordset(RiskAssessmentRS)
        End Try
        ' Reached on every path, including a canceled or failed save, so the dirty flag is cleared
        ' whatever the status.
        HasChanged = False
        RiskAssessmentRS = Nothing
        SaveToDatabase = status
    End Function

    ''' <summary>
    ''' Removes the row with this object's key. It returns True when the row was deleted and also
    ''' when no row with that key existed. It returns False when a LastUpdatedMismatch handler
    ''' cancels, or when an exception occurs, which is shown in a message box. HasChanged is cleared
    ''' on every path.
    ''' </summary>
    Public Function DeleteFromDatabase() As Boolean
        Dim mismatchCancel As Boolean
        Dim RiskAssessmentRS As New ADODB.Recordset
        Try
            RiskAssessmentRS.LockType = LockTypeEnum.adLockOptimistic
            RiskAssessmentRS.CursorType = CursorTypeEnum.adOpenKeyset
            RiskAssessmentRS.Open(SqlSELRiskAssessmentWithRiskAssessmentID(mRiskAssessmentID.Value), dbConnection)
            ' The stamp check runs only when the row exists and its stamp is not NULL, as in
            ' SaveToDatabase.
            If Not RiskAssessmentRS.EOF Then
                If Not IsDBNull(RiskAssessmentRS.Fields("LastUpdated").Value) Then
                    If mLastUpdated.Value <> RiskAssessmentRS.Fields("LastUpdated").Value Then
                        CauseLastUpdatedMismatchEvent(mismatchCancel)
                        If mismatchCancel Then
                            RiskAssessmentRS.Close()
                            DeleteFromDatabase = False
                            Exit Try
                        End If
                    End If
                End If
                ' With an optimistic lock in the default immediate mode, Delete on the current row
                ' takes effect without a separate Update.
                RiskAssessmentRS.Delete()
                DeleteFromDatabase = True
            Else
                ' A missing row already matches the goal, so it counts as success and no stamp
                ' check is made.
                DeleteFromDatabase = True
            End If
            RiskAssessmentRS.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            DeleteFromDatabase = False
        End Try
        HasChanged = False
        RiskAssessmentRS = Nothing
    End Function

    ''' <summary>
    ''' Copies the current row of a recordset the caller opened into every field, or resets the
    ''' fields when the recordset is at EOF. It neither moves nor closes the recordset, so a caller
    ''' looping over a multi-row result can call it once per row and then call MoveNext itself.
    ''' Returns RecordFound, NoRecord or ReadFailed, and leaves HasChanged False.
    ''' </summary>
    Public Function ReadFromADORecordset(ByRef riskAssessmentRS As ADODB.Recordset) As ReadStatus
        Dim readTime As DateTime
        Dim status As ReadStatus
        Try
            If Not riskAssessmentRS.EOF Then
                ' One timestamp is passed to every wrapper so the whole row shares a single read
                ' time.
                readTime = Now
                status = ReadStatus.RecordFound
                ' Columns read with a plain CType have no NULL handling. A NULL there makes the
                ' conversion throw, and the Catch reports ReadFailed. Fields assigned before it
                ' keep their new values, while the rest keep the old ones.
                mRiskAssessmentID(readTime) = CType(riskAssessmentRS.Fields("RiskAssessmentID").Value, Long)
                mRiskAreaID(readTime) = CType(riskAssessmentRS.Fields("RiskAreaID").Value, Long)
                mBracket1ScoreEnd(readTime) = CType(riskAssessmentRS.Fields("Bracket1ScoreEnd").Value, Long)
                mBracket1Value(readTime) = CType(riskAssessmentRS.Fields("Bracket1Value").Value, String)
                mBracket2ScoreEnd(readTime) = CType(riskAssessmentRS.Fields("Bracket2ScoreEnd").Value, Long)
                mBracket2Value(readTime) = CType(riskAssessmentRS.Fields("Bracket2Value").Value, String)
                mBracket3ScoreEnd(readTime) = CType(riskAssessmentRS.Fields("Bracket3ScoreEnd").Value, Long)
                mBracket3Value(readTime) = CType(riskAssessmentRS.Fields("Bracket3Value").Value, String)
                mBracket4Value(readTime) = CType(riskAssessmentRS.Fields("Bracket4Value").Value, String)
                mCreatedInDataBaseID(readTime) = CType(riskAssessmentRS.Fields("CreatedInDataBaseID").Value, String)
                mDescription(readTime) = CType(riskAssessmentRS.Fields("Description").Value, String)
                ' This loaded stamp is what SaveToDatabase and DeleteFromDatabase compare with the
                ' database before writing.
                mLastUpdated(readTime) = CType(riskAssessmentRS.Fields("LastUpdated").Value, Date)
                mLastUpdatedBy(readTime) = CType(riskAssessmentRS.Fields("LastUpdatedBy").Value, String)
                mScore(readTime) = CType(riskAssessmentRS.Fields("Score").Value, Long)
                mScoreBracket(readTime) = CType(riskAssessmentRS.Fields("ScoreBracket").Value, String)
                mTotalOfHazards(readTime) = CType(riskAssessmentRS.Fields("TotalOfHazards").Value, Long)
                mTotalOfHazardsRemoved(readTime) = CType(riskAssessmentRS.Fields("TotalOfHazardsRemoved").Value, Long)
                mUserDate1(readTime) = CType(riskAssessmentRS.Fields("UserDate1").Value, Date)
                ' A NULL here is held as -1 in memory, the same number as NEW_RECORD, whereas the
                ' EOF branch below resets this field to 0.
                If Not IsDBNull(riskAssessmentRS.Fields("CreatedInRiskAssessmentID").Value) Then
                    mCreatedInRiskAssessmentID(readTime) = CType(riskAssessmentRS.Fields("CreatedInRiskAssessmentID").Value, Long)
                Else
                    mCreatedInRiskAssessmentID(readTime) = -1
                End If
                ' The text columns below store NULL for blanks (see SaveToDatabase), so NULL is
                ' read back as an empty string.
                If Not IsDBNull(riskAssessmentRS.Fields("DeviationAuthorization").Value) Then
                    mDeviationAuthorization(readTime) = CType(riskAssessmentRS.Fields("DeviationAuthorization").Value, String)
                Else
                    mDeviationAuthorization(readTime) = ""
                End If
                If Not IsDBNull(riskAssessmentRS.Fields("UserText1").Value) Then
                    mUserText1(readTime) = CType(riskAssessmentRS.Fields("UserText1").Value, String)
                Else
                    mUserText1(readTime) = ""
                End If
                If Not IsDBNull(riskAssessmentRS.Fields("UserText2").Value) Then
                    mUserText2(readTime) = CType(riskAssessmentRS.Fields("UserText2").Value, String)
                Else
                    mUserText2(readTime) = ""
                End If
                If Not IsDBNull(riskAssessmentRS.Fields("UserText3").Value) Then
                    mUserText3(readTime) = CType(riskAssessmentRS.Fields("UserText3").Value, String)
                Else
                    mUserText3(readTime) = ""
                End If
                If Not IsDBNull(riskAssessmentRS.Fields("UserText4").Value) Then
                    mUserText4(readTime) = CType(riskAssessmentRS.Fields("UserText4").Value, String)
                Else
                    mUserText4(readTime) = ""
                End If
            Else
                ' No row: every field is reset to an empty value with Date.MinValue as the time,
                ' so nothing from a previously loaded row survives. The key goes back to -1, so
                ' the lazy getters stop trying to load.
                status = ReadStatus.NoRecord
                mRiskAssessmentID(Date.MinValue) = -1
                mRiskAssessmentID.TimeLastReadFromDatabase = Nothing
                mRiskAreaID(Date.MinValue) = 0
                mBracket1ScoreEnd(Date.MinValue) = 0
                mBracket1Value(Date.MinValue) = ""
                mBracket2ScoreEnd(Date.MinValue) = 0
                mBracket2Value(Date.MinValue) = ""
                mBracket3ScoreEnd(Date.MinValue) = 0
                mBracket3Value(Date.MinValue) = ""
                mBracket4Value(Date.MinValue) = ""
                mCreatedInDataBaseID(Date.MinValue) = ""
                mDescription(Date.MinValue) = ""
                ' Nothing for a Date is its default value, 1 January of year 1, which equals
                ' Date.MinValue.
                mLastUpdated(Date.MinValue) = Nothing
                mLastUpdatedBy(Date.MinValue) = ""
                mScore(Date.MinValue) = 0
                mScoreBracket(Date.MinValue) = ""
                mTotalOfHazards(Date.MinValue) = 0
                mTotalOfHazardsRemoved(Date.MinValue) = 0
                mUserDate1(Date.MinValue) = Nothing
                mCreatedInRiskAssessmentID(Date.MinValue) = 0
                mDeviationAuthorization(Date.MinValue) = ""
                mUserText1(Date.MinValue) = ""
                mUserText2(Date.MinValue) = ""
                mUserText3(Date.MinValue) = ""
                mUserText4(Date.MinValue) = ""
            End If
        Catch ex As Exception
            status = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcRiskAssessment.ReadFromADORecordset")
        End Try
        ' Cleared after loading, and also after an empty or failed read, so the values now held
        ' count as unchanged.
        HasChanged = False
        ReadFromADORecordset = status
    End Function

    ''' <summary>
    ''' Dirty flag shared by all setters. The setter raises ClassDataChanged only when the value
    ''' flips. A run of edits raises it once, on the first edit, and a read or save raises it once
    ''' when it clears the flag.
    ''' </summary>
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

    'Properties
    Public Property RiskAssessmentID() As Long
        Get
            ' The key itself never triggers a lazy load; it is the value the other getters test
            ' before loading.
            Return mRiskAssessmentID.Value
        End Get
        Set(ByVal Value As Long)
            ' Changing the key does not reload the other fields. A later SaveToDatabase writes
            ' them to the row with the new key, and inserts a row if none has that key.
            If mRiskAssessmentID.Value <> Value Then
                mRiskAssessmentID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Friend indexed form that sets the value and records the read time together. Like the public
    ''' setter it marks the object dirty when the value differs, and it stores the time in either
    ''' case.
    ''' </summary>
    Friend WriteOnly Property RiskAssessmentID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mRiskAssessmentID.Value <> Value Then
                mRiskAssessmentID.Value = Value
                HasChanged = True
            End If
            mRiskAssessmentID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property RiskAreaID() As Long
        Get
            ' Lazy load: while this field's wrapper reports the Initial source and the key is
            ' positive, reading it fetches the whole row first. Whenever that load runs, it
            ' replaces every field, including any already edited through setters, and clears
            ' HasChanged.
            If mRiskAreaID.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mRiskAreaID.Value
        End Get
        Set(ByVal Value As Long)
            ' The flag is set only on a real change. Assigning the current value keeps a clean
            ' object clean, so SaveToDatabase still returns NoChangesNothingSaved.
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

    ''' <summary>
    ''' Brackets 1 to 3 each have a score end and a value, and bracket 4 has a value only. Nothing
    ''' in this class relates them to Score or ScoreBracket; each is stored as given.
    ''' </summary>
    Public Property Bracket1ScoreEnd() As Long
        Get
            If mBracket1ScoreEnd.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mBracket1ScoreEnd.Value
        End Get
        Set(ByVal Value As Long)
            If mBracket1ScoreEnd.Value <> Value Then
                mBracket1ScoreEnd.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Bracket1ScoreEnd(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mBracket1ScoreEnd.Value <> Value Then
                mBracket1ScoreEnd.Value = Value
                HasChanged = True
            End If
            mBracket1ScoreEnd.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Bracket1Value() As String
        Get
            If mBracket1Value.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mBracket1Value.Value
        End Get
        Set(ByVal Value As String)
            If mBracket1Value.Value <> Value Then
                mBracket1Value.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Bracket1Value(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mBracket1Value.Value <> Value Then
                mBracket1Value.Value = Value
                HasChanged = True
            End If
            mBracket1Value.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Bracket2ScoreEnd() As Long
        Get
            If mBracket2ScoreEnd.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mBracket2ScoreEnd.Value
        End Get
        Set(ByVal Value As Long)
            If mBracket2ScoreEnd.Value <> Value Then
                mBracket2ScoreEnd.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Bracket2ScoreEnd(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mBracket2ScoreEnd.Value <> Value Then
                mBracket2ScoreEnd.Value = Value
                HasChanged = True
            End If
            mBracket2ScoreEnd.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Bracket2Value() As String
        Get
            If mBracket2Value.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mBracket2Value.Value
        End Get
        Set(ByVal Value As String)
            If mBracket2Value.Value <> Value Then
                mBracket2Value.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Bracket2Value(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mBracket2Value.Value <> Value Then
                mBracket2Value.Value = Value
                HasChanged = True
            End If
            mBracket2Value.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Bracket3ScoreEnd() As Long
        Get
            If mBracket3ScoreEnd.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mBracket3ScoreEnd.Value
        End Get
        Set(ByVal Value As Long)
            If mBracket3ScoreEnd.Value <> Value Then
                mBracket3ScoreEnd.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Bracket3ScoreEnd(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mBracket3ScoreEnd.Value <> Value Then
                mBracket3ScoreEnd.Value = Value
                HasChanged = True
            End If
            mBracket3ScoreEnd.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Bracket3Value() As String
        Get
            If mBracket3Value.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mBracket3Value.Value
        End Get
        Set(ByVal Value As String)
            If mBracket3Value.Value <> Value Then
                mBracket3Value.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Bracket3Value(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mBracket3Value.Value <> Value Then
                mBracket3Value.Value = Value
                HasChanged = True
            End If
            mBracket3Value.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Bracket 4 has no score end column in the query, only this value.
    ''' </summary>
    Public Property Bracket4Value() As String
        Get
            If mBracket4Value.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mBracket4Value.Value
        End Get
        Set(ByVal Value As String)
            If mBracket4Value.Value <> Value Then
                mBracket4Value.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Bracket4Value(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mBracket4Value.Value <> Value Then
                mBracket4Value.Value = Value
                HasChanged = True
            End If
            mBracket4Value.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property CreatedInDataBaseID() As String
        Get
            If mCreatedInDataBaseID.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mCreatedInDataBaseID.Value
        End Get
        Set(ByVal Value As String)
            If mCreatedInDataBaseID.Value <> Value Then
                mCreatedInDataBaseID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property CreatedInDataBaseID(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mCreatedInDataBaseID.Value <> Value Then
                mCreatedInDataBaseID.Value = Value
                HasChanged = True
            End If
            mCreatedInDataBaseID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Description() As String
        Get
            If mDescription.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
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
    Friend WriteOnly Property Description(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mDescription.Value <> Value Then
                mDescription.Value = Value
                HasChanged = True
            End If
            mDescription.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Read-only to callers. The stamp changes only through a load, a save, which writes the
    ''' current time, or CopyFrom.
    ''' </summary>
    Public ReadOnly Property LastUpdated() As Date
        Get
            If mLastUpdated.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mLastUpdated.Value
        End Get
    End Property
    ''' <summary>
    ''' Marks the object dirty on a change like the other indexed forms, though SaveToDatabase never
    ''' writes this value and stamps the current time instead.
    ''' </summary>
    Friend WriteOnly Property LastUpdated(ByVal TimeReadFromDB As Date) As Date
        Set(ByVal Value As Date)
            If mLastUpdated.Value <> Value Then
                mLastUpdated.Value = Value
                HasChanged = True
            End If
            mLastUpdated.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Settable, but SaveToDatabase overwrites the column with the current user name, so a value
    ''' set here is not what gets stored.
    ''' </summary>
    Public Property LastUpdatedBy() As String
        Get
            If mLastUpdatedBy.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mLastUpdatedBy.Value
        End Get
        Set(ByVal Value As String)
            If mLastUpdatedBy.Value <> Value Then
                mLastUpdatedBy.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property LastUpdatedBy(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mLastUpdatedBy.Value <> Value Then
                mLastUpdatedBy.Value = Value
                HasChanged = True
            End If
            mLastUpdatedBy.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Stored as given. Nothing here checks it against the bracket ends or derives ScoreBracket
    ''' from it.
    ''' </summary>
    Public Property Score() As Long
        Get
            If mScore.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mScore.Value
        End Get
        Set(ByVal Value As Long)
            If mScore.Value <> Value Then
                mScore.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Score(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mScore.Value <> Value Then
                mScore.Value = Value
                HasChanged = True
            End If
            mScore.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property ScoreBracket() As String
        Get
            If mScoreBracket.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mScoreBracket.Value
        End Get
        Set(ByVal Value As String)
            If mScoreBracket.Value <> Value Then
                mScoreBracket.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ScoreBracket(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mScoreBracket.Value <> Value Then
                mScoreBracket.Value = Value
                HasChanged = True
            End If
            mScoreBracket.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property TotalOfHazards() As Long
        Get
            If mTotalOfHazards.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mTotalOfHazards.Value
        End Get
        Set(ByVal Value As Long)
            If mTotalOfHazards.Value <> Value Then
                mTotalOfHazards.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property TotalOfHazards(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mTotalOfHazards.Value <> Value Then
                mTotalOfHazards.Value = Value
                HasChanged = True
            End If
            mTotalOfHazards.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Held independently of TotalOfHazards; no relation between the two totals is enforced here.
    ''' </summary>
    Public Property TotalOfHazardsRemoved() As Long
        Get
            If mTotalOfHazardsRemoved.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mTotalOfHazardsRemoved.Value
        End Get
        Set(ByVal Value As Long)
            If mTotalOfHazardsRemoved.Value <> Value Then
                mTotalOfHazardsRemoved.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property TotalOfHazardsRemoved(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mTotalOfHazardsRemoved.Value <> Value Then
                mTotalOfHazardsRemoved.Value = Value
                HasChanged = True
            End If
            mTotalOfHazardsRemoved.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Compared with &lt;&gt;, so only an exact Date match, including the time part, leaves the
    ''' flag unset.
    ''' </summary>
    Public Property UserDate1() As Date
        Get
            If mUserDate1.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mUserDate1.Value
        End Get
        Set(ByVal Value As Date)
            If mUserDate1.Value <> Value Then
                mUserDate1.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property UserDate1(ByVal TimeReadFromDB As Date) As Date
        Set(ByVal Value As Date)
            If mUserDate1.Value <> Value Then
                mUserDate1.Value = Value
                HasChanged = True
            End If
            mUserDate1.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' A NULL column is read as -1, and an EOF reset gives 0. SaveToDatabase writes whichever
    ''' number is held, never NULL.
    ''' </summary>
    Public Property CreatedInRiskAssessmentID() As Long
        Get
            If mCreatedInRiskAssessmentID.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mCreatedInRiskAssessmentID.Value
        End Get
        Set(ByVal Value As Long)
            If mCreatedInRiskAssessmentID.Value <> Value Then
                mCreatedInRiskAssessmentID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property CreatedInRiskAssessmentID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mCreatedInRiskAssessmentID.Value <> Value Then
                mCreatedInRiskAssessmentID.Value = Value
                HasChanged = True
            End If
            mCreatedInRiskAssessmentID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Blank values set here are saved as NULL and read back as empty strings, so whitespace-only
    ''' text does not survive a save and reload.
    ''' </summary>
    Public Property DeviationAuthorization() As String
        Get
            If mDeviationAuthorization.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mDeviationAuthorization.Value
        End Get
        Set(ByVal Value As String)
            If mDeviationAuthorization.Value <> Value Then
                mDeviationAuthorization.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property DeviationAuthorization(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mDeviationAuthorization.Value <> Value Then
                mDeviationAuthorization.Value = Value
                HasChanged = True
            End If
            mDeviationAuthorization.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' The same NULL-for-blank rule as DeviationAuthorization applies to UserText1 through
    ''' UserText4.
    ''' </summary>
    Public Property UserText1() As String
        Get
            If mUserText1.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mUserText1.Value
        End Get
        Set(ByVal Value As String)
            If mUserText1.Value <> Value Then
                mUserText1.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property UserText1(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mUserText1.Value <> Value Then
                mUserText1.Value = Value
                HasChanged = True
            End If
            mUserText1.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property UserText2() As String
        Get
            If mUserText2.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mUserText2.Value
        End Get
        Set(ByVal Value As String)
            If mUserText2.Value <> Value Then
                mUserText2.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property UserText2(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mUserText2.Value <> Value Then
                mUserText2.Value = Value
                HasChanged = True
            End If
            mUserText2.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property UserText3() As String
        Get
            If mUserText3.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mUserText3.Value
        End Get
        Set(ByVal Value As String)
            If mUserText3.Value <> Value Then
                mUserText3.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property UserText3(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mUserText3.Value <> Value Then
                mUserText3.Value = Value
                HasChanged = True
            End If
            mUserText3.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property UserText4() As String
        Get
            If mUserText4.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mUserText4.Value
        End Get
        Set(ByVal Value As String)
            If mUserText4.Value <> Value Then
                mUserText4.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property UserText4(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mUserText4.Value <> Value Then
                mUserText4.Value = Value
                HasChanged = True
            End If
            mUserText4.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    'SQL Functions
    Private Function SqlSELRiskAssessmentWithRiskAssessmentID(ByVal dbRiskAssessmentID As Long) As String
        ' Builds the one-row SELECT used by read, save and delete. The column list must include
        ' every field those methods address by name, since Fields on an absent column throws
        ' inside their Try blocks. The key is a Long joined as digits: 42 gives WHERE
        ' RiskAssessment.RiskAssessmentID=42, and NEW_RECORD gives =-1.
        Dim sql As String
        sql = "SELECT " & vbNewLine
        sql &= "RiskAssessmentID," & vbNewLine
        sql &= "RiskAreaID," & vbNewLine
        sql &= "Bracket1ScoreEnd," & vbNewLine
        sql &= "Bracket1Value," & vbNewLine
        sql &= "Bracket2ScoreEnd," & vbNewLine
        sql &= "Bracket2Value," & vbNewLine
        sql &= "Bracket3ScoreEnd," & vbNewLine
        sql &= "Bracket3Value," & vbNewLine
        sql &= "Bracket4Value," & vbNewLine
        sql &= "CreatedInDataBaseID," & vbNewLine
        sql &= "Description," & vbNewLine
        sql &= "LastUpdated," & vbNewLine
        sql &= "LastUpdatedBy," & vbNewLine
        sql &= "Score," & vbNewLine
        sql &= "ScoreBracket," & vbNewLine
        sql &= "TotalOfHazards," & vbNewLine
        sql &= "TotalOfHazardsRemoved," & vbNewLine
        sql &= "UserDate1," & vbNewLine
        sql &= "CreatedInRiskAssessmentID," & vbNewLine
        sql &= "DeviationAuthorization," & vbNewLine
        sql &= "UserText1," & vbNewLine
        sql &= "UserText2," & vbNewLine
        sql &= "UserText3," & vbNewLine
        sql &= "UserText4" & vbNewLine
        sql &= "FROM RiskAssessment" & vbNewLine

        sql &= "WHERE RiskAssessment.RiskAssessmentID=" & dbRiskAssessmentID & vbNewLine
        Return sql
    End Function

    ''' <summary>
    ''' Copies another object's values by assigning the wrappers directly, bypassing the setters.
    ''' HasChanged is not set and no ClassDataChanged is raised, so a following SaveToDatabase
    ''' returns NoChangesNothingSaved unless something else marks the object dirty. The source is
    ''' read through its public properties. LastUpdated is copied too, so a later save compares the
    ''' database stamp with the source's stamp.
    ''' </summary>
    Public Sub CopyFrom(ByRef RiskAssessment As dcRiskAssessment)
        mRiskAssessmentID.Value = RiskAssessment.RiskAssessmentID
        mRiskAreaID.Value = RiskAssessment.RiskAreaID
        mBracket1ScoreEnd.Value = RiskAssessment.Bracket1ScoreEnd
        mBracket1Value.Value = RiskAssessment.Bracket1Value
        mBracket2ScoreEnd.Value = RiskAssessment.Bracket2ScoreEnd
        mBracket2Value.Value = RiskAssessment.Bracket2Value
        mBracket3ScoreEnd.Value = RiskAssessment.Bracket3ScoreEnd
        mBracket3Value.Value = RiskAssessment.Bracket3Value
        mBracket4Value.Value = RiskAssessment.Bracket4Value
        mCreatedInDataBaseID.Value = RiskAssessment.CreatedInDataBaseID
        mDescription.Value = RiskAssessment.Description
        mLastUpdated.Value = RiskAssessment.LastUpdated
        mLastUpdatedBy.Value = RiskAssessment.LastUpdatedBy
        mScore.Value = RiskAssessment.Score
        mScoreBracket.Value = RiskAssessment.ScoreBracket
        mTotalOfHazards.Value = RiskAssessment.TotalOfHazards
        mTotalOfHazardsRemoved.Value = RiskAssessment.TotalOfHazardsRemoved
        mUserDate1.Value = RiskAssessment.UserDate1
        mCreatedInRiskAssessmentID.Value = RiskAssessment.CreatedInRiskAssessmentID
        mDeviationAuthorization.Value = RiskAssessment.DeviationAuthorization
        mUserText1.Value = RiskAssessment.UserText1
        mUserText2.Value = RiskAssessment.UserText2
        mUserText3.Value = RiskAssessment.UserText3
        mUserText4.Value = RiskAssessment.UserText4
    End Sub

    ''' <summary>
    ''' Appends one line per differing field to returnVal, in the form Label: this object's value
    ''' &lt;&gt; the other's value, for example Score: 12 &lt;&gt; 15. Matching fields add nothing.
    ''' returnVal is only appended to, never cleared, so the caller supplies the starting text and
    ''' can collect several comparisons in one string. This side is read from the wrappers directly,
    ''' so no lazy load runs on it.
    ''' </summary>
    Public Sub DifferencesWith(ByRef RiskAssessment As dcRiskAssessment, ByRef returnVal As String)
        If mRiskAssessmentID.Value <> RiskAssessment.RiskAssessmentID Then
            returnVal &= "Risk Assessment ID: " & mRiskAssessmentID.Value & " <> " & RiskAssessment.RiskAssessmentID & vbNewLine
        End If
        If mRiskAreaID.Value <> RiskAssessment.RiskAreaID Then
            returnVal &= "Risk Area ID: " & mRiskAreaID.Value & " <> " & RiskAssessment.RiskAreaID & vbNewLine
        End If
        If mBracket1ScoreEnd.Value <> RiskAssessment.Bracket1ScoreEnd Then
            returnVal &= "Bracket1 Score End: " & mBracket1ScoreEnd.Value & " <> " & RiskAssessment.Bracket1ScoreEnd & vbNewLine
        End If
        If mBracket1Value.Value <> RiskAssessment.Bracket1Value Then
            returnVal &= "Bracket1 Value: " & mBracket1Value.Value & " <> " & RiskAssessment.Bracket1Value & vbNewLine
        End If
        If mBracket2ScoreEnd.Value <> RiskAssessment.Bracket2ScoreEnd Then
            returnVal &= "Bracket2 Score End: " & mBracket2ScoreEnd.Value & " <> " & RiskAssessment.Bracket2ScoreEnd & vbNewLine
        End If
        If mBracket2Value.Value <> RiskAssessment.Bracket2Value Then
            returnVal &= "Bracket2 Value: " & mBracket2Value.Value & " <> " & RiskAssessment.Bracket2Value & vbNewLine
        End If
        If mBracket3ScoreEnd.Value <> RiskAssessment.Bracket3ScoreEnd Then
            returnVal &= "Bracket3 Score End: " & mBracket3ScoreEnd.Value & " <> " & RiskAssessment.Bracket3ScoreEnd & vbNewLine
        End If
        If mBracket3Value.Value <> RiskAssessment.Bracket3Value Then
            returnVal &= "Bracket3 Value: " & mBracket3Value.Value & " <> " & RiskAssessment.Bracket3Value & vbNewLine
        End If
        If mBracket4Value.Value <> RiskAssessment.Bracket4Value Then
            returnVal &= "Bracket4 Value: " & mBracket4Value.Value & " <> " & RiskAssessment.Bracket4Value & vbNewLine
        End If
        If mCreatedInDataBaseID.Value <> RiskAssessment.CreatedInDataBaseID Then
            returnVal &= "Created In Data Base ID: " & mCreatedInDataBaseID.Value & " <> " & RiskAssessment.CreatedInDataBaseID & vbNewLine
        End If
        If mDescription.Value <> RiskAssessment.Description Then
            returnVal &= "Description: " & mDescription.Value & " <> " & RiskAssessment.Description & vbNewLine
        End If
        ' Dates are compared exactly, and the & concatenation prints them in the current culture's
        ' default Date format.
        If mLastUpdated.Value <> RiskAssessment.LastUpdated Then
            returnVal &= "Last Updated: " & mLastUpdated.Value & " <> " & RiskAssessment.LastUpdated & vbNewLine
        End If
        If mLastUpdatedBy.Value <> RiskAssessment.LastUpdatedBy Then
            returnVal &= "Last Updated By: " & mLastUpdatedBy.Value & " <> " & RiskAssessment.LastUpdatedBy & vbNewLine
        End If
        If mScore.Value <> RiskAssessment.Score Then
            returnVal &= "Score: " & mScore.Value & " <> " & RiskAssessment.Score & vbNewLine
        End If
        If mScoreBracket.Value <> RiskAssessment.ScoreBracket Then
            returnVal &= "Score Bracket: " & mScoreBracket.Value & " <> " & RiskAssessment.ScoreBracket & vbNewLine
        End If
        If mTotalOfHazards.Value <> RiskAssessment.TotalOfHazards Then
            returnVal &= "Total Of Hazards: " & mTotalOfHazards.Value & " <> " & RiskAssessment.TotalOfHazards & vbNewLine
        End If
        If mTotalOfHazardsRemoved.Value <> RiskAssessment.TotalOfHazardsRemoved Then
            returnVal &= "Total Of Hazards Removed: " & mTotalOfHazardsRemoved.Value & " <> " & RiskAssessment.TotalOfHazardsRemoved & vbNewLine
        End If
        If mUserDate1.Value <> RiskAssessment.UserDate1 Then
            returnVal &= "User Date1: " & mUserDate1.Value & " <> " & RiskAssessment.UserDate1 & vbNewLine
        End If
        If mCreatedInRiskAssessmentID.Value <> RiskAssessment.CreatedInRiskAssessmentID Then
            returnVal &= "Created In Risk Assessment ID: " & mCreatedInRiskAssessmentID.Value & " <> " & RiskAssessment.CreatedInRiskAssessmentID & vbNewLine
        End If
        If mDeviationAuthorization.Value <> RiskAssessment.DeviationAuthorization Then
            returnVal &= "Deviation Authorization: " & mDeviationAuthorization.Value & " <> " & RiskAssessment.DeviationAuthorization & vbNewLine
        End If
        If mUserText1.Value <> RiskAssessment.UserText1 Then
            returnVal &= "User Text1: " & mUserText1.Value & " <> " & RiskAssessment.UserText1 & vbNewLine
        End If
        If mUserText2.Value <> RiskAssessment.UserText2 Then
            returnVal &= "User Text2: " & mUserText2.Value & " <> " & RiskAssessment.UserText2 & vbNewLine
        End If
        If mUserText3.Value <> RiskAssessment.UserText3 Then
            returnVal &= "User Text3: " & mUserText3.Value & " <> " & RiskAssessment.UserText3 & vbNewLine
        End If
        If mUserText4.Value <> RiskAssessment.UserText4 Then
            returnVal &= "User Text4: " & mUserText4.Value & " <> " & RiskAssessment.UserText4 & vbNewLine
        End If
    End Sub


End Class
