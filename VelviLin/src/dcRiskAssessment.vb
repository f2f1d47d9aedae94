''' <summary>
''' Holds one row of the RiskAssessment table in memory, loads it through ADO, writes it back with a
''' last-updated check, and deletes it. Each column lives in its own status holder.
''' ReadFromADORecordset fills all holders from the current row, ReadFromDatabase runs the
''' single-row query and hands its recordset to it, and SaveToDatabase copies the holders back into
''' an editable recordset. Public setters raise the shared HasChanged flag, which fires
''' ClassDataChanged, and the load, save and delete methods lower it again. The column getters other
''' than RiskAssessmentID reload the whole row when their holder is still in its initial state and
''' the key is positive, and a LastUpdated mismatch before a save or delete lets an event handler
''' cancel the write.
''' </summary>
Public Class dcRiskAssessment
    ''' <summary>
    ''' Result of a load: ReadFailed when an exception was caught, NoRecord when the recordset was
    ''' at EOF and the object was reset to an unsaved record, RecordFound when the current row was
    ''' copied into the holders.
    ''' </summary>
    Public Enum ReadStatus
        ReadFailed
        NoRecord
        RecordFound
    End Enum
    ''' <summary>
    ''' Result of SaveToDatabase. NoChangesNothingSaved comes back without touching the database
    ''' when HasChanged is False, SaveCanceled when a LastUpdatedMismatch handler set its cancel
    ''' flag, NewRecordSave or ExistingRecordSave depending on whether the key query found a row,
    ''' and SaveFailed when an exception was caught.
    ''' </summary>
    Public Enum SaveStatus
        SaveFailed
        SaveCanceled
        NewRecordSave
        ExistingRecordSave
        NoChangesNothingSaved
    End Enum
    ''' <summary>
    ''' Key value marking an object with no stored row. The query built for -1 is run as is, and
    ''' when it returns no row SaveToDatabase takes the AddNew path; ReadFromADORecordset puts this
    ''' value back when it meets EOF.
    ''' </summary>
    Public Const NEW_RECORD = -1
    ''' <summary>
    ''' The caller's connection; every recordset in the class is opened on it, and the class never
    ''' opens or closes it, so it must already be open before any load, save or delete.
    ''' </summary>
    Friend dbConnection As ADODB.Connection
    ''' <summary>
    ''' Backing field of HasChanged. Change it only through the property so that ClassDataChanged
    ''' fires; writing the field directly would skip the event.
    ''' </summary>
    Private mClassDataHasChanged As Boolean

    ''' <summary>
    ''' Raised before a save or delete when the held LastUpdated differs from the stored one. The
    ''' cancel argument starts False, so with no handler, or a handler that leaves it alone, the
    ''' write goes ahead over the newer stored row.
    ''' </summary>
    Public Event LastUpdatedMismatch(ByRef cancel As Boolean)
    ''' <summary>
    ''' Raised with the new flag value each time HasChanged actually flips, never on a repeated set
    ''' to the same value.
    ''' </summary>
    Public Event ClassDataChanged(ByVal status As Boolean)

    ''' <summary>
    ''' One holder per RiskAssessment column, each pairing the value with a read time and a source
    ''' state; the getters below test that source state to decide whether to load from the database.
    ''' </summary>
    Private mRiskAssessmentID As cDBStatusLong
    Private mRiskAreaID As cDBStatusLong
    Private mBracket1ScoreEnd As cDBStatusLong
    Private mBracket1Value As cDBStatusString
    Private mBracket2ScoreEnd As cDBStatusLong
    Private mBracket2Value As cDBStatusString
    Private mBracket3ScoreEnd As cDBStatusLong
    Private mBracket3Value As cDBStatusString
    Private mBracket4Value As cDBStatusString
    Private mBracketNumber As cDBStatusLong
    Private mCreatedInDataBaseID As cDBStatusString
    Private mDescription As cDBStatusString
    Private mLastUpdated As cDBStatusDate
    Private mLastUpdatedBy As cDBStatusString
    Private mScore As cDBStatusSingle
    Private mScoreBracket As cDBStatusString
    Private mTotalOfHazards As cDBStatusLong
    Private mTotalOfHazardsRemoved As cDBStatusLong
    Private mUserDate1 As cDBStatusDate
    ''' <summary>
    ''' Key of the row this one originated from; a load maps a stored null to -1, and SaveToDatabase
    ''' fills it in for rows first inserted here.
    ''' </summary>
    Private mCreatedInRiskAssessmentID As cDBStatusLong
    Private mDeviationAuthorization As cDBStatusString
    Private mUserText1 As cDBStatusString
    Private mUserText2 As cDBStatusString
    Private mUserText3 As cDBStatusString
    Private mUserText4 As cDBStatusString

    ''' <summary>
    ''' Every holder must exist before any property or database method runs, since they all
    ''' dereference the holders without checks. The key starts at NEW_RECORD with no read time, so a
    ''' fresh object counts as unsaved and its getters do not try to load, because their load test
    ''' needs a positive key.
    ''' </summary>
    Public Sub New(ByRef dbCn As ADODB.Connection)
        mRiskAssessmentID = New cDBStatusLong
        mRiskAreaID = New cDBStatusLong
        mBracket1ScoreEnd = New cDBStatusLong
        mBracket1Value = New cDBStatusString
        mBracket2ScoreEnd = New cDBStatusLong
        mBracket2Value = New cDBStatusString
        mBracket3ScoreEnd = New cDBStatusLong
        mBracket3Value = New cDBStatusString
        mBracket4Value = New cDBStatusString
        mBracketNumber = New cDBStatusLong
        mCreatedInDataBaseID = New cDBStatusString
        mDescription = New cDBStatusString
        mLastUpdated = New cDBStatusDate
        mLastUpdatedBy = New cDBStatusString
        mScore = New cDBStatusSingle
        mScoreBracket = New cDBStatusString
        mTotalOfHazards = New cDBStatusLong
        mTotalOfHazardsRemoved = New cDBStatusLong
        mUserDate1 = New cDBStatusDate
        mCreatedInRiskAssessmentID = New cDBStatusLong
        mDeviationAuthorization = New cDBStatusString
        mUserText1 = New cDBStatusString
        mUserText2 = New cDBStatusString
        mUserText3 = New cDBStatusString
        mUserText4 = New cDBStatusString
        dbConnection = dbCn
        mRiskAssessmentID.Value(Nothing) = NEW_RECORD

    End Sub

    ''' <summary>
    ''' Passes cancelUpdate by reference through the event so a handler's True reaches the caller's
    ''' local variable, which SaveToDatabase and DeleteFromDatabase test right after this call.
    ''' </summary>
    Private Sub CauseLastUpdatedMismatchEvent(ByRef cancelUpdate As Boolean)
        RaiseEvent LastUpdatedMismatch(cancelUpdate)
    End Sub

    ''' <summary>
    ''' Sends the current flag, so it must run after mClassDataHasChanged has been updated, as the
    ''' HasChanged setter does.
    ''' </summary>
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    ''' <summary>
    ''' Loads the row whose key is dbRiskAssessmentID, replacing every held value. The copying
    ''' itself, including the reset to a new record when nothing matches, happens in
    ''' ReadFromADORecordset; this method opens and closes the recordset and turns an exception into
    ''' ReadFailed with a message box.
    ''' </summary>
    Public Function ReadFromDatabase(ByVal dbRiskAssessmentID As Long) As ReadStatus
        Dim rs As New ADODB.Recordset
        Dim RecordReadTime As DateTime

        Try
            ' A read-only lock is enough because the recordset is only read and then closed.
            rs.LockType = ADODB.LockTypeEnum.adLockReadOnly
            RecordReadTime = Now()
            rs.Open(SqlSELRiskAssessmentWithRiskAssessmentID(dbRiskAssessmentID), dbConnection)
            ' ReadFromADORecordset catches its own exceptions and returns ReadFailed, so the Catch
            ' below mainly sees errors from Open and Close.
            ReadFromDatabase = ReadFromADORecordset(rs)
            rs.Close()
        Catch ex As Exception
            ReadFromDatabase = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcRiskAssessment.ReadFromDatabase")
        End Try
        rs = Nothing
        ' Runs after the Try on every path, including a failed read, so any edits held before the
        ' call stop counting as changes; do not call this while unsaved edits must be kept.
        HasChanged = False

    End Function

    ''' <summary>
    ''' Writes the held values to the row with the held key, adding a row when none matches. Order
    ''' matters: open by key, choose insert or update, run the LastUpdated check, copy every column,
    ''' Update, stamp the holders, fill in CreatedInRiskAssessmentID for new rows with a second
    ''' Update, then read back the key and LastUpdated so the next save compares against what was
    ''' stored.
    ''' </summary>
    Public Function SaveToDatabase() As SaveStatus
        Dim UpdateCancelled As Boolean
        Dim rs As New ADODB.Recordset
        Dim LastReadTime As DateTime
        Dim ex As Exception

        ' Set first so the early exit below returns NoChangesNothingSaved; the branches further
        ' down overwrite it.
        SaveToDatabase = SaveStatus.NoChangesNothingSaved
        ' The flag is the only test. Values copied in through CopyFrom, which leaves the flag
        ' alone, are not saved unless something else marks the object changed.
        If Not mClassDataHasChanged Then Exit Function
        Try
            ' An optimistic lock with a dynamic cursor gives an updatable recordset, which AddNew,
            ' field assignment and Update need.
            rs.LockType = ADODB.LockTypeEnum.adLockOptimistic
            rs.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
            ' The held key is used as is, and the key column itself is never written in this
            ' method; with NEW_RECORD the query asks for ID -1, and when no row comes back the
            ' method adds one.
            rs.Open(SqlSELRiskAssessmentWithRiskAssessmentID(mRiskAssessmentID.Value), dbConnection)
            ' EOF straight after Open means no row has the held key.
            If rs.EOF Then
                rs.AddNew()
                SaveToDatabase = SaveStatus.NewRecordSave
            Else
                SaveToDatabase = SaveStatus.ExistingRecordSave
            End If

            ' A null stored LastUpdated skips the check entirely and the save goes ahead.
            If Not IsDBNull(rs.Fields("LastUpdated").Value) Then
                ' Example: this object loaded the row when LastUpdated held time T1, another save
                ' has since stored T2, so T1 <> T2 raises the event. After a successful save the
                ' held value is refreshed from the recordset further down, so two saves in a row
                ' from the same object compare equal.
                If mLastUpdated.Value <> rs.Fields("LastUpdated").Value Then
                    CauseLastUpdatedMismatchEvent(UpdateCancelled)
                    ' Cancelling leaves through Return, which skips the HasChanged reset after the
                    ' Try, so the edits stay marked as unsaved and the save can be tried again.
                    If UpdateCancelled Then
                        rs.Close()
                        Return SaveStatus.SaveCanceled
                    End If
                End If
            End If

            ' Every column except the key is written whether or not its holder changed, so all
            ' stored values are replaced by the held ones.
            rs.Fields("RiskAreaID").Value = mRiskAreaID.Value
            rs.Fields("Bracket1ScoreEnd").Value = mBracket1ScoreEnd.Value
            rs.Fields("Bracket1Value").Value = mBracket1Value.Value
            rs.Fields("Bracket2ScoreEnd").Value = mBracket2ScoreEnd.Value
            rs.Fields("Bracket2Value").Value = mBracket2Value.Value
            rs.Fields("Bracket3ScoreEnd").Value = mBracket3ScoreEnd.Value
            rs.Fields("Bracket3Value").Value = mBracket3Value.Value
            rs.Fields("Bracket4Value").Value = mBracket4Value.Value
            rs.Fields("BracketNumber").Value = mBracketNumber.Value
            rs.Fields("CreatedInDataBaseID").Value = mCreatedInDataBaseID.Value
            rs.Fields("Description").Value = mDescription.Value
            ' The stamp comes from the local clock, not from the database; it is read back into
            ' mLastUpdated after Update for the next mismatch check.
            rs.Fields("LastUpdated").Value = Now()
            rs.Fields("LastUpdatedBy").Value = UCase(Mid(My.User.Name, InStr(My.User.Name, "\") + 1))
            rs.Fields("Score").Value = mScore.Value
            rs.Fields("ScoreBracket").Value = mScoreBracket.Value
            rs.Fields("TotalOfHazards").Value = mTotalOfHazards.Value
            rs.Fields("TotalOfHazardsRemoved").Value = mTotalOfHazardsRemoved.Value
            rs.Fields("UserDate1").Value = mUserDate1.Value
            rs.Fields("CreatedInRiskAssessmentID").Value = mCreatedInRiskAssessmentID.Value
            ' Blank or all-space text is stored as null rather than as an empty string;
            ' ReadFromADORecordset turns null back into "", so these five text columns round-trip
            ' blanks as "". Example: "  " trims to "" and is saved as null.
            If Trim(mDeviationAuthorization.Value) = "" Then
                rs.Fields("DeviationAuthorization").Value = DBNull.Value
            Else
                rs.Fields("DeviationAuthorization").Value = mDeviationAuthorization.Value
            End If
            If Trim(mUserText1.Value) = "" Then
                rs.Fields("UserText1").Value = DBNull.Value
            Else
                rs.Fields("UserText1").Value = mUserText1.Value
            End If
            If Trim(mUserText2.Value) = "" Then
                rs.Fields("UserText2").Value = DBNull.Value
            Else
                rs.Fields("UserText2").Value = mUserText2.Value
            End If
            If Trim(mUserText3.Value) = "" Then
                rs.Fields("UserText3").Value = DBNull.Value
            Else
                rs.Fields("UserText3").Value = mUserText3.Value
            End If
            If Trim(mUserText4.Value) = "" Then
                rs.Fields("UserText4").Value = DBNull.Value
            Else
                rs.Fields("UserText4").Value = mUserText4.Value
            End If
            ' First write of the row; for an added row the block below reads the key from the
            ' recordset after this Update.
            rs.Update()
            ' One timestamp for all holders so they share a read time; mRiskAssessmentID and
            ' mLastUpdated get the same time again when their values are read back at the end.
            LastReadTime = Now()
            mRiskAreaID.LastReadFromDatabase = LastReadTime
            mBracket1ScoreEnd.LastReadFromDatabase = LastReadTime
            mBracket1Value.LastReadFromDatabase = LastReadTime
            mBracket2ScoreEnd.LastReadFromDatabase = LastReadTime
            mBracket2Value.LastReadFromDatabase = LastReadTime
            mBracket3ScoreEnd.LastReadFromDatabase = LastReadTime
            mBracket3Value.LastReadFromDatabase = LastReadTime
            mBracket4Value.LastReadFromDatabase = LastReadTime
            mBracketNumber.LastReadFromDatabase = LastReadTime
            mCreatedInDataBaseID.LastReadFromDatabase = LastReadTime
            mDescription.LastReadFromDatabase = LastReadTime
            mLastUpdated.LastReadFromDatabase = LastReadTime
            mLastUpdatedBy.LastReadFromDatabase = LastReadTime
            mScore.LastReadFromDatabase = LastReadTime
            mScoreBracket.LastReadFromDatabase = LastReadTime
            mTotalOfHazards.LastReadFromDatabase = LastReadTime
            mTotalOfHazardsRemoved.LastReadFromDatabase = LastReadTime
            mUserDate1.LastReadFromDatabase = LastReadTime
            mCreatedInRiskAssessmentID.LastReadFromDatabase = LastReadTime
            mDeviationAuthorization.LastReadFromDatabase = LastReadTime
            mUserText1.LastReadFromDatabase = LastReadTime
            mUserText2.LastReadFromDatabase = LastReadTime
            mUserText3.LastReadFromDatabase = LastReadTime
            mUserText4.LastReadFromDatabase = LastReadTime
            'The following block sets the appropriate ID value if created in this database.
            If mRiskAssessmentID.Value < 1 And mCreatedInRiskAssessmentID.Value < 1 Then
                ' Runs only when the held key is below 1, as with NEW_RECORD, and no origin key is
                ' set yet: the row's own new key is copied into CreatedInRiskAssessmentID and a
                ' second Update stores it. Example: a new object saved and given key 57 ends with
                ' both columns holding 57, while a new object that already carries origin key 12
                ' keeps 12.
                mCreatedInRiskAssessmentID.Value = rs.Fields("RiskAssessmentID").Value
                rs.Fields("CreatedInRiskAssessmentID").Value = mCreatedInRiskAssessmentID.Value
                rs.Update()
            End If
            ' The key is read back after all Updates, so a new object now carries its stored key
            ' and later saves and getters use that row instead of NEW_RECORD.
            mRiskAssessmentID.Value(LastReadTime) = rs.Fields("RiskAssessmentID").Value
            ' Reading back what the recordset holds keeps the next mismatch check comparing
            ' against the stored value rather than a separate clock reading.
            mLastUpdated.Value(LastReadTime) = rs.Fields("LastUpdated").Value
            rs.Close()
        Catch ex
            ' Any exception from Open, AddNew, a field assignment or Update lands here with a
            ' message box; HasChanged stays True because the reset below is skipped on SaveFailed,
            ' so the save can be retried.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcRiskAssessment.SaveToDatabase")
            SaveToDatabase = SaveStatus.SaveFailed
            CloseRecordset(rs)
        End Try
        ' Only NewRecordSave and ExistingRecordSave reach this test as non-failures:
        ' NoChangesNothingSaved has already exited and SaveCanceled returned inside the Try.
        If SaveToDatabase <> SaveStatus.SaveFailed Then HasChanged = False
        rs = Nothing

    End Function

    ''' <summary>
    ''' Removes the row with the held key. Returns True when the row was deleted or no row matched,
    ''' and False when a handler cancelled on a LastUpdated mismatch or an exception was caught. The
    ''' held values, key included, stay in place, so the object still names the removed row
    ''' afterwards.
    ''' </summary>
    Public Function DeleteFromDatabase() As Boolean
        Dim CancelUpdate As Boolean
        Dim rs As New ADODB.Recordset
        Dim ex As Exception

        Try
            rs.LockType = ADODB.LockTypeEnum.adLockOptimistic
            ' A keyset cursor with an optimistic lock allows Delete on the current row.
            rs.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            ' When no row has the held key, as after construction with NEW_RECORD, the method
            ' reports True without deleting anything.
            rs.Open(SqlSELRiskAssessmentWithRiskAssessmentID(mRiskAssessmentID.Value), dbConnection)
            If Not rs.EOF Then
                If Not IsDBNull(rs.Fields("LastUpdated").Value) Then
                    If mLastUpdated.Value <> rs.Fields("LastUpdated").Value Then
                        ' Same concurrency check as in SaveToDatabase: a differing stored
                        ' LastUpdated lets the handler stop the delete.
                        CauseLastUpdatedMismatchEvent(CancelUpdate)
                        If CancelUpdate Then
                            rs.Close()
                            DeleteFromDatabase = False
                            ' Exit Try jumps past the Close after the If, which would otherwise
                            ' run on the recordset just closed here.
                            Exit Try
                        End If
                    End If
                End If
                ' Deletes the row the key query positioned the recordset on.
                rs.Delete()
                DeleteFromDatabase = True
            Else
                ' An absent row is reported the same way as a completed delete.
                DeleteFromDatabase = True
            End If
            rs.Close()
        Catch ex
            MsgBox(ex.Message)
            DeleteFromDatabase = False
            ' The State test avoids calling Close on a recordset that never opened or was already
            ' closed before the exception.
            If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
        End Try
        ' Outside the Try, so even a cancelled or failed delete clears the flag.
        HasChanged = False
        rs = Nothing
    End Function

    ''' <summary>
    ''' Copies the recordset's current row into every holder with one shared read time, without
    ''' moving the cursor, so the caller picks the row and owns closing the recordset. At EOF it
    ''' instead resets the object to an unsaved NEW_RECORD state. An exception gives ReadFailed with
    ''' a message box, possibly after some holders were already overwritten.
    ''' </summary>
    Public Function ReadFromADORecordset(ByRef riskAssessmentRS As ADODB.Recordset) As ReadStatus
        'This sub fills all members with values from database
        'Typically used with single row queries
        Dim LastReadTime As DateTime
        Dim ex As Exception

        Try
            ' At EOF nothing is read and the Else branch resets the object instead.
            If Not riskAssessmentRS.EOF Then
                ' One clock reading shared by every holder filled from this row.
                LastReadTime = Now()
                ReadFromADORecordset = ReadStatus.RecordFound
                ' Columns down to UserDate1 are copied as they arrive, with no null test; only the
                ' six columns after them map a stored null to a default.
                mRiskAssessmentID.Value(LastReadTime) = riskAssessmentRS.Fields("RiskAssessmentID").Value
                mRiskAreaID.Value(LastReadTime) = riskAssessmentRS.Fields("RiskAreaID").Value
                mBracket1ScoreEnd.Value(LastReadTime) = riskAssessmentRS.Fields("Bracket1ScoreEnd").Value
                mBracket1Value.Value(LastReadTime) = riskAssessmentRS.Fields("Bracket1Value").Value
                mBracket2ScoreEnd.Value(LastReadTime) = riskAssessmentRS.Fields("Bracket2ScoreEnd").Value
                mBracket2Value.Value(LastReadTime) = riskAssessmentRS.Fields("Bracket2Value").Value
                mBracket3ScoreEnd.Value(LastReadTime) = riskAssessmentRS.Fields("Bracket3ScoreEnd").Value
                mBracket3Value.Value(LastReadTime) = riskAssessmentRS.Fields("Bracket3Value").Value
                mBracket4Value.Value(LastReadTime) = riskAssessmentRS.Fields("Bracket4Value").Value
                mBracketNumber.Value(LastReadTime) = riskAssessmentRS.Fields("BracketNumber").Value
                mCreatedInDataBaseID.Value(LastReadTime) = riskAssessmentRS.Fields("CreatedInDataBaseID").Value
                mDescription.Value(LastReadTime) = riskAssessmentRS.Fields("Description").Value
                mLastUpdated.Value(LastReadTime) = riskAssessmentRS.Fields("LastUpdated").Value
                mLastUpdatedBy.Value(LastReadTime) = riskAssessmentRS.Fields("LastUpdatedBy").Value
                mScore.Value(LastReadTime) = riskAssessmentRS.Fields("Score").Value
                mScoreBracket.Value(LastReadTime) = riskAssessmentRS.Fields("ScoreBracket").Value
                mTotalOfHazards.Value(LastReadTime) = riskAssessmentRS.Fields("TotalOfHazards").Value
                mTotalOfHazardsRemoved.Value(LastReadTime) = riskAssessmentRS.Fields("TotalOfHazardsRemoved").Value
                mUserDate1.Value(LastReadTime) = riskAssessmentRS.Fields("UserDate1").Value

                ' A null origin key becomes -1, which SaveToDatabase's origin-key test treats as
                ' not yet set.
                If Not IsDBNull(riskAssessmentRS.Fields("CreatedInRiskAssessmentID").Value) Then
                    mCreatedInRiskAssessmentID.Value(LastReadTime) = riskAssessmentRS.Fields("CreatedInRiskAssessmentID").Value
                Else
                    mCreatedInRiskAssessmentID.Value(LastReadTime) = -1
                End If
                ' Null text becomes "", matching SaveToDatabase, which writes blank text back as
                ' null.
                If Not IsDBNull(riskAssessmentRS.Fields("DeviationAuthorization").Value) Then
                    mDeviationAuthorization.Value(LastReadTime) = riskAssessmentRS.Fields("DeviationAuthorization").Value
                Else
                    mDeviationAuthorization.Value(LastReadTime) = ""
                End If
                If Not IsDBNull(riskAssessmentRS.Fields("UserText1").Value) Then
                    mUserText1.Value(LastReadTime) = riskAssessmentRS.Fields("UserText1").Value
                Else
                    mUserText1.Value(LastReadTime) = ""
                End If
                If Not IsDBNull(riskAssessmentRS.Fields("UserText2").Value) Then
                    mUserText2.Value(LastReadTime) = riskAssessmentRS.Fields("UserText2").Value
                Else
                    mUserText2.Value(LastReadTime) = ""
                End If
                If Not IsDBNull(riskAssessmentRS.Fields("UserText3").Value) Then
                    mUserText3.Value(LastReadTime) = riskAssessmentRS.Fields("UserText3").Value
                Else
                    mUserText3.Value(LastReadTime) = ""
                End If
                If Not IsDBNull(riskAssessmentRS.Fields("UserText4").Value) Then
                    mUserText4.Value(LastReadTime) = riskAssessmentRS.Fields("UserText4").Value
                Else
                    mUserText4.Value(LastReadTime) = ""
                End If
            Else
                ' No matching row: rather than keep values from an earlier load, the object is
                ' turned back into an empty new record.
                ReadFromADORecordset = ReadStatus.NoRecord
                'Instantiate with default values (probably empty strings or blanks), default source
                'data time = nothing.
                mRiskAssessmentID.Value(Nothing) = NEW_RECORD
                mRiskAssessmentID.TimeLastReadFromDatabase = Nothing
                mRiskAreaID.Value(Nothing) = Nothing
                mBracket1ScoreEnd.Value(Nothing) = Nothing
                mBracket1Value.Value(Nothing) = Nothing
                mBracket2ScoreEnd.Value(Nothing) = Nothing
                mBracket2Value.Value(Nothing) = Nothing
                mBracket3ScoreEnd.Value(Nothing) = Nothing
                mBracket3Value.Value(Nothing) = Nothing
                mBracket4Value.Value(Nothing) = Nothing
                mBracketNumber.Value(Nothing) = Nothing
                mCreatedInDataBaseID.Value(Nothing) = Nothing
                mDescription.Value(Nothing) = Nothing
                mLastUpdated.Value(Nothing) = Nothing
                mLastUpdatedBy.Value(Nothing) = Nothing
                mScore.Value(Nothing) = Nothing
                mScoreBracket.Value(Nothing) = Nothing
                mTotalOfHazards.Value(Nothing) = Nothing
                mTotalOfHazardsRemoved.Value(Nothing) = Nothing
                mUserDate1.Value(Nothing) = Nothing
                mCreatedInRiskAssessmentID.Value(Nothing) = Nothing
                mDeviationAuthorization.Value(Nothing) = Nothing
                mUserText1.Value(Nothing) = Nothing
                mUserText2.Value(Nothing) = Nothing
                mUserText3.Value(Nothing) = Nothing
                mUserText4.Value(Nothing) = Nothing
            End If
        Catch ex
            ReadFromADORecordset = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcRiskAssessment.ReadFromADORecordset")
        End Try
        ' Cleared last, after every holder has been written, so a completed load never leaves the
        ' object marked as changed.
        HasChanged = False
    End Function


    'Property Definitions
    'Return private variables
    'Do not read from database unless TimeReadFromDB is nothing;
    'this is the case for initial open, empty record, or ID number
    '  or other primary data change.  If a value is
    'read from the database, needed values should all be
    'read in (one line of code per variable) to ensure
    'consistent structure; see database-calling methods
    'and variable initialization for reference.
    Public Overridable Property HasChanged() As Boolean
        Get
            Return mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            ' Only a real transition raises ClassDataChanged; setting True twice in a row raises
            ' one event.
            If mClassDataHasChanged <> Value Then
                mClassDataHasChanged = Value
                CauseClassDataChangedEvent()
            End If
        End Set
    End Property


    ''' <summary>
    ''' The key getter never triggers a load; the load test in the other getters reads this key.
    ''' </summary>
    Public Property RiskAssessmentID() As Long
        Get
            Return mRiskAssessmentID.Value
        End Get
        Set(ByVal Value As Long)
            ' Changing the key marks the object changed but reloads nothing, so the other holders
            ' keep the old row's values; SaveToDatabase then writes them to the row with the new
            ' key, or adds a row if none has it.
            If mRiskAssessmentID.Value <> Value Then
                mRiskAssessmentID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Variant taking a read time: it updates the value like the public setter, flagging HasChanged
    ''' on a difference, then records TimeReadFromDB on the holder even when the value was
    ''' unchanged. Every column below has the same pair of properties.
    ''' </summary>
    Friend WriteOnly Property RiskAssessmentID(ByVal TimeReadFromDB As DateTime) As Long
        Set(ByVal Value As Long)
            If mRiskAssessmentID.Value <> Value Then
                mRiskAssessmentID.Value = Value
                HasChanged = True
            End If
            mRiskAssessmentID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property


    ''' <summary>
    ''' As in each column getter below: while the holder still reports the Initial source and the
    ''' key is positive, the whole row is reloaded through ReadFromDatabase before returning. That
    ''' reload replaces all held values and clears HasChanged, so an edit held in another column at
    ''' that moment is overwritten and no longer flagged. With the NEW_RECORD key of -1 nothing is
    ''' loaded.
    ''' </summary>
    Public Property RiskAreaID() As Long
        Get
            If mRiskAreaID.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mRiskAreaID.Value
        End Get
        Set(ByVal Value As Long)
            ' Setters compare before assigning, so setting the current value neither changes
            ' anything nor raises ClassDataChanged.
            If mRiskAreaID.Value <> Value Then
                mRiskAreaID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property RiskAreaID(ByVal TimeReadFromDB As DateTime) As Long
        Set(ByVal Value As Long)
            If mRiskAreaID.Value <> Value Then
                mRiskAreaID.Value = Value
                HasChanged = True
            End If
            ' The read time is written after the value, on every call.
            mRiskAreaID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property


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

    Friend WriteOnly Property Bracket1ScoreEnd(ByVal TimeReadFromDB As DateTime) As Long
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

    Friend WriteOnly Property Bracket1Value(ByVal TimeReadFromDB As DateTime) As String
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

    Friend WriteOnly Property Bracket2ScoreEnd(ByVal TimeReadFromDB As DateTime) As Long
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

    Friend WriteOnly Property Bracket2Value(ByVal TimeReadFromDB As DateTime) As String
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

    Friend WriteOnly Property Bracket3ScoreEnd(ByVal TimeReadFromDB As DateTime) As Long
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

    Friend WriteOnly Property Bracket3Value(ByVal TimeReadFromDB As DateTime) As String
        Set(ByVal Value As String)
            If mBracket3Value.Value <> Value Then
                mBracket3Value.Value = Value
                HasChanged = True
            End If
            mBracket3Value.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property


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

    Friend WriteOnly Property Bracket4Value(ByVal TimeReadFromDB As DateTime) As String
        Set(ByVal Value As String)
            If mBracket4Value.Value <> Value Then
                mBracket4Value.Value = Value
                HasChanged = True
            End If
            mBracket4Value.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property


    Public Property BracketNumber() As Long
        Get
            If mBracketNumber.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mBracketNumber.Value
        End Get
        Set(ByVal Value As Long)
            If mBracketNumber.Value <> Value Then
                mBracketNumber.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property BracketNumber(ByVal TimeReadFromDB As DateTime) As Long
        Set(ByVal Value As Long)
            If mBracketNumber.Value <> Value Then
                mBracketNumber.Value = Value
                HasChanged = True
            End If
            mBracketNumber.TimeLastReadFromDatabase = TimeReadFromDB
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

    Friend WriteOnly Property CreatedInDataBaseID(ByVal TimeReadFromDB As DateTime) As String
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

    Friend WriteOnly Property Description(ByVal TimeReadFromDB As DateTime) As String
        Set(ByVal Value As String)
            If mDescription.Value <> Value Then
                mDescription.Value = Value
                HasChanged = True
            End If
            mDescription.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property


    ''' <summary>
    ''' Public read-only: callers cannot set the timestamp, which only loads and saves write, as it
    ''' is the value the mismatch check compares against.
    ''' </summary>
    Public ReadOnly Property LastUpdated() As DateTime
        Get
            If mLastUpdated.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mLastUpdated.Value
        End Get
    End Property

    ''' <summary>
    ''' This setter still flags HasChanged when the value differs, so assigning a loaded timestamp
    ''' through it leaves the object marked as changed until a load or save clears the flag.
    ''' </summary>
    Friend WriteOnly Property LastUpdated(ByVal TimeReadFromDB As DateTime) As DateTime
        Set(ByVal Value As DateTime)
            If mLastUpdated.Value <> Value Then
                mLastUpdated.Value = Value
                HasChanged = True
            End If
            mLastUpdated.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Settable here, but SaveToDatabase ignores the held value and writes the current account name
    ''' instead.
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

    Friend WriteOnly Property LastUpdatedBy(ByVal TimeReadFromDB As DateTime) As String
        Set(ByVal Value As String)
            If mLastUpdatedBy.Value <> Value Then
                mLastUpdatedBy.Value = Value
                HasChanged = True
            End If
            mLastUpdatedBy.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property


    Public Property Score() As Single
        Get
            If mScore.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mScore.Value
        End Get
        Set(ByVal Value As Single)
            ' Exact Single comparison: 2.5 against 2.5 is no change, and any difference in the
            ' stored value marks the object changed.
            If mScore.Value <> Value Then
                mScore.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property Score(ByVal TimeReadFromDB As DateTime) As Single
        Set(ByVal Value As Single)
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

    Friend WriteOnly Property ScoreBracket(ByVal TimeReadFromDB As DateTime) As String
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

    Friend WriteOnly Property TotalOfHazards(ByVal TimeReadFromDB As DateTime) As Long
        Set(ByVal Value As Long)
            If mTotalOfHazards.Value <> Value Then
                mTotalOfHazards.Value = Value
                HasChanged = True
            End If
            mTotalOfHazards.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property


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

    Friend WriteOnly Property TotalOfHazardsRemoved(ByVal TimeReadFromDB As DateTime) As Long
        Set(ByVal Value As Long)
            If mTotalOfHazardsRemoved.Value <> Value Then
                mTotalOfHazardsRemoved.Value = Value
                HasChanged = True
            End If
            mTotalOfHazardsRemoved.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property


    Public Property UserDate1() As DateTime
        Get
            If mUserDate1.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentID.Value > 0 Then
                ReadFromDatabase(mRiskAssessmentID.Value)
            End If
            Return mUserDate1.Value
        End Get
        Set(ByVal Value As DateTime)
            ' DateTime inequality compares ticks, so a difference of a single tick marks the
            ' object changed.
            If mUserDate1.Value <> Value Then
                mUserDate1.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property UserDate1(ByVal TimeReadFromDB As DateTime) As DateTime
        Set(ByVal Value As DateTime)
            If mUserDate1.Value <> Value Then
                mUserDate1.Value = Value
                HasChanged = True
            End If
            mUserDate1.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property


    ''' <summary>
    ''' SaveToDatabase fills this with the row's own key on first insert when both it and the held
    ''' key are below 1; a load maps a stored null to -1.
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

    Friend WriteOnly Property CreatedInRiskAssessmentID(ByVal TimeReadFromDB As DateTime) As Long
        Set(ByVal Value As Long)
            If mCreatedInRiskAssessmentID.Value <> Value Then
                mCreatedInRiskAssessmentID.Value = Value
                HasChanged = True
            End If
            mCreatedInRiskAssessmentID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Blank values saved through this property reach the database as null and come back from a
    ''' load as "".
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

    Friend WriteOnly Property DeviationAuthorization(ByVal TimeReadFromDB As DateTime) As String
        Set(ByVal Value As String)
            If mDeviationAuthorization.Value <> Value Then
                mDeviationAuthorization.Value = Value
                HasChanged = True
            End If
            mDeviationAuthorization.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property


    ''' <summary>
    ''' Same blank-to-null handling as DeviationAuthorization; UserText2 to UserText4 behave the
    ''' same way.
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

    Friend WriteOnly Property UserText1(ByVal TimeReadFromDB As DateTime) As String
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

    Friend WriteOnly Property UserText2(ByVal TimeReadFromDB As DateTime) As String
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

    Friend WriteOnly Property UserText3(ByVal TimeReadFromDB As DateTime) As String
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

    Friend WriteOnly Property UserText4(ByVal TimeReadFromDB As DateTime) As String
        Set(ByVal Value As String)
            If mUserText4.Value <> Value Then
                mUserText4.Value = Value
                HasChanged = True
            End If
            mUserText4.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property


    'Place SQL statements here.
    Private Function SqlSELRiskAssessmentWithRiskAssessmentID(ByVal dbRiskAssessmentID As Long) As String
        ' Builds the one query every load, save and delete uses. Column names are fixed; the key
        ' is concatenated into the WHERE clause as the text of a Long. Example: 42 gives "WHERE
        ' RiskAssessment.RiskAssessmentID=42", and NEW_RECORD gives "=-1".
        Dim strsql As String

        strsql = "SELECT " & vbCrLf
        strsql = strsql & "RiskAssessmentID," & vbCrLf
        strsql = strsql & "RiskAreaID," & vbCrLf
        strsql = strsql & "Bracket1ScoreEnd," & vbCrLf
        strsql = strsql & "Bracket1Value," & vbCrLf
        strsql = strsql & "Bracket2ScoreEnd," & vbCrLf
        strsql = strsql & "Bracket2Value," & vbCrLf
        strsql = strsql & "Bracket3ScoreEnd," & vbCrLf
        strsql = strsql & "Bracket3Value," & vbCrLf
        strsql = strsql & "Bracket4Value," & vbCrLf
        strsql = strsql & "BracketNumber," & vbCrLf
        strsql = strsql & "CreatedInDataBaseID," & vbCrLf
        strsql = strsql & "Description," & vbCrLf
        strsql = strsql & "LastUpdated," & vbCrLf
        strsql = strsql & "LastUpdatedBy," & vbCrLf
        strsql = strsql & "Score," & vbCrLf
        strsql = strsql & "ScoreBracket," & vbCrLf
        strsql = strsql & "TotalOfHazards," & vbCrLf
        strsql = strsql & "TotalOfHazardsRemoved," & vbCrLf
        strsql = strsql & "UserDate1," & vbCrLf
        strsql = strsql & "CreatedInRiskAssessmentID," & vbCrLf
        strsql = strsql & "DeviationAuthorization," & vbCrLf
        strsql = strsql & "UserText1," & vbCrLf
        strsql = strsql & "UserText2," & vbCrLf
        strsql = strsql & "UserText3," & vbCrLf
        ' No comma after the last column, since FROM follows directly.
        strsql = strsql & "UserText4" & vbCrLf
        strsql = strsql & "FROM RiskAssessment" & vbCrLf
        strsql = strsql & "WHERE RiskAssessment.RiskAssessmentID=" & dbRiskAssessmentID & vbCrLf
        Return strsql

    End Function

    ''' <summary>
    ''' Copies every column from another instance into this one's holders through the plain Value
    ''' setters: no read times are set, HasChanged keeps its value and no event fires. The source's
    ''' public getters may first load the source from the database. The key is copied too, so
    ''' afterwards this object refers to the same row as the source.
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
        mBracketNumber.Value = RiskAssessment.BracketNumber
        mCreatedInDataBaseID.Value = RiskAssessment.CreatedInDataBaseID
        mDescription.Value = RiskAssessment.Description
        ' LastUpdated is copied too, so a save from the copy faces the same mismatch check the
        ' source would.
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
    ''' Appends one line per differing column to returnVal in the form "Label: this value &lt;&gt;
    ''' other value", ending each with vbCrLf; returnVal is not cleared first, so repeated calls
    ''' accumulate, and identical objects leave it untouched. Example: scores 2.5 and 3 add "Score:
    ''' 2.5 &lt;&gt; 3". This side is read straight from the holders, while the other side goes
    ''' through getters that may load it.
    ''' </summary>
    Public Sub DifferencesWith(ByRef RiskAssessment As dcRiskAssessment, ByRef returnVal As String)
        If mRiskAssessmentID.Value <> RiskAssessment.RiskAssessmentID Then returnVal &= "Risk Assessment ID: " & mRiskAssessmentID.Value & " <> " & RiskAssessment.RiskAssessmentID & vbCrLf
        If mRiskAreaID.Value <> RiskAssessment.RiskAreaID Then returnVal &= "Risk Area ID: " & mRiskAreaID.Value & " <> " & RiskAssessment.RiskAreaID & vbCrLf
        If mBracket1ScoreEnd.Value <> RiskAssessment.Bracket1ScoreEnd Then returnVal &= "Bracket1 Score End: " & mBracket1ScoreEnd.Value & " <> " & RiskAssessment.Bracket1ScoreEnd & vbCrLf
        If mBracket1Value.Value <> RiskAssessment.Bracket1Value Then returnVal &= "Bracket1 Value: " & mBracket1Value.Value & " <> " & RiskAssessment.Bracket1Value & vbCrLf
        If mBracket2ScoreEnd.Value <> RiskAssessment.Bracket2ScoreEnd Then returnVal &= "Bracket2 Score End: " & mBracket2ScoreEnd.Value & " <> " & RiskAssessment.Bracket2ScoreEnd & vbCrLf
        If mBracket2Value.Value <> RiskAssessment.Bracket2Value Then returnVal &= "Bracket2 Value: " & mBracket2Value.Value & " <> " & RiskAssessment.Bracket2Value & vbCrLf
        If mBracket3ScoreEnd.Value <> RiskAssessment.Bracket3ScoreEnd Then returnVal &= "Bracket3 Score End: " & mBracket3ScoreEnd.Value & " <> " & RiskAssessment.Bracket3ScoreEnd & vbCrLf
        If mBracket3Value.Value <> RiskAssessment.Bracket3Value Then returnVal &= "Bracket3 Value: " & mBracket3Value.Value & " <> " & RiskAssessment.Bracket3Value & vbCrLf
        If mBracket4Value.Value <> RiskAssessment.Bracket4Value Then returnVal &= "Bracket4 Value: " & mBracket4Value.Value & " <> " & RiskAssessment.Bracket4Value & vbCrLf
        If mBracketNumber.Value <> RiskAssessment.BracketNumber Then returnVal &= "Bracket Number: " & mBracketNumber.Value & " <> " & RiskAssessment.BracketNumber & vbCrLf
        If mCreatedInDataBaseID.Value <> RiskAssessment.CreatedInDataBaseID Then returnVal &= "Created In Data Base ID: " & mCreatedInDataBaseID.Value & " <> " & RiskAssessment.CreatedInDataBaseID & vbCrLf
        If mDescription.Value <> RiskAssessment.Description Then returnVal &= "Description: " & mDescription.Value & " <> " & RiskAssessment.Description & vbCrLf
        If mLastUpdated.Value <> RiskAssessment.LastUpdated Then returnVal &= "Last Updated: " & mLastUpdated.Value & " <> " & RiskAssessment.LastUpdated & vbCrLf
        If mLastUpdatedBy.Value <> RiskAssessment.LastUpdatedBy Then returnVal &= "Last Updated By: " & mLastUpdatedBy.Value & " <> " & RiskAssessment.LastUpdatedBy & vbCrLf
        If mScore.Value <> RiskAssessment.Score Then returnVal &= "Score: " & mScore.Value & " <> " & RiskAssessment.Score & vbCrLf
        If mScoreBracket.Value <> RiskAssessment.ScoreBracket Then returnVal &= "Score Bracket: " & mScoreBracket.Value & " <> " & RiskAssessment.ScoreBracket & vbCrLf
        If mTotalOfHazards.Value <> RiskAssessment.TotalOfHazards Then returnVal &= "Total Of Hazards: " & mTotalOfHazards.Value & " <> " & RiskAssessment.TotalOfHazards & vbCrLf
        If mTotalOfHazardsRemoved.Value <> RiskAssessment.TotalOfHazardsRemoved Then returnVal &= "Total Of Hazards Removed: " & mTotalOfHazardsRemoved.Value & " <> " & RiskAssessment.TotalOfHazardsRemoved & vbCrLf
        If mUserDate1.Value <> RiskAssessment.UserDate1 Then returnVal &= "User Date1: " & mUserDate1.Value & " <> " & RiskAssessment.UserDate1 & vbCrLf
        If mCreatedInRiskAssessmentID.Value <> RiskAssessment.CreatedInRiskAssessmentID Then returnVal &= "Created In Risk Assessment ID: " & mCreatedInRiskAssessmentID.Value & " <> " & RiskAssessment.CreatedInRiskAssessmentID & vbCrLf
        If mDeviationAuthorization.Value <> RiskAssessment.DeviationAuthorization Then returnVal &= "Deviation Authorization: " & mDeviationAuthorization.Value & " <> " & RiskAssessment.DeviationAuthorization & vbCrLf
        If mUserText1.Value <> RiskAssessment.UserText1 Then returnVal &= "User Text1: " & mUserText1.Value & " <> " & RiskAssessment.UserText1 & vbCrLf
        If mUserText2.Value <> RiskAssessment.UserText2 Then returnVal &= "User Text2: " & mUserText2.Value & " <> " & RiskAssessment.UserText2 & vbCrLf
        If mUserText3.Value <> RiskAssessment.UserText3 Then returnVal &= "User Text3: " & mUserText3.Value & " <> " & RiskAssessment.UserText3 & vbCrLf
        If mUserText4.Value <> RiskAssessment.UserText4 Then returnVal &= "User Text4: " & mUserText4.Value & " <> " & RiskAssessment.UserText4 & vbCrLf
    End Sub

End Class
