''' <summary>
''' Holds one SafetyEvent row in memory, one status holder per column, and moves it over the ADO
''' connection given to the constructor. ReadFromDatabase queries by ID and passes the recordset to
''' ReadFromADORecordset, which fills every holder with one shared read time. Getters call
''' ReadFromDatabase while their holder is still in its initial state and the ID is positive.
''' Setters flag changes through HasChanged, which raises ClassDataChanged. SaveToDatabase and
''' DeleteFromDatabase reopen the row as updatable, compare its LastUpdated with the one last
''' loaded, and raise LastUpdatedMismatch so a handler can cancel.
''' </summary>
Public Class dcSafetyEvent
    ''' <summary>
    ''' Result of ReadFromDatabase and ReadFromADORecordset. ReadFailed means an exception was
    ''' caught and already shown in a message box. NoRecord means the recordset had no current row,
    ''' and the object was reset to an empty new record with the NEW_RECORD ID. RecordFound means
    ''' every column of the current row was copied into the holders.
    ''' </summary>
    Public Enum ReadStatus As Integer
        ReadFailed = 0
        NoRecord = 1
        RecordFound = 2
    End Enum
    ''' <summary>
    ''' Result of SaveToDatabase. NoChangesNothingSaved comes back before any query runs when
    ''' HasChanged is False. SaveCanceled means a LastUpdatedMismatch handler set its cancel flag.
    ''' NewRecordSave and ExistingRecordSave tell whether AddNew was needed because the query found
    ''' no row for the current ID. SaveFailed means an exception was caught and shown, and nothing
    ''' after the failing step ran.
    ''' </summary>
    Public Enum SaveStatus As Integer
        SaveFailed = 0
        SaveCanceled = 1
        NewRecordSave = 2
        ExistingRecordSave = 3
        NoChangesNothingSaved = 4
    End Enum
    ''' <summary>
    ''' ID held by an object not yet tied to a row. Because it is negative, the test in each lazy
    ''' getter (ID greater than 0) never starts a read for it. The query built for it finds no row
    ''' unless the table holds that ID, so SaveToDatabase takes the AddNew path and afterwards reads
    ''' back the key the new row received.
    ''' </summary>
    Public Const NEW_RECORD As Integer = -1
    ''' <summary>
    ''' Connection used by every query here. The constructor stores the object the caller passed, so
    ''' closing or reopening it elsewhere affects this object as well. Friend access lets other
    ''' classes in the assembly reach the same connection.
    ''' </summary>
    Friend dbConnection As ADODB.Connection
    ''' <summary>
    ''' Dirty flag behind HasChanged. Every write to it in this class goes through the HasChanged
    ''' setter, which is what raises ClassDataChanged. A direct assignment to this field would
    ''' change the flag without the event.
    ''' </summary>
    Private mClassDataHasChanged As Boolean

    ''' <summary>
    ''' Raised by SaveToDatabase and DeleteFromDatabase when the row's LastUpdated differs from the
    ''' one this object last loaded or wrote. The flag starts False. A handler sets it to True to
    ''' stop the operation. If no handler changes it, the save or delete goes ahead over the other
    ''' change.
    ''' </summary>
    Public Event LastUpdatedMismatch(ByRef cancel As Boolean)
    ''' <summary>
    ''' Carries the new value of the dirty flag. It is raised only when HasChanged actually flips,
    ''' so setting True on an object already flagged as changed raises nothing.
    ''' </summary>
    Public Event ClassDataChanged(ByVal status As Boolean)
  
    ' The property variables

    Private mSafetyEventID As cDBStatusLong
    ''' <summary>
    ''' Each column has its own holder whose type matches the column: Long, Date or String. Holders
    ''' are written in two ways. Value(time) carries a read or write time and is used by
    ''' ReadFromADORecordset, SaveToDatabase and the constructor. Plain Value carries no time and is
    ''' used by the public setters and CopyFrom. The getters check each holder's Source to decide
    ''' whether to load the row.
    ''' </summary>
    Private mSafetyAreaID As cDBStatusLong
    Private mSafetyCategoryID As cDBStatusLong
    Private mDateOfEvent As cDBStatusDate
    ''' <summary>
    ''' Day, Fall, Night, Spring, Summer, Winter, Likelihood, Severity and the two IDs have no null
    ''' mapping in either direction. SaveToDatabase assigns them as held, and an empty read resets
    ''' them to 0 through Nothing.
    ''' </summary>
    Private mDay As cDBStatusLong
    Private mFall As cDBStatusLong
    ''' <summary>
    ''' Timestamp of the row as last loaded or saved. Before each save and delete it is compared
    ''' with the row's LastUpdated column. SaveToDatabase refreshes it from the column after
    ''' writing, so consecutive saves from this object do not raise a mismatch.
    ''' </summary>
    Private mLastUpdated As cDBStatusDate
    ''' <summary>
    ''' Name as read from the row. SaveToDatabase never writes this holder back to the column.
    ''' </summary>
    Private mLastUpdatedBy As cDBStatusString
    Private mLikelihood As cDBStatusLong
    Private mNight As cDBStatusLong
    Private mSeverity As cDBStatusLong
    Private mSpring As cDBStatusLong
    Private mSummer As cDBStatusLong
    Private mWinter As cDBStatusLong
    ''' <summary>
    ''' EventClosed, EventReviewedDate, ManualDate and TrainingCompleted are the date columns
    ''' treated as optional. Nothing, which for a Date is Date.MinValue, is saved as DBNull, and
    ''' DBNull loads back as Nothing. DateOfEvent and LastUpdated have no such mapping.
    ''' </summary>
    Private mEventClosed As cDBStatusDate
    Private mEventClosedBy As cDBStatusString
    ''' <summary>
    ''' The optional text columns share one rule. SaveToDatabase stores DBNull when the trimmed text
    ''' is empty, and a read turns DBNull into "". Whitespace-only text therefore comes back as ""
    ''' after a save and reload.
    ''' </summary>
    Private mEventReviewedByEmail As cDBStatusString
    Private mEventReviewedByName As cDBStatusString
    Private mEventReviewedByPhonenumber As cDBStatusString
    Private mEventReviewedByTitle As cDBStatusString
    Private mEventReviewedDate As cDBStatusDate
    Private mInvestigatorEmail As cDBStatusString
    Private mInvestigatorName As cDBStatusString
    Private mInvestigatorPhonenumber As cDBStatusString
    Private mInvestigatorTitle As cDBStatusString
    Private mManualDate As cDBStatusDate
    Private mManualRevisions As cDBStatusString
    Private mOtherWitnesses As cDBStatusString
    Private mPartiesInvolved As cDBStatusString
    Private mProbableCause As cDBStatusString
    Private mProcedureAddedTo As cDBStatusString
    Private mProcedureChange As cDBStatusString
    Private mProcedureRevisedBy As cDBStatusString
    Private mReportedByEmail As cDBStatusString
    Private mReportedByName As cDBStatusString
    Private mReportedByPhonenumber As cDBStatusString
    Private mReportedByTitle As cDBStatusString
    Private mResolutionAction As cDBStatusString
    Private mResolutionActionByEmail As cDBStatusString
    Private mResolutionActionByName As cDBStatusString
    Private mResolutionActionByPhonenumber As cDBStatusString
    Private mResolutionActionByTitle As cDBStatusString
    Private mTrainingByEmail As cDBStatusString
    Private mTrainingByName As cDBStatusString
    Private mTrainingByPhonenumber As cDBStatusString
    Private mTrainingByTitle As cDBStatusString
    Private mTrainingCompleted As cDBStatusDate
    Private mTrainingRequired As cDBStatusString
    Private mTrainingRequiredFor As cDBStatusString
    Private mWhatHappened As cDBStatusString


    ''' <summary>
    ''' Builds a new-record object. Every holder is created here, so no getter or save can reach a
    ''' missing holder. The ID is set to NEW_RECORD. Nothing is read during construction. For an
    ''' existing row, call ReadFromDatabase or ReadFromADORecordset, or set a positive SafetyEventID
    ''' so that getters whose holder is still initial load that row.
    ''' </summary>
    Public Sub New(ByRef dbCn As ADODB.Connection)

        MyBase.New()

        ' dbConnection provides us with a connection to an open database
        ' It allows this routine to do its work and is passed to other
        ' classes that this class creates.
        mSafetyEventID = New cDBStatusLong
        mSafetyAreaID = New cDBStatusLong
        mSafetyCategoryID = New cDBStatusLong
        mDateOfEvent = New cDBStatusDate
        mDay = New cDBStatusLong
        mFall = New cDBStatusLong
        mLastUpdated = New cDBStatusDate
        mLastUpdatedBy = New cDBStatusString
        mLikelihood = New cDBStatusLong
        mNight = New cDBStatusLong
        mSeverity = New cDBStatusLong
        mSpring = New cDBStatusLong
        mSummer = New cDBStatusLong
        mWinter = New cDBStatusLong
        mEventClosed = New cDBStatusDate
        mEventClosedBy = New cDBStatusString
        mEventReviewedByEmail = New cDBStatusString
        mEventReviewedByName = New cDBStatusString
        mEventReviewedByPhonenumber = New cDBStatusString
        mEventReviewedByTitle = New cDBStatusString
        mEventReviewedDate = New cDBStatusDate
        mInvestigatorEmail = New cDBStatusString
        mInvestigatorName = New cDBStatusString
        mInvestigatorPhonenumber = New cDBStatusString
        mInvestigatorTitle = New cDBStatusString
        mManualDate = New cDBStatusDate
        mManualRevisions = New cDBStatusString
        mOtherWitnesses = New cDBStatusString
        mPartiesInvolved = New cDBStatusString
        mProbableCause = New cDBStatusString
        mProcedureAddedTo = New cDBStatusString
        mProcedureChange = New cDBStatusString
        mProcedureRevisedBy = New cDBStatusString
        mReportedByEmail = New cDBStatusString
        mReportedByName = New cDBStatusString
        mReportedByPhonenumber = New cDBStatusString
        mReportedByTitle = New cDBStatusString
        mResolutionAction = New cDBStatusString
        mResolutionActionByEmail = New cDBStatusString
        mResolutionActionByName = New cDBStatusString
        mResolutionActionByPhonenumber = New cDBStatusString
        mResolutionActionByTitle = New cDBStatusString
        mTrainingByEmail = New cDBStatusString
        mTrainingByName = New cDBStatusString
        mTrainingByPhonenumber = New cDBStatusString
        mTrainingByTitle = New cDBStatusString
        mTrainingCompleted = New cDBStatusDate
        mTrainingRequired = New cDBStatusString
        mTrainingRequiredFor = New cDBStatusString
        mWhatHappened = New cDBStatusString
        dbConnection = dbCn
        ' Uses the holder's timed setter, not the SafetyEventID property, so the new object does
        ' not start with HasChanged True. SaveToDatabase on an untouched new object therefore
        ' returns NoChangesNothingSaved until some property is set.
        mSafetyEventID.Value(Date.MinValue) = dcSafetyEvent.NEW_RECORD

    End Sub

    ''' <summary>
    ''' Single raising point shared by save and delete. The flag is ByRef at every step, so a
    ''' handler that sets cancel to True changes the caller's own local variable, which the caller
    ''' then tests.
    ''' </summary>
    Private Sub CauseLastUpdatedMismatchEvent(ByRef cancelUpdate As Boolean)
        RaiseEvent LastUpdatedMismatch(cancelUpdate)
    End Sub
    ''' <summary>
    ''' Sends the flag's current value, so it must run after mClassDataHasChanged has been assigned,
    ''' which is the order the HasChanged setter uses.
    ''' </summary>
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    ''' <summary>
    ''' Loads the row with the given ID into this object. Copying and the choice between RecordFound
    ''' and NoRecord are left to ReadFromADORecordset. HasChanged is cleared on every path,
    ''' including ReadFailed, so edits made before this call are no longer flagged for saving
    ''' afterwards.
    ''' </summary>
    Public Function ReadFromDatabase(ByVal dbSafetyEventID As Long) As ReadStatus
        Dim safetyEventRS As New ADODB.Recordset
        Dim timeRead As Date
        Dim returnVal As ReadStatus
        Try
            ' A read-only lock is enough because this path never edits the recordset.
            ' SaveToDatabase and DeleteFromDatabase open theirs optimistic with a keyset cursor
            ' instead.
            safetyEventRS.LockType = ADODB.LockTypeEnum.adLockReadOnly
            timeRead = Now()
            ' The ID is a Long joined into the SQL text; for example 42 gives the condition
            ' SafetyEvent.SafetyEventID=42. An ID with no row, such as NEW_RECORD, leaves the
            ' recordset at EOF, and ReadFromADORecordset then resets the object to a new record.
            safetyEventRS.Open(SqlSELSafetyEventWithSafetyEventID(dbSafetyEventID), dbConnection)
            ' ReadFromADORecordset catches its own exceptions and returns ReadFailed, so a failed
            ' column conversion does not reach the Catch below. That Catch handles failures from
            ' building the query, opening it or closing it.
            returnVal = ReadFromADORecordset(safetyEventRS)
            safetyEventRS.Close()
        Catch ex As Exception
            returnVal = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcSafetyEvent.ReadFromDatabase")
        End Try
        safetyEventRS = Nothing
        ' Runs after both success and failure. When ReadFromADORecordset ran, it had already
        ' cleared the flag, so this line matters chiefly when Open threw before the copy started.
        Me.HasChanged = False
        Return returnVal
    End Function
    ''' <summary>
    ''' Writes the current values to the row with this object's ID, inserting one when none exists.
    ''' Returns at once when nothing changed. A successful save ends with HasChanged cleared, so a
    ''' repeat call returns NoChangesNothingSaved until a property changes again. A canceled or
    ''' failed save leaves HasChanged as it was, so the edits can still be saved later.
    ''' </summary>
    Public Function SaveToDatabase() As SaveStatus
        Dim safetyEventRS As New ADODB.Recordset
        Dim timeWritten As Date
        ' After the early return, every path assigns NewRecordSave, ExistingRecordSave,
        ' SaveCanceled or SaveFailed. The cleanup block can therefore tell success from failure by
        ' ruling out the last two.
        Dim returnVal As SaveStatus = SaveStatus.NoChangesNothingSaved
        If mClassDataHasChanged = False Then
            returnVal = SaveStatus.NoChangesNothingSaved
            Return returnVal
        End If

        ' Cancel flag handed to LastUpdatedMismatch handlers. It stays False unless a handler sets
        ' it, so with no handler attached a mismatch never stops the save.
        Dim dummy As Boolean
        Try
            ' An optimistic lock with a keyset cursor lets the fields be assigned in place and
            ' Update write them back. A read-only recordset would reject the assignments below.
            safetyEventRS.LockType = ADODB.LockTypeEnum.adLockOptimistic
            safetyEventRS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            ' Uses the current ID. After construction or an empty read that ID is NEW_RECORD, so
            ' the query matches nothing and the AddNew branch below inserts a row.
            safetyEventRS.Open(SqlSELSafetyEventWithSafetyEventID(mSafetyEventID.Value), dbConnection)
            ' EOF straight after Open means no row matched. AddNew adds a blank row that the
            ' assignments below fill and Update inserts. Otherwise the cursor is on the matching
            ' row, and the same assignments overwrite it.
            If safetyEventRS.EOF = True Then
                safetyEventRS.AddNew()
                returnVal = SaveStatus.NewRecordSave
            Else
                returnVal = SaveStatus.ExistingRecordSave
            End If
            ' Concurrency check. A null column skips it, which covers a fresh row from AddNew when
            ' the column starts null. Otherwise the column is compared with this object's
            ' timestamp. For example, a load at 10:00 followed by another writer's save at 10:05
            ' leaves the column at 10:05, the two differ, and handlers are asked whether to
            ' cancel.
            If IsDBNull(safetyEventRS.Fields("LastUpdated").Value) = False Then
                If mLastUpdated.Value <> safetyEventRS.Fields("LastUpdated").Value Then
                    Me.CauseLastUpdatedMismatchEvent(dummy)
                    If dummy = True Then
                        ' Closed here because the jump to the cleanup label bypasses the Close at
                        ' the end of the Try, and the cleanup only drops the reference.
                        safetyEventRS.Close()
                        returnVal = SaveStatus.SaveCanceled
                        GoTo SaveSafetyEventCleanUp
                    End If
                End If
            End If
            ' SafetyEventID is never assigned. An existing row keeps its key, and a new row gets
            ' whatever key the database supplies, which is read back after Update. The recordset
            ' must expose every column named from here on, or the lookup throws and the result is
            ' SaveFailed.
            safetyEventRS.Fields("SafetyAreaID").Value = mSafetyAreaID.Value
            safetyEventRS.Fields("SafetyCategoryID").Value = mSafetyCategoryID.Value
            ' Written as held with no DBNull mapping, so an unset event date is assigned as
            ' Date.MinValue rather than null.
            safetyEventRS.Fields("DateOfEvent").Value = mDateOfEvent.Value
            ' The Long columns from here through Winter are assigned straight from their holders.
            ' After an empty read these hold 0, and 0 is what a new row receives unless a setter
            ' changed them.
            safetyEventRS.Fields("Day").Value = mDay.Value
            safetyEventRS.Fields("Fall").Value = mFall.Value
            ' The local clock at write time is stored rather than this object's timestamp. The
            ' same column is read back after Update into mLastUpdated, so the next check compares
            ' against exactly what was written.
            safetyEventRS.Fields("LastUpdated").Value = Now()
            safetyEventRS.Fields("LastUpdatedBy").Value = UCase(Mid(My.User.Name, InStr(My.User.Name, "\") + 1))
            safetyEventRS.Fields("Likelihood").Value = mLikelihood.Value
            safetyEventRS.Fields("Night").Value = mNight.Value
            safetyEventRS.Fields("Severity").Value = mSeverity.Value
            safetyEventRS.Fields("Spring").Value = mSpring.Value
            safetyEventRS.Fields("Summer").Value = mSummer.Value
            safetyEventRS.Fields("Winter").Value = mWinter.Value
            ' A Date compared with Nothing tests for Date.MinValue, the value an empty read
            ' stores, so an unset close date becomes DBNull. EventReviewedDate, ManualDate and
            ' TrainingCompleted follow the same pattern below.
            If mEventClosed.Value = Nothing Then
                safetyEventRS.Fields("EventClosed").Value = DBNull.Value
            Else
                safetyEventRS.Fields("EventClosed").Value = mEventClosed.Value
            End If
            ' Trim makes whitespace-only text count as empty, and Trim of Nothing also gives "",
            ' so both are stored as DBNull. Text with content is stored untrimmed; for example " A
            ' " is written with its spaces. Every optional text column below follows this rule.
            If Trim(mEventClosedBy.Value) = "" Then
                safetyEventRS.Fields("EventClosedBy").Value = DBNull.Value
            Else
                safetyEventRS.Fields("EventClosedBy").Value = mEventClosedBy.Value
            End If
            If Trim(mEventReviewedByEmail.Value) = "" Then
                safetyEventRS.Fields("EventReviewedByEmail").Value = DBNull.Value
            Else
                safetyEventRS.Fields("EventReviewedByEmail").Value = mEventReviewedByEmail.Value
            End If
            If Trim(mEventReviewedByName.Value) = "" Then
                safetyEventRS.Fields("EventReviewedByName").Value = DBNull.Value
            Else
                safetyEventRS.Fields("EventReviewedByName").Value = mEventReviewedByName.Value
            End If
            If Trim(mEventReviewedByPhonenumber.Value) = "" Then
                safetyEventRS.Fields("EventReviewedByPhonenumber").Value = DBNull.Value
            Else
                safetyEventRS.Fields("EventReviewedByPhonenumber").Value = mEventReviewedByPhonenumber.Value
            End If
            If Trim(mEventReviewedByTitle.Value) = "" Then
                safetyEventRS.Fields("EventReviewedByTitle").Value = DBNull.Value
            Else
                safetyEventRS.Fields("EventReviewedByTitle").Value = mEventReviewedByTitle.Value
            End If
            ' Same Nothing-to-DBNull mapping as EventClosed. Any real date, including one with
            ' only a time-of-day part set, is written as held.
            If mEventReviewedDate.Value = Nothing Then
                safetyEventRS.Fields("EventReviewedDate").Value = DBNull.Value
            Else
                safetyEventRS.Fields("EventReviewedDate").Value = mEventReviewedDate.Value
            End If
            If Trim(mInvestigatorEmail.Value) = "" Then
                safetyEventRS.Fields("InvestigatorEmail").Value = DBNull.Value
            Else
                safetyEventRS.Fields("InvestigatorEmail").Value = mInvestigatorEmail.Value
            End If
            If Trim(mInvestigatorName.Value) = "" Then
                safetyEventRS.Fields("InvestigatorName").Value = DBNull.Value
            Else
                safetyEventRS.Fields("InvestigatorName").Value = mInvestigatorName.Value
            End If
            If Trim(mInvestigatorPhonenumber.Value) = "" Then
                safetyEventRS.Fields("InvestigatorPhonenumber").Value = DBNull.Value
            Else
                safetyEventRS.Fields("InvestigatorPhonenumber").Value = mInvestigatorPhonenumber.Value
            End If
            If Trim(mInvestigatorTitle.Value) = "" Then
                safetyEventRS.Fields("InvestigatorTitle").Value = DBNull.Value
            Else
                safetyEventRS.Fields("InvestigatorTitle").Value = mInvestigatorTitle.Value
            End If
            If mManualDate.Value = Nothing Then
                safetyEventRS.Fields("ManualDate").Value = DBNull.Value
            Else
                safetyEventRS.Fields("ManualDate").Value = mManualDate.Value
            End If
            If Trim(mManualRevisions.Value) = "" Then
                safetyEventRS.Fields("ManualRevisions").Value = DBNull.Value
            Else
                safetyEventRS.Fields("ManualRevisions").Value = mManualRevisions.Value
            End If
            ' The memo columns are written with one whole-string assignment even though
            ' dbMemoToText reads them back in chunks. Nothing in this method limits their length.
            If Trim(mOtherWitnesses.Value) = "" Then
                safetyEventRS.Fields("OtherWitnesses").Value = DBNull.Value
            Else
                safetyEventRS.Fields("OtherWitnesses").Value = mOtherWitnesses.Value
            End If
            If Trim(mPartiesInvolved.Value) = "" Then
                safetyEventRS.Fields("PartiesInvolved").Value = DBNull.Value
            Else
                safetyEventRS.Fields("PartiesInvolved").Value = mPartiesInvolved.Value
            End If
            If Trim(mProbableCause.Value) = "" Then
                safetyEventRS.Fields("ProbableCause").Value = DBNull.Value
            Else
                safetyEventRS.Fields("ProbableCause").Value = mProbableCause.Value
            End If
            If Trim(mProcedureAddedTo.Value) = "" Then
                safetyEventRS.Fields("ProcedureAddedTo").Value = DBNull.Value
            Else
                safetyEventRS.Fields("ProcedureAddedTo").Value = mProcedureAddedTo.Value
            End If
            If Trim(mProcedureChange.Value) = "" Then
                safetyEventRS.Fields("ProcedureChange").Value = DBNull.Value
            Else
                safetyEventRS.Fields("ProcedureChange").Value = mProcedureChange.Value
            End If
            If Trim(mProcedureRevisedBy.Value) = "" Then
                safetyEventRS.Fields("ProcedureRevisedBy").Value = DBNull.Value
            Else
                safetyEventRS.Fields("ProcedureRevisedBy").Value = mProcedureRevisedBy.Value
            End If
            If Trim(mReportedByEmail.Value) = "" Then
                safetyEventRS.Fields("ReportedByEmail").Value = DBNull.Value
            Else
                safetyEventRS.Fields("ReportedByEmail").Value = mReportedByEmail.Value
            End If
            If Trim(mReportedByName.Value) = "" Then
                safetyEventRS.Fields("ReportedByName").Value = DBNull.Value
            Else
                safetyEventRS.Fields("ReportedByName").Value = mReportedByName.Value
            End If
            If Trim(mReportedByPhonenumber.Value) = "" Then
                safetyEventRS.Fields("ReportedByPhonenumber").Value = DBNull.Value
            Else
                safetyEventRS.Fields("ReportedByPhonenumber").Value = mReportedByPhonenumber.Value
            End If
            If Trim(mReportedByTitle.Value) = "" Then
                safetyEventRS.Fields("ReportedByTitle").Value = DBNull.Value
            Else
                safetyEventRS.Fields("ReportedByTitle").Value = mReportedByTitle.Value
            End If
            If Trim(mResolutionAction.Value) = "" Then
                safetyEventRS.Fields("ResolutionAction").Value = DBNull.Value
            Else
                safetyEventRS.Fields("ResolutionAction").Value = mResolutionAction.Value
            End If
            If Trim(mResolutionActionByEmail.Value) = "" Then
                safetyEventRS.Fields("ResolutionActionByEmail").Value = DBNull.Value
            Else
                safetyEventRS.Fields("ResolutionActionByEmail").Value = mResolutionActionByEmail.Value
            End If
            If Trim(mResolutionActionByName.Value) = "" Then
                safetyEventRS.Fields("ResolutionActionByName").Value = DBNull.Value
            Else
                safetyEventRS.Fields("ResolutionActionByName").Value = mResolutionActionByName.Value
            End If
            If Trim(mResolutionActionByPhonenumber.Value) = "" Then
                safetyEventRS.Fields("ResolutionActionByPhonenumber").Value = DBNull.Value
            Else
                safetyEventRS.Fields("ResolutionActionByPhonenumber").Value = mResolutionActionByPhonenumber.Value
            End If
            If Trim(mResolutionActionByTitle.Value) = "" Then
                safetyEventRS.Fields("ResolutionActionByTitle").Value = DBNull.Value
            Else
                safetyEventRS.Fields("ResolutionActionByTitle").Value = mResolutionActionByTitle.Value
            End If
            If Trim(mTrainingByEmail.Value) = "" Then
                safetyEventRS.Fields("TrainingByEmail").Value = DBNull.Value
            Else
                safetyEventRS.Fields("TrainingByEmail").Value = mTrainingByEmail.Value
            End If
            If Trim(mTrainingByName.Value) = "" Then
                safetyEventRS.Fields("TrainingByName").Value = DBNull.Value
            Else
                safetyEventRS.Fields("TrainingByName").Value = mTrainingByName.Value
            End If
            If Trim(mTrainingByPhonenumber.Value) = "" Then
                safetyEventRS.Fields("TrainingByPhonenumber").Value = DBNull.Value
            Else
                safetyEventRS.Fields("TrainingByPhonenumber").Value = mTrainingByPhonenumber.Value
            End If
            If Trim(mTrainingByTitle.Value) = "" Then
                safetyEventRS.Fields("TrainingByTitle").Value = DBNull.Value
            Else
                safetyEventRS.Fields("TrainingByTitle").Value = mTrainingByTitle.Value
            End If
            If mTrainingCompleted.Value = Nothing Then
                safetyEventRS.Fields("TrainingCompleted").Value = DBNull.Value
            Else
                safetyEventRS.Fields("TrainingCompleted").Value = mTrainingCompleted.Value
            End If
            If Trim(mTrainingRequired.Value) = "" Then
                safetyEventRS.Fields("TrainingRequired").Value = DBNull.Value
            Else
                safetyEventRS.Fields("TrainingRequired").Value = mTrainingRequired.Value
            End If
            If Trim(mTrainingRequiredFor.Value) = "" Then
                safetyEventRS.Fields("TrainingRequiredFor").Value = DBNull.Value
            Else
                safetyEventRS.Fields("TrainingRequiredFor").Value = mTrainingRequiredFor.Value
            End If
            If Trim(mWhatHappened.Value) = "" Then
                safetyEventRS.Fields("WhatHappened").Value = DBNull.Value
            Else
                safetyEventRS.Fields("WhatHappened").Value = mWhatHappened.Value
            End If
            ' Sends the row. On the AddNew path this is the insert. If the database rejects it,
            ' control goes to the Catch before any timestamp or ID below is refreshed, and
            ' HasChanged stays True.
            safetyEventRS.Update()

            ' One write time stamps every holder, so all columns record the same moment. It is
            ' taken after Update, so a failed write leaves the earlier times in place.
            timeWritten = Now()
            ' SafetyEventID is missing from this list because it receives its time through the
            ' timed setter below, together with its possibly new value.
            mSafetyAreaID.LastReadFromDatabase = timeWritten
            mSafetyCategoryID.LastReadFromDatabase = timeWritten
            mDateOfEvent.LastReadFromDatabase = timeWritten
            mDay.LastReadFromDatabase = timeWritten
            mFall.LastReadFromDatabase = timeWritten
            mLastUpdated.LastReadFromDatabase = timeWritten
            mLastUpdatedBy.LastReadFromDatabase = timeWritten
            mLikelihood.LastReadFromDatabase = timeWritten
            mNight.LastReadFromDatabase = timeWritten
            mSeverity.LastReadFromDatabase = timeWritten
            mSpring.LastReadFromDatabase = timeWritten
            mSummer.LastReadFromDatabase = timeWritten
            mWinter.LastReadFromDatabase = timeWritten
            mEventClosed.LastReadFromDatabase = timeWritten
            mEventClosedBy.LastReadFromDatabase = timeWritten
            mEventReviewedByEmail.LastReadFromDatabase = timeWritten
            mEventReviewedByName.LastReadFromDatabase = timeWritten
            mEventReviewedByPhonenumber.LastReadFromDatabase = timeWritten
            mEventReviewedByTitle.LastReadFromDatabase = timeWritten
            mEventReviewedDate.LastReadFromDatabase = timeWritten
            mInvestigatorEmail.LastReadFromDatabase = timeWritten
            mInvestigatorName.LastReadFromDatabase = timeWritten
            mInvestigatorPhonenumber.LastReadFromDatabase = timeWritten
            mInvestigatorTitle.LastReadFromDatabase = timeWritten
            mManualDate.LastReadFromDatabase = timeWritten
            mManualRevisions.LastReadFromDatabase = timeWritten
            mOtherWitnesses.LastReadFromDatabase = timeWritten
            mPartiesInvolved.LastReadFromDatabase = timeWritten
            mProbableCause.LastReadFromDatabase = timeWritten
            mProcedureAddedTo.LastReadFromDatabase = timeWritten
            mProcedureChange.LastReadFromDatabase = timeWritten
            mProcedureRevisedBy.LastReadFromDatabase = timeWritten
            mReportedByEmail.LastReadFromDatabase = timeWritten
            mReportedByName.LastReadFromDatabase = timeWritten
            mReportedByPhonenumber.LastReadFromDatabase = timeWritten
            mReportedByTitle.LastReadFromDatabase = timeWritten
            mResolutionAction.LastReadFromDatabase = timeWritten
            mResolutionActionByEmail.LastReadFromDatabase = timeWritten
            mResolutionActionByName.LastReadFromDatabase = timeWritten
            mResolutionActionByPhonenumber.LastReadFromDatabase = timeWritten
            mResolutionActionByTitle.LastReadFromDatabase = timeWritten
            mTrainingByEmail.LastReadFromDatabase = timeWritten
            mTrainingByName.LastReadFromDatabase = timeWritten
            mTrainingByPhonenumber.LastReadFromDatabase = timeWritten
            mTrainingByTitle.LastReadFromDatabase = timeWritten
            mTrainingCompleted.LastReadFromDatabase = timeWritten
            mTrainingRequired.LastReadFromDatabase = timeWritten
            mTrainingRequiredFor.LastReadFromDatabase = timeWritten
            mWhatHappened.LastReadFromDatabase = timeWritten

            ' Reads back the key. For an existing row it is unchanged. For a row added by AddNew
            ' it is the key the row now holds, which replaces NEW_RECORD so that later saves,
            ' deletes and lazy loads target that row.
            mSafetyEventID.Value(timeWritten) = CLng(safetyEventRS.Fields("SafetyEventID").Value)
            ' Refreshes the concurrency timestamp from the column written above, so a second save
            ' from this object finds equal values and raises no mismatch.
            mLastUpdated.Value(timeWritten) = CDate(safetyEventRS.Fields("LastUpdated").Value)
            safetyEventRS.Close()
        Catch ex As Exception
            ' Reached from any step between Open and the read-back. CloseRecordset is handed the
            ' recordset in whatever state the failing step left it.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcSafetyEvent.SaveToDatabase")
            returnVal = SaveStatus.SaveFailed
            CloseRecordset(safetyEventRS)
        End Try
' Reached both by falling out of the Try and by the jump on cancel.
SaveSafetyEventCleanUp:
        ' Clearing goes through HasChanged, so listeners get ClassDataChanged with False after a
        ' successful save.
        If returnVal <> SaveStatus.SaveFailed And returnVal <> SaveStatus.SaveCanceled Then
            Me.HasChanged = False
        End If
        safetyEventRS = Nothing
        Return returnVal
    End Function

    ''' <summary>
    ''' Removes the row for the current ID and returns True when it is gone afterwards, including
    ''' when no row had that ID. A canceled mismatch or any exception returns False. The holders
    ''' keep their values and ID, so after a later change SaveToDatabase finds no row and inserts a
    ''' new one.
    ''' </summary>
    Public Function DeleteFromDatabase() As Boolean
        Dim safetyEventRS As New ADODB.Recordset
        Dim dummy As Boolean
        Dim returnVal As Boolean
        Try
            safetyEventRS.LockType = ADODB.LockTypeEnum.adLockOptimistic
            safetyEventRS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            ' Opened updatable because Delete needs a cursor that can remove the current row.
            safetyEventRS.Open(SqlSELSafetyEventWithSafetyEventID(mSafetyEventID.Value), dbConnection)
            ' Only an existing row is checked and deleted. EOF means nothing matched, as with
            ' NEW_RECORD, and the Else branch treats the row as already gone.
            If safetyEventRS.EOF = False Then
                If IsDBNull(safetyEventRS.Fields("LastUpdated").Value) = False Then
                    If mLastUpdated.Value <> safetyEventRS.Fields("LastUpdated").Value Then
                        Me.CauseLastUpdatedMismatchEvent(dummy)
                        If dummy = True Then
                            ' Closed before the jump for the same reason as in SaveToDatabase. The
                            ' code after the label only clears the flag and drops the reference.
                            safetyEventRS.Close()
                            returnVal = False
                            GoTo DeleteSafetyEventCleanUp
                        End If
                    End If
                End If
                ' Deletes just the row under the cursor. With an optimistic lock this is immediate
                ' update mode, so ADO sends the delete at once without a later Update call.
                safetyEventRS.Delete(ADODB.AffectEnum.adAffectCurrent)
                returnVal = True
            Else
                returnVal = True
            End If
            ' Closes the recordset on both the delete path and the no-row path. The cancel path
            ' closed it earlier and skipped this line.
            safetyEventRS.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            returnVal = False
            CloseRecordset(safetyEventRS)
        End Try
DeleteSafetyEventCleanUp:
        ' Runs on every path, including cancel and failure. Here HasChanged is cleared even when
        ' nothing was removed, unlike SaveToDatabase.
        Me.HasChanged = False
        safetyEventRS = Nothing
        Return returnVal
    End Function

    ''' <summary>
    ''' Copies the current row of a recordset that the caller opened, or resets the object when it
    ''' is at EOF. The recordset must contain every column named below, or the lookup throws and the
    ''' result is ReadFailed. It neither moves nor closes the recordset; that stays with the caller.
    ''' On failure, holders assigned before the failing column keep their new values.
    ''' </summary>
    Public Function ReadFromADORecordset(ByRef safetyEventRS As ADODB.Recordset) As ReadStatus

        Dim dtTimeRead As Date
        Dim returnVal As ReadStatus
        Try
            ' Only EOF is tested, so the caller must leave the cursor on the row to be read.
            If Not safetyEventRS.EOF Then
                ' One time for the whole row, so every holder records the same read moment.
                dtTimeRead = Now()
                ' Set before copying. If any column fails, the Catch replaces it with ReadFailed.
                returnVal = ReadStatus.RecordFound
                ' SafetyEventID, SafetyAreaID, SafetyCategoryID, DateOfEvent, LastUpdated,
                ' LastUpdatedBy and the Long columns through Winter are converted without a DBNull
                ' test. A null in any of them makes CLng, CDate or CStr throw, and the read
                ' reports ReadFailed.
                mSafetyEventID.Value(dtTimeRead) = CLng(safetyEventRS.Fields("SafetyEventID").Value)
                mSafetyAreaID.Value(dtTimeRead) = CLng(safetyEventRS.Fields("SafetyAreaID").Value)
                mSafetyCategoryID.Value(dtTimeRead) = CLng(safetyEventRS.Fields("SafetyCategoryID").Value)
                mDateOfEvent.Value(dtTimeRead) = CDate(safetyEventRS.Fields("DateOfEvent").Value)
                mDay.Value(dtTimeRead) = CLng(safetyEventRS.Fields("Day").Value)
                mFall.Value(dtTimeRead) = CLng(safetyEventRS.Fields("Fall").Value)
                ' The timestamp loaded here is the one the next SaveToDatabase or
                ' DeleteFromDatabase compares with the row.
                mLastUpdated.Value(dtTimeRead) = CDate(safetyEventRS.Fields("LastUpdated").Value)
                mLastUpdatedBy.Value(dtTimeRead) = CStr(safetyEventRS.Fields("LastUpdatedBy").Value)
                mLikelihood.Value(dtTimeRead) = CLng(safetyEventRS.Fields("Likelihood").Value)
                mNight.Value(dtTimeRead) = CLng(safetyEventRS.Fields("Night").Value)
                mSeverity.Value(dtTimeRead) = CLng(safetyEventRS.Fields("Severity").Value)
                mSpring.Value(dtTimeRead) = CLng(safetyEventRS.Fields("Spring").Value)
                mSummer.Value(dtTimeRead) = CLng(safetyEventRS.Fields("Summer").Value)
                mWinter.Value(dtTimeRead) = CLng(safetyEventRS.Fields("Winter").Value)
                ' Optional dates map DBNull to Nothing, which is Date.MinValue. SaveToDatabase
                ' turns that value back into DBNull, so a null column survives a load and a save
                ' unchanged.
                If IsDBNull(safetyEventRS.Fields("EventClosed").Value) = False Then
                    mEventClosed.Value(dtTimeRead) = CDate(safetyEventRS.Fields("EventClosed").Value)
                Else
                    mEventClosed.Value(dtTimeRead) = Nothing
                End If
                ' Optional text maps DBNull to "", which SaveToDatabase writes back as DBNull.
                If IsDBNull(safetyEventRS.Fields("EventClosedBy").Value) = False Then
                    mEventClosedBy.Value(dtTimeRead) = CStr(safetyEventRS.Fields("EventClosedBy").Value)
                Else
                    mEventClosedBy.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("EventReviewedByEmail").Value) = False Then
                    mEventReviewedByEmail.Value(dtTimeRead) = CStr(safetyEventRS.Fields("EventReviewedByEmail").Value)
                Else
                    mEventReviewedByEmail.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("EventReviewedByName").Value) = False Then
                    mEventReviewedByName.Value(dtTimeRead) = CStr(safetyEventRS.Fields("EventReviewedByName").Value)
                Else
                    mEventReviewedByName.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("EventReviewedByPhonenumber").Value) = False Then
                    mEventReviewedByPhonenumber.Value(dtTimeRead) = CStr(safetyEventRS.Fields("EventReviewedByPhonenumber").Value)
                Else
                    mEventReviewedByPhonenumber.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("EventReviewedByTitle").Value) = False Then
                    mEventReviewedByTitle.Value(dtTimeRead) = CStr(safetyEventRS.Fields("EventReviewedByTitle").Value)
                Else
                    mEventReviewedByTitle.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("EventReviewedDate").Value) = False Then
                    mEventReviewedDate.Value(dtTimeRead) = CDate(safetyEventRS.Fields("EventReviewedDate").Value)
                Else
                    mEventReviewedDate.Value(dtTimeRead) = Nothing
                End If
                If IsDBNull(safetyEventRS.Fields("InvestigatorEmail").Value) = False Then
                    mInvestigatorEmail.Value(dtTimeRead) = CStr(safetyEventRS.Fields("InvestigatorEmail").Value)
                Else
                    mInvestigatorEmail.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("InvestigatorName").Value) = False Then
                    mInvestigatorName.Value(dtTimeRead) = CStr(safetyEventRS.Fields("InvestigatorName").Value)
                Else
                    mInvestigatorName.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("InvestigatorPhonenumber").Value) = False Then
                    mInvestigatorPhonenumber.Value(dtTimeRead) = CStr(safetyEventRS.Fields("InvestigatorPhonenumber").Value)
                Else
                    mInvestigatorPhonenumber.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("InvestigatorTitle").Value) = False Then
                    mInvestigatorTitle.Value(dtTimeRead) = CStr(safetyEventRS.Fields("InvestigatorTitle").Value)
                Else
                    mInvestigatorTitle.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("ManualDate").Value) = False Then
                    mManualDate.Value(dtTimeRead) = CDate(safetyEventRS.Fields("ManualDate").Value)
                Else
                    mManualDate.Value(dtTimeRead) = Nothing
                End If
                If IsDBNull(safetyEventRS.Fields("ManualRevisions").Value) = False Then
                    mManualRevisions.Value(dtTimeRead) = CStr(safetyEventRS.Fields("ManualRevisions").Value)
                Else
                    mManualRevisions.Value(dtTimeRead) = ""
                End If
                ' These columns go through dbMemoToText instead of CStr, so their text is read
                ' in chunks.
                mOtherWitnesses.Value(dtTimeRead) = dbMemoToText(safetyEventRS.Fields("OtherWitnesses"))
                mPartiesInvolved.Value(dtTimeRead) = dbMemoToText(safetyEventRS.Fields("PartiesInvolved"))
                mProbableCause.Value(dtTimeRead) = dbMemoToText(safetyEventRS.Fields("ProbableCause"))
                ' ProcedureAddedTo sits between memo columns but is read with CStr and an IsDBNull
                ' test, like the short text columns.
                If IsDBNull(safetyEventRS.Fields("ProcedureAddedTo").Value) = False Then
                    mProcedureAddedTo.Value(dtTimeRead) = CStr(safetyEventRS.Fields("ProcedureAddedTo").Value)
                Else
                    mProcedureAddedTo.Value(dtTimeRead) = ""
                End If
                mProcedureChange.Value(dtTimeRead) = dbMemoToText(safetyEventRS.Fields("ProcedureChange"))
                If IsDBNull(safetyEventRS.Fields("ProcedureRevisedBy").Value) = False Then
                    mProcedureRevisedBy.Value(dtTimeRead) = CStr(safetyEventRS.Fields("ProcedureRevisedBy").Value)
                Else
                    mProcedureRevisedBy.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("ReportedByEmail").Value) = False Then
                    mReportedByEmail.Value(dtTimeRead) = CStr(safetyEventRS.Fields("ReportedByEmail").Value)
                Else
                    mReportedByEmail.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("ReportedByName").Value) = False Then
                    mReportedByName.Value(dtTimeRead) = CStr(safetyEventRS.Fields("ReportedByName").Value)
                Else
                    mReportedByName.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("ReportedByPhonenumber").Value) = False Then
                    mReportedByPhonenumber.Value(dtTimeRead) = CStr(safetyEventRS.Fields("ReportedByPhonenumber").Value)
                Else
                    mReportedByPhonenumber.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("ReportedByTitle").Value) = False Then
                    mReportedByTitle.Value(dtTimeRead) = CStr(safetyEventRS.Fields("ReportedByTitle").Value)
                Else
                    mReportedByTitle.Value(dtTimeRead) = ""
                End If
                mResolutionAction.Value(dtTimeRead) = dbMemoToText(safetyEventRS.Fields("ResolutionAction"))
                If IsDBNull(safetyEventRS.Fields("ResolutionActionByEmail").Value) = False Then
                    mResolutionActionByEmail.Value(dtTimeRead) = CStr(safetyEventRS.Fields("ResolutionActionByEmail").Value)
                Else
                    mResolutionActionByEmail.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("ResolutionActionByName").Value) = False Then
                    mResolutionActionByName.Value(dtTimeRead) = CStr(safetyEventRS.Fields("ResolutionActionByName").Value)
                Else
                    mResolutionActionByName.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("ResolutionActionByPhonenumber").Value) = False Then
                    mResolutionActionByPhonenumber.Value(dtTimeRead) = CStr(safetyEventRS.Fields("ResolutionActionByPhonenumber").Value)
                Else
                    mResolutionActionByPhonenumber.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("ResolutionActionByTitle").Value) = False Then
                    mResolutionActionByTitle.Value(dtTimeRead) = CStr(safetyEventRS.Fields("ResolutionActionByTitle").Value)
                Else
                    mResolutionActionByTitle.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("TrainingByEmail").Value) = False Then
                    mTrainingByEmail.Value(dtTimeRead) = CStr(safetyEventRS.Fields("TrainingByEmail").Value)
                Else
                    mTrainingByEmail.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("TrainingByName").Value) = False Then
                    mTrainingByName.Value(dtTimeRead) = CStr(safetyEventRS.Fields("TrainingByName").Value)
                Else
                    mTrainingByName.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("TrainingByPhonenumber").Value) = False Then
                    mTrainingByPhonenumber.Value(dtTimeRead) = CStr(safetyEventRS.Fields("TrainingByPhonenumber").Value)
                Else
                    mTrainingByPhonenumber.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("TrainingByTitle").Value) = False Then
                    mTrainingByTitle.Value(dtTimeRead) = CStr(safetyEventRS.Fields("TrainingByTitle").Value)
                Else
                    mTrainingByTitle.Value(dtTimeRead) = ""
                End If
                If IsDBNull(safetyEventRS.Fields("TrainingCompleted").Value) = False Then
                    mTrainingCompleted.Value(dtTimeRead) = CDate(safetyEventRS.Fields("TrainingCompleted").Value)
                Else
                    mTrainingCompleted.Value(dtTimeRead) = Nothing
                End If
                If IsDBNull(safetyEventRS.Fields("TrainingRequiredFor").Value) = False Then
                    mTrainingRequiredFor.Value(dtTimeRead) = CStr(safetyEventRS.Fields("TrainingRequiredFor").Value)
                Else
                    mTrainingRequiredFor.Value(dtTimeRead) = ""
                End If
                ' The memo reads need no IsDBNull test, because dbMemoToText returns "" for a
                ' field of size 0 and stops at a null chunk.
                mTrainingRequired.Value(dtTimeRead) = dbMemoToText(safetyEventRS.Fields("TrainingRequired"))
                mWhatHappened.Value(dtTimeRead) = dbMemoToText(safetyEventRS.Fields("WhatHappened"))
            Else
                ' No row, so the object becomes a new record. The ID goes back to NEW_RECORD, so
                ' getters stop trying to load and a later save inserts. Every other holder is set
                ' to 0, Nothing or "" with Date.MinValue as its time.
                returnVal = ReadStatus.NoRecord
                mSafetyEventID.Value(Date.MinValue) = dcSafetyEvent.NEW_RECORD
                mSafetyEventID.TimeLastReadFromDatabase = Nothing
                mSafetyAreaID.Value(Date.MinValue) = Nothing
                mSafetyCategoryID.Value(Date.MinValue) = Nothing
                mDateOfEvent.Value(Date.MinValue) = Nothing
                mDay.Value(Date.MinValue) = Nothing
                mFall.Value(Date.MinValue) = Nothing
                ' With LastUpdated reset to Nothing, a later save compares Date.MinValue with any
                ' row it finds. For the NEW_RECORD ID normally no row is found, and the column on
                ' a fresh row may be null, which skips the check.
                mLastUpdated.Value(Date.MinValue) = Nothing
                mLastUpdatedBy.Value(Date.MinValue) = ""
                mLikelihood.Value(Date.MinValue) = Nothing
                mNight.Value(Date.MinValue) = Nothing
                mSeverity.Value(Date.MinValue) = Nothing
                mSpring.Value(Date.MinValue) = Nothing
                mSummer.Value(Date.MinValue) = Nothing
                mWinter.Value(Date.MinValue) = Nothing
                mEventClosed.Value(Date.MinValue) = Nothing
                mEventClosedBy.Value(Date.MinValue) = ""
                mEventReviewedByEmail.Value(Date.MinValue) = ""
                mEventReviewedByName.Value(Date.MinValue) = ""
                mEventReviewedByPhonenumber.Value(Date.MinValue) = ""
                mEventReviewedByTitle.Value(Date.MinValue) = ""
                mEventReviewedDate.Value(Date.MinValue) = Nothing
                mInvestigatorEmail.Value(Date.MinValue) = ""
                mInvestigatorName.Value(Date.MinValue) = ""
                mInvestigatorPhonenumber.Value(Date.MinValue) = ""
                mInvestigatorTitle.Value(Date.MinValue) = ""
                mManualDate.Value(Date.MinValue) = Nothing
                mManualRevisions.Value(Date.MinValue) = ""
                mOtherWitnesses.Value(Date.MinValue) = ""
                mPartiesInvolved.Value(Date.MinValue) = ""
                mProbableCause.Value(Date.MinValue) = ""
                mProcedureAddedTo.Value(Date.MinValue) = ""
                mProcedureChange.Value(Date.MinValue) = ""
                mProcedureRevisedBy.Value(Date.MinValue) = ""
                mReportedByEmail.Value(Date.MinValue) = ""
                mReportedByName.Value(Date.MinValue) = ""
                mReportedByPhonenumber.Value(Date.MinValue) = ""
                mReportedByTitle.Value(Date.MinValue) = ""
                mResolutionAction.Value(Date.MinValue) = ""
                mResolutionActionByEmail.Value(Date.MinValue) = ""
                mResolutionActionByName.Value(Date.MinValue) = ""
                mResolutionActionByPhonenumber.Value(Date.MinValue) = ""
                mResolutionActionByTitle.Value(Date.MinValue) = ""
                mTrainingByEmail.Value(Date.MinValue) = ""
                mTrainingByName.Value(Date.MinValue) = ""
                mTrainingByPhonenumber.Value(Date.MinValue) = ""
                mTrainingByTitle.Value(Date.MinValue) = ""
                mTrainingCompleted.Value(Date.MinValue) = Nothing
                mTrainingRequired.Value(Date.MinValue) = ""
                mTrainingRequiredFor.Value(Date.MinValue) = ""
                mWhatHappened.Value(Date.MinValue) = ""
            End If
        Catch ex As Exception
            ' Holders copied before the failing column keep their new values, and those after it
            ' keep what they held before. The object can therefore mix the new row with earlier
            ' values.
            returnVal = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcSafetyEvent.ReadFromADORecordset")
        End Try
        ' Clears the flag for all three outcomes. A freshly loaded object therefore starts with no
        ' changes flagged, and SaveToDatabase on it returns NoChangesNothingSaved.
        Me.HasChanged = False
        Return returnVal
    End Function

    ''' <summary>
    ''' Dirty flag for the whole object. For example, going from False to True raises
    ''' ClassDataChanged once with True, and a second True raises nothing. Because the property is
    ''' Overridable and this class always writes it through Me, an override sees every change the
    ''' class makes.
    ''' </summary>
    Public Overridable Property HasChanged() As Boolean
        Get
            Return mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            If Value <> mClassDataHasChanged Then
                mClassDataHasChanged = Value
                Me.CauseClassDataChangedEvent()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The only getter that never loads; it returns the key as held, which is NEW_RECORD for a new
    ''' object. Setting a different ID marks the object changed and retargets it. Getters whose
    ''' holder is still initial then load the row with the new ID, and SaveToDatabase updates that
    ''' row or inserts one if it is missing.
    ''' </summary>
    Public Property SafetyEventID() As Long
        Get
            Return mSafetyEventID.Value
        End Get
        Set(ByVal Value As Long)
            If mSafetyEventID.Value <> Value Then
                mSafetyEventID.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Timed setter for other code in the assembly. Like the public setter, it marks the object
    ''' changed when the value differs. It stamps the read time whether or not the value changed.
    ''' ReadFromADORecordset does not use these timed properties; it writes the holders directly.
    ''' </summary>
    Friend WriteOnly Property SafetyEventID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mSafetyEventID.Value <> Value Then
                mSafetyEventID.Value = Value
                Me.HasChanged = True
            End If
            mSafetyEventID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Lazy load. When this holder is still initial and the ID is positive, the whole row is read
    ''' before returning, which also clears HasChanged. ReadFromADORecordset writes holders directly
    ''' rather than through this property, so the reload does not call back into this getter. With a
    ''' NEW_RECORD ID no read happens, and the held value is returned.
    ''' </summary>
    Public Property SafetyAreaID() As Long
        Get
            If mSafetyAreaID.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mSafetyAreaID.Value
        End Get
        Set(ByVal Value As Long)
            ' Comparing first means that assigning the held value again, for example 3 over 3,
            ' leaves HasChanged alone. Only a different value marks the object.
            If mSafetyAreaID.Value <> Value Then
                mSafetyAreaID.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property SafetyAreaID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mSafetyAreaID.Value <> Value Then
                mSafetyAreaID.Value = Value
                Me.HasChanged = True
            End If
            mSafetyAreaID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Same load-on-read rule as SafetyAreaID. Saved as held with no null mapping, so a category
    ''' that was never set is written as the Long the holder holds.
    ''' </summary>
    Public Property SafetyCategoryID() As Long
        Get
            If mSafetyCategoryID.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mSafetyCategoryID.Value
        End Get
        Set(ByVal Value As Long)
            If mSafetyCategoryID.Value <> Value Then
                mSafetyCategoryID.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property SafetyCategoryID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mSafetyCategoryID.Value <> Value Then
                mSafetyCategoryID.Value = Value
                Me.HasChanged = True
            End If
            mSafetyCategoryID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Compared with &lt;&gt; on the full Date, so a change in time of day alone, such as 08:00 to
    ''' 09:00 on the same day, still marks the object changed.
    ''' </summary>
    Public Property DateOfEvent() As Date
        Get
            If mDateOfEvent.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mDateOfEvent.Value
        End Get
        Set(ByVal Value As Date)
            If mDateOfEvent.Value <> Value Then
                mDateOfEvent.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stamps the read time even when the value is unchanged. A caller can therefore refresh the
    ''' time without marking the object changed, as long as it passes the held value.
    ''' </summary>
    Friend WriteOnly Property DateOfEvent(ByVal TimeReadFromDB As Date) As Date
        Set(ByVal Value As Date)
            If mDateOfEvent.Value <> Value Then
                mDateOfEvent.Value = Value
                Me.HasChanged = True
            End If
            mDateOfEvent.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Day, Night and the four season columns are plain Long columns. The getter may load the row,
    ''' the setter compares and marks the object, and SaveToDatabase assigns the value as held, with
    ''' no range check anywhere in this class.
    ''' </summary>
    Public Property Day() As Long
        Get
            If mDay.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mDay.Value
        End Get
        Set(ByVal Value As Long)
            If mDay.Value <> Value Then
                mDay.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Day(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mDay.Value <> Value Then
                mDay.Value = Value
                Me.HasChanged = True
            End If
            mDay.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property Fall() As Long
        Get
            If mFall.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mFall.Value
        End Get
        Set(ByVal Value As Long)
            If mFall.Value <> Value Then
                mFall.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Fall(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mFall.Value <> Value Then
                mFall.Value = Value
                Me.HasChanged = True
            End If
            mFall.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Read-only to callers. The value changes only through a load, the read-back after a save, or
    ''' the Friend timed setter, so callers cannot alter the timestamp that SaveToDatabase and
    ''' DeleteFromDatabase compare with the row.
    ''' </summary>
    Public ReadOnly Property LastUpdated() As Date
        Get
            If mLastUpdated.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mLastUpdated.Value
        End Get
    End Property
    ''' <summary>
    ''' Marks the object changed when the value differs, so setting the timestamp this way also
    ''' makes the next SaveToDatabase write the row.
    ''' </summary>
    Friend WriteOnly Property LastUpdated(ByVal TimeReadFromDB As Date) As Date

        Set(ByVal Value As Date)
            If mLastUpdated.Value <> Value Then
                mLastUpdated.Value = Value
                Me.HasChanged = True
            End If
            mLastUpdated.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Assigning marks the object changed so that the next save runs. The saved column, however,
    ''' receives the current user name from My.User, not this value.
    ''' </summary>
    Public Property LastUpdatedBy() As String
        Get
            If mLastUpdatedBy.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mLastUpdatedBy.Value
        End Get
        Set(ByVal Value As String)
            If mLastUpdatedBy.Value <> Value Then
                mLastUpdatedBy.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property LastUpdatedBy(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mLastUpdatedBy.Value <> Value Then
                mLastUpdatedBy.Value = Value
                Me.HasChanged = True
            End If
            mLastUpdatedBy.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Likelihood and Severity accept any Long, including 0 or a negative number. No range check is
    ''' made here, and the value is saved as given.
    ''' </summary>
    Public Property Likelihood() As Long
        Get
            If mLikelihood.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mLikelihood.Value
        End Get
        Set(ByVal Value As Long)
            If mLikelihood.Value <> Value Then
                mLikelihood.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Likelihood(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mLikelihood.Value <> Value Then
                mLikelihood.Value = Value
                Me.HasChanged = True
            End If
            mLikelihood.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property Night() As Long
        Get
            If mNight.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mNight.Value
        End Get
        Set(ByVal Value As Long)
            If mNight.Value <> Value Then
                mNight.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Night(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mNight.Value <> Value Then
                mNight.Value = Value
                Me.HasChanged = True
            End If
            mNight.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property Severity() As Long
        Get
            If mSeverity.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mSeverity.Value
        End Get
        Set(ByVal Value As Long)
            If mSeverity.Value <> Value Then
                mSeverity.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Severity(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mSeverity.Value <> Value Then
                mSeverity.Value = Value
                Me.HasChanged = True
            End If
            mSeverity.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property Spring() As Long
        Get
            If mSpring.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mSpring.Value
        End Get
        Set(ByVal Value As Long)
            If mSpring.Value <> Value Then
                mSpring.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Spring(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mSpring.Value <> Value Then
                mSpring.Value = Value
                Me.HasChanged = True
            End If
            mSpring.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property Summer() As Long
        Get
            If mSummer.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mSummer.Value
        End Get
        Set(ByVal Value As Long)
            If mSummer.Value <> Value Then
                mSummer.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Summer(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mSummer.Value <> Value Then
                mSummer.Value = Value
                Me.HasChanged = True
            End If
            mSummer.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property Winter() As Long
        Get
            If mWinter.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mWinter.Value
        End Get
        Set(ByVal Value As Long)
            If mWinter.Value <> Value Then
                mWinter.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Winter(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mWinter.Value <> Value Then
                mWinter.Value = Value
                Me.HasChanged = True
            End If
            mWinter.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Nothing (Date.MinValue) means the event is not closed. SaveToDatabase writes DBNull for it,
    ''' and a null column loads back as Nothing. Setting Nothing on an event that is already open
    ''' changes nothing and leaves HasChanged alone.
    ''' </summary>
    Public Property EventClosed() As Date
        Get
            If mEventClosed.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mEventClosed.Value
        End Get
        Set(ByVal Value As Date)
            If mEventClosed.Value <> Value Then
                mEventClosed.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Passing Nothing records an open event. When the held value is already Nothing, only the read
    ''' time changes.
    ''' </summary>
    Friend WriteOnly Property EventClosed(ByVal TimeReadFromDB As Date) As Date
        Set(ByVal Value As Date)
            If mEventClosed.Value <> Value Then
                mEventClosed.Value = Value
                Me.HasChanged = True
            End If
            mEventClosed.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Empty or whitespace-only text is saved as null and reloads as "". Setting "   " therefore
    ''' marks a change now but reads back as "" after a save and reload.
    ''' </summary>
    Public Property EventClosedBy() As String
        Get
            If mEventClosedBy.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mEventClosedBy.Value
        End Get
        Set(ByVal Value As String)
            If mEventClosedBy.Value <> Value Then
                mEventClosedBy.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property EventClosedBy(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mEventClosedBy.Value <> Value Then
                mEventClosedBy.Value = Value
                Me.HasChanged = True
            End If
            mEventClosedBy.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Stored as given with no format check. Only empty text is treated specially, and only at save
    ''' time.
    ''' </summary>
    Public Property EventReviewedByEmail() As String
        Get
            If mEventReviewedByEmail.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mEventReviewedByEmail.Value
        End Get
        Set(ByVal Value As String)
            If mEventReviewedByEmail.Value <> Value Then
                mEventReviewedByEmail.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property EventReviewedByEmail(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mEventReviewedByEmail.Value <> Value Then
                mEventReviewedByEmail.Value = Value
                Me.HasChanged = True
            End If
            mEventReviewedByEmail.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property EventReviewedByName() As String
        Get
            If mEventReviewedByName.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mEventReviewedByName.Value
        End Get
        Set(ByVal Value As String)
            If mEventReviewedByName.Value <> Value Then
                mEventReviewedByName.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property EventReviewedByName(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mEventReviewedByName.Value <> Value Then
                mEventReviewedByName.Value = Value
                Me.HasChanged = True
            End If
            mEventReviewedByName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Phone numbers are plain text with no normalisation here. For example, "12 34" and "1234"
    ''' count as different values, and switching between them marks a change.
    ''' </summary>
    Public Property EventReviewedByPhonenumber() As String
        Get
            If mEventReviewedByPhonenumber.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mEventReviewedByPhonenumber.Value
        End Get
        Set(ByVal Value As String)
            If mEventReviewedByPhonenumber.Value <> Value Then
                mEventReviewedByPhonenumber.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property EventReviewedByPhonenumber(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mEventReviewedByPhonenumber.Value <> Value Then
                mEventReviewedByPhonenumber.Value = Value
                Me.HasChanged = True
            End If
            mEventReviewedByPhonenumber.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property EventReviewedByTitle() As String
        Get
            If mEventReviewedByTitle.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mEventReviewedByTitle.Value
        End Get
        Set(ByVal Value As String)
            If mEventReviewedByTitle.Value <> Value Then
                mEventReviewedByTitle.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property EventReviewedByTitle(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mEventReviewedByTitle.Value <> Value Then
                mEventReviewedByTitle.Value = Value
                Me.HasChanged = True
            End If
            mEventReviewedByTitle.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Optional date with the same Nothing-to-null mapping as EventClosed. Only Date.MinValue is
    ''' treated as unset.
    ''' </summary>
    Public Property EventReviewedDate() As Date
        Get
            If mEventReviewedDate.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mEventReviewedDate.Value
        End Get
        Set(ByVal Value As Date)
            If mEventReviewedDate.Value <> Value Then
                mEventReviewedDate.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property EventReviewedDate(ByVal TimeReadFromDB As Date) As Date
        Set(ByVal Value As Date)
            If mEventReviewedDate.Value <> Value Then
                mEventReviewedDate.Value = Value
                Me.HasChanged = True
            End If
            mEventReviewedDate.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property InvestigatorEmail() As String
        Get
            If mInvestigatorEmail.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mInvestigatorEmail.Value
        End Get
        Set(ByVal Value As String)
            If mInvestigatorEmail.Value <> Value Then
                mInvestigatorEmail.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property InvestigatorEmail(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mInvestigatorEmail.Value <> Value Then
                mInvestigatorEmail.Value = Value
                Me.HasChanged = True
            End If
            mInvestigatorEmail.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' String comparison follows the module's Option Compare setting. Under the default binary
    ''' compare, a change of case alone, such as "a" to "A", marks the object changed.
    ''' </summary>
    Public Property InvestigatorName() As String
        Get
            If mInvestigatorName.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mInvestigatorName.Value
        End Get
        Set(ByVal Value As String)
            If mInvestigatorName.Value <> Value Then
                mInvestigatorName.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property InvestigatorName(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mInvestigatorName.Value <> Value Then
                mInvestigatorName.Value = Value
                Me.HasChanged = True
            End If
            mInvestigatorName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property InvestigatorPhonenumber() As String
        Get
            If mInvestigatorPhonenumber.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mInvestigatorPhonenumber.Value
        End Get
        Set(ByVal Value As String)
            If mInvestigatorPhonenumber.Value <> Value Then
                mInvestigatorPhonenumber.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property InvestigatorPhonenumber(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mInvestigatorPhonenumber.Value <> Value Then
                mInvestigatorPhonenumber.Value = Value
                Me.HasChanged = True
            End If
            mInvestigatorPhonenumber.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property InvestigatorTitle() As String
        Get
            If mInvestigatorTitle.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mInvestigatorTitle.Value
        End Get
        Set(ByVal Value As String)
            If mInvestigatorTitle.Value <> Value Then
                mInvestigatorTitle.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property InvestigatorTitle(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mInvestigatorTitle.Value <> Value Then
                mInvestigatorTitle.Value = Value
                Me.HasChanged = True
            End If
            mInvestigatorTitle.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Optional date stored with its time part. A value that differs from the held one only in its
    ''' time still counts as a change and is saved as set.
    ''' </summary>
    Public Property ManualDate() As Date
        Get
            If mManualDate.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mManualDate.Value
        End Get
        Set(ByVal Value As Date)
            If mManualDate.Value <> Value Then
                mManualDate.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ManualDate(ByVal TimeReadFromDB As Date) As Date
        Set(ByVal Value As Date)
            If mManualDate.Value <> Value Then
                mManualDate.Value = Value
                Me.HasChanged = True
            End If
            mManualDate.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Read with CStr and an IsDBNull test like the short text columns, although it sits beside
    ''' fields that are read through dbMemoToText.
    ''' </summary>
    Public Property ManualRevisions() As String
        Get
            If mManualRevisions.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mManualRevisions.Value
        End Get
        Set(ByVal Value As String)
            If mManualRevisions.Value <> Value Then
                mManualRevisions.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ManualRevisions(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mManualRevisions.Value <> Value Then
                mManualRevisions.Value = Value
                Me.HasChanged = True
            End If
            mManualRevisions.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Loaded through dbMemoToText, which reads its text in chunks.
    ''' </summary>
    Public Property OtherWitnesses() As String
        Get
            If mOtherWitnesses.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mOtherWitnesses.Value
        End Get
        Set(ByVal Value As String)
            ' The whole text is compared in one string equality, so a change anywhere in a long
            ' entry marks the object, however many chunks it took to load.
            If mOtherWitnesses.Value <> Value Then
                mOtherWitnesses.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property OtherWitnesses(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mOtherWitnesses.Value <> Value Then
                mOtherWitnesses.Value = Value
                Me.HasChanged = True
            End If
            mOtherWitnesses.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Loaded through dbMemoToText, which reads its text in chunks.
    ''' </summary>
    Public Property PartiesInvolved() As String
        Get
            If mPartiesInvolved.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mPartiesInvolved.Value
        End Get
        Set(ByVal Value As String)
            If mPartiesInvolved.Value <> Value Then
                mPartiesInvolved.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property PartiesInvolved(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mPartiesInvolved.Value <> Value Then
                mPartiesInvolved.Value = Value
                Me.HasChanged = True
            End If
            mPartiesInvolved.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Loaded through dbMemoToText, which reads its text in chunks.
    ''' </summary>
    Public Property ProbableCause() As String
        Get
            If mProbableCause.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mProbableCause.Value
        End Get
        Set(ByVal Value As String)
            If mProbableCause.Value <> Value Then
                mProbableCause.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ProbableCause(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mProbableCause.Value <> Value Then
                mProbableCause.Value = Value
                Me.HasChanged = True
            End If
            mProbableCause.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property ProcedureAddedTo() As String
        Get
            If mProcedureAddedTo.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mProcedureAddedTo.Value
        End Get
        Set(ByVal Value As String)
            If mProcedureAddedTo.Value <> Value Then
                mProcedureAddedTo.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ProcedureAddedTo(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mProcedureAddedTo.Value <> Value Then
                mProcedureAddedTo.Value = Value
                Me.HasChanged = True
            End If
            mProcedureAddedTo.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Loaded through dbMemoToText, which reads its text in chunks.
    ''' </summary>
    Public Property ProcedureChange() As String
        Get
            If mProcedureChange.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mProcedureChange.Value
        End Get
        Set(ByVal Value As String)
            If mProcedureChange.Value <> Value Then
                mProcedureChange.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ProcedureChange(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mProcedureChange.Value <> Value Then
                mProcedureChange.Value = Value
                Me.HasChanged = True
            End If
            mProcedureChange.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property ProcedureRevisedBy() As String
        Get
            If mProcedureRevisedBy.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mProcedureRevisedBy.Value
        End Get
        Set(ByVal Value As String)
            If mProcedureRevisedBy.Value <> Value Then
                mProcedureRevisedBy.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ProcedureRevisedBy(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mProcedureRevisedBy.Value <> Value Then
                mProcedureRevisedBy.Value = Value
                Me.HasChanged = True
            End If
            mProcedureRevisedBy.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' ReportedByEmail, ReportedByName, ReportedByPhonenumber and ReportedByTitle are saved column
    ''' by column. Clearing one does not clear the others, and each empty one becomes null on its
    ''' own.
    ''' </summary>
    Public Property ReportedByEmail() As String
        Get
            If mReportedByEmail.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mReportedByEmail.Value
        End Get
        Set(ByVal Value As String)
            If mReportedByEmail.Value <> Value Then
                mReportedByEmail.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ReportedByEmail(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mReportedByEmail.Value <> Value Then
                mReportedByEmail.Value = Value
                Me.HasChanged = True
            End If
            mReportedByEmail.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property ReportedByName() As String
        Get
            If mReportedByName.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mReportedByName.Value
        End Get
        Set(ByVal Value As String)
            If mReportedByName.Value <> Value Then
                mReportedByName.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ReportedByName(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mReportedByName.Value <> Value Then
                mReportedByName.Value = Value
                Me.HasChanged = True
            End If
            mReportedByName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property ReportedByPhonenumber() As String
        Get
            If mReportedByPhonenumber.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mReportedByPhonenumber.Value
        End Get
        Set(ByVal Value As String)
            If mReportedByPhonenumber.Value <> Value Then
                mReportedByPhonenumber.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ReportedByPhonenumber(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mReportedByPhonenumber.Value <> Value Then
                mReportedByPhonenumber.Value = Value
                Me.HasChanged = True
            End If
            mReportedByPhonenumber.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property ReportedByTitle() As String
        Get
            If mReportedByTitle.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mReportedByTitle.Value
        End Get
        Set(ByVal Value As String)
            If mReportedByTitle.Value <> Value Then
                mReportedByTitle.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ReportedByTitle(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mReportedByTitle.Value <> Value Then
                mReportedByTitle.Value = Value
                Me.HasChanged = True
            End If
            mReportedByTitle.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Loaded through dbMemoToText, which reads its text in chunks.
    ''' </summary>
    Public Property ResolutionAction() As String
        Get
            If mResolutionAction.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mResolutionAction.Value
        End Get
        Set(ByVal Value As String)
            If mResolutionAction.Value <> Value Then
                mResolutionAction.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ResolutionAction(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mResolutionAction.Value <> Value Then
                mResolutionAction.Value = Value
                Me.HasChanged = True
            End If
            mResolutionAction.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property ResolutionActionByEmail() As String
        Get
            ' Loading depends only on this holder's Source. If the ID was changed after this
            ' holder stopped being initial, no reload happens, and the value from the earlier row
            ' is returned.
            If mResolutionActionByEmail.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mResolutionActionByEmail.Value
        End Get
        Set(ByVal Value As String)
            If mResolutionActionByEmail.Value <> Value Then
                mResolutionActionByEmail.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ResolutionActionByEmail(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mResolutionActionByEmail.Value <> Value Then
                mResolutionActionByEmail.Value = Value
                Me.HasChanged = True
            End If
            mResolutionActionByEmail.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property ResolutionActionByName() As String
        Get
            If mResolutionActionByName.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mResolutionActionByName.Value
        End Get
        Set(ByVal Value As String)
            If mResolutionActionByName.Value <> Value Then
                mResolutionActionByName.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ResolutionActionByName(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mResolutionActionByName.Value <> Value Then
                mResolutionActionByName.Value = Value
                Me.HasChanged = True
            End If
            mResolutionActionByName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property ResolutionActionByPhonenumber() As String
        Get
            If mResolutionActionByPhonenumber.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mResolutionActionByPhonenumber.Value
        End Get
        Set(ByVal Value As String)
            If mResolutionActionByPhonenumber.Value <> Value Then
                mResolutionActionByPhonenumber.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ResolutionActionByPhonenumber(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mResolutionActionByPhonenumber.Value <> Value Then
                mResolutionActionByPhonenumber.Value = Value
                Me.HasChanged = True
            End If
            mResolutionActionByPhonenumber.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property ResolutionActionByTitle() As String
        Get
            If mResolutionActionByTitle.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mResolutionActionByTitle.Value
        End Get
        Set(ByVal Value As String)
            If mResolutionActionByTitle.Value <> Value Then
                mResolutionActionByTitle.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property ResolutionActionByTitle(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mResolutionActionByTitle.Value <> Value Then
                mResolutionActionByTitle.Value = Value
                Me.HasChanged = True
            End If
            mResolutionActionByTitle.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property TrainingByEmail() As String
        Get
            If mTrainingByEmail.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mTrainingByEmail.Value
        End Get
        Set(ByVal Value As String)
            If mTrainingByEmail.Value <> Value Then
                mTrainingByEmail.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property TrainingByEmail(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mTrainingByEmail.Value <> Value Then
                mTrainingByEmail.Value = Value
                Me.HasChanged = True
            End If
            mTrainingByEmail.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Each TrainingBy column is independent. Setting a name without an email saves the name and a
    ''' null email.
    ''' </summary>
    Public Property TrainingByName() As String
        Get
            If mTrainingByName.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mTrainingByName.Value
        End Get
        Set(ByVal Value As String)
            If mTrainingByName.Value <> Value Then
                mTrainingByName.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property TrainingByName(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mTrainingByName.Value <> Value Then
                mTrainingByName.Value = Value
                Me.HasChanged = True
            End If
            mTrainingByName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property TrainingByPhonenumber() As String
        Get
            If mTrainingByPhonenumber.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mTrainingByPhonenumber.Value
        End Get
        Set(ByVal Value As String)
            If mTrainingByPhonenumber.Value <> Value Then
                mTrainingByPhonenumber.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property TrainingByPhonenumber(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mTrainingByPhonenumber.Value <> Value Then
                mTrainingByPhonenumber.Value = Value
                Me.HasChanged = True
            End If
            mTrainingByPhonenumber.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    Public Property TrainingByTitle() As String
        Get
            If mTrainingByTitle.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mTrainingByTitle.Value
        End Get
        Set(ByVal Value As String)
            If mTrainingByTitle.Value <> Value Then
                mTrainingByTitle.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property TrainingByTitle(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mTrainingByTitle.Value <> Value Then
                mTrainingByTitle.Value = Value
                Me.HasChanged = True
            End If
            mTrainingByTitle.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Optional date. No consistency with TrainingRequired is checked here, so a row can be saved
    ''' with required training text and a null completion date, or the other way round.
    ''' </summary>
    Public Property TrainingCompleted() As Date
        Get
            If mTrainingCompleted.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mTrainingCompleted.Value
        End Get
        Set(ByVal Value As Date)
            If mTrainingCompleted.Value <> Value Then
                mTrainingCompleted.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property TrainingCompleted(ByVal TimeReadFromDB As Date) As Date
        Set(ByVal Value As Date)
            If mTrainingCompleted.Value <> Value Then
                mTrainingCompleted.Value = Value
                Me.HasChanged = True
            End If
            mTrainingCompleted.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Loaded through dbMemoToText, which reads its text in chunks.
    ''' </summary>
    Public Property TrainingRequired() As String
        Get
            If mTrainingRequired.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mTrainingRequired.Value
        End Get
        Set(ByVal Value As String)
            If mTrainingRequired.Value <> Value Then
                mTrainingRequired.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property TrainingRequired(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mTrainingRequired.Value <> Value Then
                mTrainingRequired.Value = Value
                Me.HasChanged = True
            End If
            mTrainingRequired.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Short text read with CStr, while TrainingRequired is a memo read through dbMemoToText. Both
    ''' are saved as null when blank.
    ''' </summary>
    Public Property TrainingRequiredFor() As String
        Get
            If mTrainingRequiredFor.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mTrainingRequiredFor.Value
        End Get
        Set(ByVal Value As String)
            If mTrainingRequiredFor.Value <> Value Then
                mTrainingRequiredFor.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property TrainingRequiredFor(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mTrainingRequiredFor.Value <> Value Then
                mTrainingRequiredFor.Value = Value
                Me.HasChanged = True
            End If
            mTrainingRequiredFor.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Loaded through dbMemoToText, which reads its text in chunks.
    ''' </summary>
    Public Property WhatHappened() As String
        Get
            If mWhatHappened.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 Then
                Me.ReadFromDatabase(mSafetyEventID.Value)
            End If
            Return mWhatHappened.Value
        End Get
        Set(ByVal Value As String)
            ' Like the other memo fields, the setter compares the full text. Setting the same long
            ' text again does not mark the object changed.
            If mWhatHappened.Value <> Value Then
                mWhatHappened.Value = Value
                Me.HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property WhatHappened(ByVal TimeReadFromDB As Date) As String

        Set(ByVal Value As String)
            If mWhatHappened.Value <> Value Then
                mWhatHappened.Value = Value
                Me.HasChanged = True
            End If
            mWhatHappened.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Builds the single-row query used by read, save and delete. Every column that
    ''' ReadFromADORecordset reads or SaveToDatabase writes must be listed here, because a recordset
    ''' exposes only the selected fields and an unknown name throws. The ID is a Long, so its text
    ''' is digits with an optional minus sign; NEW_RECORD gives SafetyEventID=-1.
    ''' </summary>
    Private Function SqlSELSafetyEventWithSafetyEventID(ByVal dbSafetyEventID As Long) As String
        Dim sqlstring As String
        sqlstring = "SELECT " & vbCrLf
        sqlstring = sqlstring & "SafetyEventID," & vbCrLf
        sqlstring = sqlstring & "SafetyAreaID," & vbCrLf
        sqlstring = sqlstring & "SafetyCategoryID," & vbCrLf
        sqlstring = sqlstring & "DateOfEvent," & vbCrLf
        sqlstring = sqlstring & "Day," & vbCrLf
        sqlstring = sqlstring & "Fall," & vbCrLf
        sqlstring = sqlstring & "LastUpdated," & vbCrLf
        sqlstring = sqlstring & "LastUpdatedBy," & vbCrLf
        sqlstring = sqlstring & "Likelihood," & vbCrLf
        sqlstring = sqlstring & "Night," & vbCrLf
        sqlstring = sqlstring & "Severity," & vbCrLf
        sqlstring = sqlstring & "Spring," & vbCrLf
        sqlstring = sqlstring & "Summer," & vbCrLf
        sqlstring = sqlstring & "Winter," & vbCrLf
        sqlstring = sqlstring & "EventClosed," & vbCrLf
        sqlstring = sqlstring & "EventClosedBy," & vbCrLf
        sqlstring = sqlstring & "EventReviewedByEmail," & vbCrLf
        sqlstring = sqlstring & "EventReviewedByName," & vbCrLf
        sqlstring = sqlstring & "EventReviewedByPhonenumber," & vbCrLf
        sqlstring = sqlstring & "EventReviewedByTitle," & vbCrLf
        sqlstring = sqlstring & "EventReviewedDate," & vbCrLf
        sqlstring = sqlstring & "InvestigatorEmail," & vbCrLf
        sqlstring = sqlstring & "InvestigatorName," & vbCrLf
        sqlstring = sqlstring & "InvestigatorPhonenumber," & vbCrLf
        sqlstring = sqlstring & "InvestigatorTitle," & vbCrLf
        sqlstring = sqlstring & "ManualDate," & vbCrLf
        sqlstring = sqlstring & "ManualRevisions," & vbCrLf
        sqlstring = sqlstring & "OtherWitnesses," & vbCrLf
        sqlstring = sqlstring & "PartiesInvolved," & vbCrLf
        sqlstring = sqlstring & "ProbableCause," & vbCrLf
        sqlstring = sqlstring & "ProcedureAddedTo," & vbCrLf
        sqlstring = sqlstring & "ProcedureChange," & vbCrLf
        sqlstring = sqlstring & "ProcedureRevisedBy," & vbCrLf
        sqlstring = sqlstring & "ReportedByEmail," & vbCrLf
        sqlstring = sqlstring & "ReportedByName," & vbCrLf
        sqlstring = sqlstring & "ReportedByPhonenumber," & vbCrLf
        sqlstring = sqlstring & "ReportedByTitle," & vbCrLf
        sqlstring = sqlstring & "ResolutionAction," & vbCrLf
        sqlstring = sqlstring & "ResolutionActionByEmail," & vbCrLf
        sqlstring = sqlstring & "ResolutionActionByName," & vbCrLf
        sqlstring = sqlstring & "ResolutionActionByPhonenumber," & vbCrLf
        sqlstring = sqlstring & "ResolutionActionByTitle," & vbCrLf
        sqlstring = sqlstring & "TrainingByEmail," & vbCrLf
        sqlstring = sqlstring & "TrainingByName," & vbCrLf
        sqlstring = sqlstring & "TrainingByPhonenumber," & vbCrLf
        sqlstring = sqlstring & "TrainingByTitle," & vbCrLf
        sqlstring = sqlstring & "TrainingCompleted," & vbCrLf
        sqlstring = sqlstring & "TrainingRequired," & vbCrLf
        sqlstring = sqlstring & "TrainingRequiredFor," & vbCrLf
        sqlstring = sqlstring & "WhatHappened" & vbCrLf
        sqlstring = sqlstring & "FROM SafetyEvent" & vbCrLf
        sqlstring = sqlstring & "WHERE SafetyEvent.SafetyEventID=" & dbSafetyEventID & vbCrLf
        Return sqlstring
    End Function

    ''' <summary>
    ''' Copies every column from another object through its public getters, so the source may load
    ''' its own row first and clear its own HasChanged. This object's holders are set with the
    ''' untimed setter, and its HasChanged is untouched. The ID and LastUpdated come across too, so
    ''' a later save targets the source's row and passes the check only if that row still carries
    ''' the same timestamp.
    ''' </summary>
    Public Sub CopyFrom(ByRef SafetyEvent As dcSafetyEvent)
        ' The holders are assigned directly rather than through this object's lazy getters, so
        ' copying the ID first does not start a read on this object.
        mSafetyEventID.Value = SafetyEvent.SafetyEventID
        mSafetyAreaID.Value = SafetyEvent.SafetyAreaID
        mSafetyCategoryID.Value = SafetyEvent.SafetyCategoryID
        mDateOfEvent.Value = SafetyEvent.DateOfEvent
        mDay.Value = SafetyEvent.Day
        mFall.Value = SafetyEvent.Fall
        mLastUpdated.Value = SafetyEvent.LastUpdated
        mLastUpdatedBy.Value = SafetyEvent.LastUpdatedBy
        mLikelihood.Value = SafetyEvent.Likelihood
        mNight.Value = SafetyEvent.Night
        mSeverity.Value = SafetyEvent.Severity
        mSpring.Value = SafetyEvent.Spring
        mSummer.Value = SafetyEvent.Summer
        mWinter.Value = SafetyEvent.Winter
        mEventClosed.Value = SafetyEvent.EventClosed
        mEventClosedBy.Value = SafetyEvent.EventClosedBy
        mEventReviewedByEmail.Value = SafetyEvent.EventReviewedByEmail
        mEventReviewedByName.Value = SafetyEvent.EventReviewedByName
        mEventReviewedByPhonenumber.Value = SafetyEvent.EventReviewedByPhonenumber
        mEventReviewedByTitle.Value = SafetyEvent.EventReviewedByTitle
        mEventReviewedDate.Value = SafetyEvent.EventReviewedDate
        mInvestigatorEmail.Value = SafetyEvent.InvestigatorEmail
        mInvestigatorName.Value = SafetyEvent.InvestigatorName
        mInvestigatorPhonenumber.Value = SafetyEvent.InvestigatorPhonenumber
        mInvestigatorTitle.Value = SafetyEvent.InvestigatorTitle
        mManualDate.Value = SafetyEvent.ManualDate
        mManualRevisions.Value = SafetyEvent.ManualRevisions
        mOtherWitnesses.Value = SafetyEvent.OtherWitnesses
        mPartiesInvolved.Value = SafetyEvent.PartiesInvolved
        mProbableCause.Value = SafetyEvent.ProbableCause
        mProcedureAddedTo.Value = SafetyEvent.ProcedureAddedTo
        mProcedureChange.Value = SafetyEvent.ProcedureChange
        mProcedureRevisedBy.Value = SafetyEvent.ProcedureRevisedBy
        mReportedByEmail.Value = SafetyEvent.ReportedByEmail
        mReportedByName.Value = SafetyEvent.ReportedByName
        mReportedByPhonenumber.Value = SafetyEvent.ReportedByPhonenumber
        mReportedByTitle.Value = SafetyEvent.ReportedByTitle
        mResolutionAction.Value = SafetyEvent.ResolutionAction
        mResolutionActionByEmail.Value = SafetyEvent.ResolutionActionByEmail
        mResolutionActionByName.Value = SafetyEvent.ResolutionActionByName
        mResolutionActionByPhonenumber.Value = SafetyEvent.ResolutionActionByPhonenumber
        mResolutionActionByTitle.Value = SafetyEvent.ResolutionActionByTitle
        mTrainingByEmail.Value = SafetyEvent.TrainingByEmail
        mTrainingByName.Value = SafetyEvent.TrainingByName
        mTrainingByPhonenumber.Value = SafetyEvent.TrainingByPhonenumber
        mTrainingByTitle.Value = SafetyEvent.TrainingByTitle
        mTrainingCompleted.Value = SafetyEvent.TrainingCompleted
        mTrainingRequired.Value = SafetyEvent.TrainingRequired
        mTrainingRequiredFor.Value = SafetyEvent.TrainingRequiredFor
        mWhatHappened.Value = SafetyEvent.WhatHappened
    End Sub
    ''' <summary>
    ''' Appends one line per differing column to returnVal: the label, this object's value, "
    ''' &lt;&gt; ", the other's value and a CRLF. For example, Day 3 here and 5 there adds "Day: 3
    ''' &lt;&gt; 5". returnVal is not cleared first, so an unchanged returnVal means no difference
    ''' was found. This object's holders are read without lazy loading, while the other object's
    ''' getters may load its row.
    ''' </summary>
    Public Sub DifferencesWith(ByRef SafetyEvent As dcSafetyEvent, ByRef returnVal As String)
        If mSafetyEventID.Value <> SafetyEvent.SafetyEventID Then
            returnVal += "Safety Event ID: " & mSafetyEventID.Value & " <> " & SafetyEvent.SafetyEventID & vbCrLf
        End If
        If mSafetyAreaID.Value <> SafetyEvent.SafetyAreaID Then
            returnVal += "Safety Area ID: " & mSafetyAreaID.Value & " <> " & SafetyEvent.SafetyAreaID & vbCrLf
        End If
        If mSafetyCategoryID.Value <> SafetyEvent.SafetyCategoryID Then
            returnVal += "Safety Category ID: " & mSafetyCategoryID.Value & " <> " & SafetyEvent.SafetyCategoryID & vbCrLf
        End If
        ' Dates become text through the & operator, which uses the current culture's date format,
        ' so the same pair can print differently on another machine.
        If mDateOfEvent.Value <> SafetyEvent.DateOfEvent Then
            returnVal += "Date Of Event: " & mDateOfEvent.Value & " <> " & SafetyEvent.DateOfEvent & vbCrLf
        End If
        If mDay.Value <> SafetyEvent.Day Then
            returnVal += "Day: " & mDay.Value & " <> " & SafetyEvent.Day & vbCrLf
        End If
        If mFall.Value <> SafetyEvent.Fall Then
            returnVal += "Fall: " & mFall.Value & " <> " & SafetyEvent.Fall & vbCrLf
        End If
        ' LastUpdated is compared too. Two objects loaded before and after an edit to the row
        ' differ here even when every other column matches.
        If mLastUpdated.Value <> SafetyEvent.LastUpdated Then
            returnVal += "Last Updated: " & mLastUpdated.Value & " <> " & SafetyEvent.LastUpdated & vbCrLf
        End If
        If mLastUpdatedBy.Value <> SafetyEvent.LastUpdatedBy Then
            returnVal += "Last Updated By: " & mLastUpdatedBy.Value & " <> " & SafetyEvent.LastUpdatedBy & vbCrLf
        End If
        If mLikelihood.Value <> SafetyEvent.Likelihood Then
            returnVal += "Likelihood: " & mLikelihood.Value & " <> " & SafetyEvent.Likelihood & vbCrLf
        End If
        If mNight.Value <> SafetyEvent.Night Then
            returnVal += "Night: " & mNight.Value & " <> " & SafetyEvent.Night & vbCrLf
        End If
        If mSeverity.Value <> SafetyEvent.Severity Then
            returnVal += "Severity: " & mSeverity.Value & " <> " & SafetyEvent.Severity & vbCrLf
        End If
        If mSpring.Value <> SafetyEvent.Spring Then
            returnVal += "Spring: " & mSpring.Value & " <> " & SafetyEvent.Spring & vbCrLf
        End If
        If mSummer.Value <> SafetyEvent.Summer Then
            returnVal += "Summer: " & mSummer.Value & " <> " & SafetyEvent.Summer & vbCrLf
        End If
        If mWinter.Value <> SafetyEvent.Winter Then
            returnVal += "Winter: " & mWinter.Value & " <> " & SafetyEvent.Winter & vbCrLf
        End If
        If mEventClosed.Value <> SafetyEvent.EventClosed Then
            returnVal += "Event Closed: " & mEventClosed.Value & " <> " & SafetyEvent.EventClosed & vbCrLf
        End If
        If mEventClosedBy.Value <> SafetyEvent.EventClosedBy Then
            returnVal += "Event Closed By: " & mEventClosedBy.Value & " <> " & SafetyEvent.EventClosedBy & vbCrLf
        End If
        If mEventReviewedByEmail.Value <> SafetyEvent.EventReviewedByEmail Then
            returnVal += "Event Reviewed By Email: " & mEventReviewedByEmail.Value & " <> " & SafetyEvent.EventReviewedByEmail & vbCrLf
        End If
        If mEventReviewedByName.Value <> SafetyEvent.EventReviewedByName Then
            returnVal += "Event Reviewed By Name: " & mEventReviewedByName.Value & " <> " & SafetyEvent.EventReviewedByName & vbCrLf
        End If
        If mEventReviewedByPhonenumber.Value <> SafetyEvent.EventReviewedByPhonenumber Then
            returnVal += "Event Reviewed By Phonenumber: " & mEventReviewedByPhonenumber.Value & " <> " & SafetyEvent.EventReviewedByPhonenumber & vbCrLf
        End If
        If mEventReviewedByTitle.Value <> SafetyEvent.EventReviewedByTitle Then
            returnVal += "Event Reviewed By Title: " & mEventReviewedByTitle.Value & " <> " & SafetyEvent.EventReviewedByTitle & vbCrLf
        End If
        If mEventReviewedDate.Value <> SafetyEvent.EventReviewedDate Then
            returnVal += "Event Reviewed Date: " & mEventReviewedDate.Value & " <> " & SafetyEvent.EventReviewedDate & vbCrLf
        End If
        If mInvestigatorEmail.Value <> SafetyEvent.InvestigatorEmail Then
            returnVal += "Investigator Email: " & mInvestigatorEmail.Value & " <> " & SafetyEvent.InvestigatorEmail & vbCrLf
        End If
        If mInvestigatorName.Value <> SafetyEvent.InvestigatorName Then
            returnVal += "Investigator Name: " & mInvestigatorName.Value & " <> " & SafetyEvent.InvestigatorName & vbCrLf
        End If
        If mInvestigatorPhonenumber.Value <> SafetyEvent.InvestigatorPhonenumber Then
            returnVal += "Investigator Phonenumber: " & mInvestigatorPhonenumber.Value & " <> " & SafetyEvent.InvestigatorPhonenumber & vbCrLf
        End If
        If mInvestigatorTitle.Value <> SafetyEvent.InvestigatorTitle Then
            returnVal += "Investigator Title: " & mInvestigatorTitle.Value & " <> " & SafetyEvent.InvestigatorTitle & vbCrLf
        End If
        If mManualDate.Value <> SafetyEvent.ManualDate Then
            returnVal += "Manual Date: " & mManualDate.Value & " <> " & SafetyEvent.ManualDate & vbCrLf
        End If
        If mManualRevisions.Value <> SafetyEvent.ManualRevisions Then
            returnVal += "Manual Revisions: " & mManualRevisions.Value & " <> " & SafetyEvent.ManualRevisions & vbCrLf
        End If
        If mOtherWitnesses.Value <> SafetyEvent.OtherWitnesses Then
            returnVal += "Other Witnesses: " & mOtherWitnesses.Value & " <> " & SafetyEvent.OtherWitnesses & vbCrLf
        End If
        If mPartiesInvolved.Value <> SafetyEvent.PartiesInvolved Then
            returnVal += "Parties Involved: " & mPartiesInvolved.Value & " <> " & SafetyEvent.PartiesInvolved & vbCrLf
        End If
        If mProbableCause.Value <> SafetyEvent.ProbableCause Then
            returnVal += "Probable Cause: " & mProbableCause.Value & " <> " & SafetyEvent.ProbableCause & vbCrLf
        End If
        If mProcedureAddedTo.Value <> SafetyEvent.ProcedureAddedTo Then
            returnVal += "Procedure Added To: " & mProcedureAddedTo.Value & " <> " & SafetyEvent.ProcedureAddedTo & vbCrLf
        End If
        If mProcedureChange.Value <> SafetyEvent.ProcedureChange Then
            returnVal += "Procedure Change: " & mProcedureChange.Value & " <> " & SafetyEvent.ProcedureChange & vbCrLf
        End If
        If mProcedureRevisedBy.Value <> SafetyEvent.ProcedureRevisedBy Then
            returnVal += "Procedure Revised By: " & mProcedureRevisedBy.Value & " <> " & SafetyEvent.ProcedureRevisedBy & vbCrLf
        End If
        If mReportedByEmail.Value <> SafetyEvent.ReportedByEmail Then
            returnVal += "Reported By Email: " & mReportedByEmail.Value & " <> " & SafetyEvent.ReportedByEmail & vbCrLf
        End If
        If mReportedByName.Value <> SafetyEvent.ReportedByName Then
            returnVal += "Reported By Name: " & mReportedByName.Value & " <> " & SafetyEvent.ReportedByName & vbCrLf
        End If
        If mReportedByPhonenumber.Value <> SafetyEvent.ReportedByPhonenumber Then
            returnVal += "Reported By Phonenumber: " & mReportedByPhonenumber.Value & " <> " & SafetyEvent.ReportedByPhonenumber & vbCrLf
        End If
        If mReportedByTitle.Value <> SafetyEvent.ReportedByTitle Then
            returnVal += "Reported By Title: " & mReportedByTitle.Value & " <> " & SafetyEvent.ReportedByTitle & vbCrLf
        End If
        If mResolutionAction.Value <> SafetyEvent.ResolutionAction Then
            returnVal += "Resolution Action: " & mResolutionAction.Value & " <> " & SafetyEvent.ResolutionAction & vbCrLf
        End If
        If mResolutionActionByEmail.Value <> SafetyEvent.ResolutionActionByEmail Then
            returnVal += "Resolution Action By Email: " & mResolutionActionByEmail.Value & " <> " & SafetyEvent.ResolutionActionByEmail & vbCrLf
        End If
        If mResolutionActionByName.Value <> SafetyEvent.ResolutionActionByName Then
            returnVal += "Resolution Action By Name: " & mResolutionActionByName.Value & " <> " & SafetyEvent.ResolutionActionByName & vbCrLf
        End If
        If mResolutionActionByPhonenumber.Value <> SafetyEvent.ResolutionActionByPhonenumber Then
            returnVal += "Resolution Action By Phonenumber: " & mResolutionActionByPhonenumber.Value & " <> " & SafetyEvent.ResolutionActionByPhonenumber & vbCrLf
        End If
        If mResolutionActionByTitle.Value <> SafetyEvent.ResolutionActionByTitle Then
            returnVal += "Resolution Action By Title: " & mResolutionActionByTitle.Value & " <> " & SafetyEvent.ResolutionActionByTitle & vbCrLf
        End If
        If mTrainingByEmail.Value <> SafetyEvent.TrainingByEmail Then
            returnVal += "Training By Email: " & mTrainingByEmail.Value & " <> " & SafetyEvent.TrainingByEmail & vbCrLf
        End If
        If mTrainingByName.Value <> SafetyEvent.TrainingByName Then
            returnVal += "Training By Name: " & mTrainingByName.Value & " <> " & SafetyEvent.TrainingByName & vbCrLf
        End If
        If mTrainingByPhonenumber.Value <> SafetyEvent.TrainingByPhonenumber Then
            returnVal += "Training By Phonenumber: " & mTrainingByPhonenumber.Value & " <> " & SafetyEvent.TrainingByPhonenumber & vbCrLf
        End If
        If mTrainingByTitle.Value <> SafetyEvent.TrainingByTitle Then
            returnVal += "Training By Title: " & mTrainingByTitle.Value & " <> " & SafetyEvent.TrainingByTitle & vbCrLf
        End If
        If mTrainingCompleted.Value <> SafetyEvent.TrainingCompleted Then
            returnVal += "Training Completed: " & mTrainingCompleted.Value & " <> " & SafetyEvent.TrainingCompleted & vbCrLf
        End If
        If mTrainingRequired.Value <> SafetyEvent.TrainingRequired Then
            returnVal += "Training Required: " & mTrainingRequired.Value & " <> " & SafetyEvent.TrainingRequired & vbCrLf
        End If
        If mTrainingRequiredFor.Value <> SafetyEvent.TrainingRequiredFor Then
            returnVal += "Training Required For: " & mTrainingRequiredFor.Value & " <> " & SafetyEvent.TrainingRequiredFor & vbCrLf
        End If
        If mWhatHappened.Value <> SafetyEvent.WhatHappened Then
            returnVal += "What Happened: " & mWhatHappened.Value & " <> " & SafetyEvent.WhatHappened & vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' Reads a memo field's whole text in chunks of at most cannotBeLongerThan. For example, an
    ''' ActualSize of 20000 is read as 16384 followed by the rest. An ActualSize of 0 gives ""
    ''' without calling GetChunk. GetChunk continues from where the previous call on the same field
    ''' stopped, which is why each field is read only once per row.
    ''' </summary>
    Private Function dbMemoToText(ByVal fld As ADODB.Field) As String
        Dim currentLength As Long
        Const cannotBeLongerThan As Long = 16384 ' 16 K
        ' The stored length the provider reports. It is used only to return early for an empty
        ' field; the loop itself stops based on the chunks it receives.
        currentLength = fld.ActualSize
        If currentLength = 0 Then
            dbMemoToText = ""
        Else
            Dim text As New System.Text.StringBuilder
            Dim chunk As Object
            Do
                ' Each request is at most 16384, so CInt always fits.
                chunk = fld.GetChunk(CInt(cannotBeLongerThan))
                ' Stops on Nothing, DBNull or an empty chunk, which GetChunk returns once no data
                ' remains. A null field whose ActualSize is not 0 still yields "".
                If chunk Is Nothing OrElse IsDBNull(chunk) Then Exit Do
                If CStr(chunk) = "" Then Exit Do
                ' A StringBuilder avoids copying the growing text again on each pass, which
                ' matters for texts that span many chunks.
                text.Append(CStr(chunk))
            Loop
            dbMemoToText = text.ToString()
        End If
    End Function

End Class
