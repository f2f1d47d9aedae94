''' <summary>
''' Holds one SafetyEvent row in memory as a set of status-wrapped fields and moves it to and from
''' the database over a shared ADO connection. ReadFromDatabase opens the single-row SELECT built by
''' SqlSELWithSafetyEventID and hands the recordset to ReadFromADORecordset, which fills every
''' field. SaveToDatabase and DeleteFromDatabase reopen the same SELECT with an updatable cursor.
''' The setters, the property getters and saving all share one dirty flag: setters raise it through
''' HasChanged, reads and saves clear it, and getters only lazy-load while it is off. LastUpdated
''' serves as a concurrency stamp, and a mismatch raises LastUpdatedMissmatch so a handler can
''' cancel the write or delete.
''' </summary>
Public Class dcSafetyEventOLD
    ''' <summary>
    ''' Every read, save and delete passes this connection to Recordset.Open as the active
    ''' connection, so it must be open before any of those calls. That includes the lazy read that a
    ''' property getter can start, so a form that only reads properties still needs the connection
    ''' open.
    ''' </summary>
    Friend dbConnection As ADODB.Connection
#Region "Class Data Dhanged Indicator"
    ''' <summary>
    ''' Dirty flag for the whole record, not per field. Setters turn it on and reads and saves turn
    ''' it off, both through HasChanged. SaveToDatabase reads the field directly to decide whether
    ''' to skip, and every lazy-loading getter skips its read while it is True, so unsaved edits are
    ''' not overwritten by a reload.
    ''' </summary>
    Private bClassDataHasChanged As Boolean ' just to document what it is
    ''' <summary>
    ''' Raised by SaveToDatabase and DeleteFromDatabase when the row's stored LastUpdated differs
    ''' from the one this instance holds. Cancel arrives False, and a handler sets it True to
    ''' abandon the operation. With no handler attached, the flag stays False and the write or
    ''' delete goes ahead over the other change.
    ''' </summary>
    Public Event LastUpdatedMissmatch(ByRef Cancel As Boolean)
    ''' <summary>
    ''' Carries the new value of the dirty flag. It is raised only when HasChanged actually flips,
    ''' for example False to True on the first edit, and not again on a second edit.
    ''' </summary>
    Public Event ClassDataChanged(ByVal Status As Boolean)
#End Region

    ''' <summary>
    ''' Key value that marks a record not yet stored. Being below 1, it fails the key &gt; 0 test in
    ''' every getter, so no lazy read happens. The SELECT built for it ends in SafetyEventID=-1 and
    ''' returns EOF unless a row has that key, which sends SaveToDatabase down the AddNew path.
    ''' </summary>
    Public Const NEW_RECORD As Integer = -1

#Region "Public Enumeration to indicate the status of an Insert or Update"
    ''' <summary>
    ''' Returned by ReadFromDatabase and ReadFromADORecordset: RecordFound when the recordset had a
    ''' current row, NoRecord at EOF (all fields reset to blanks), and CallFailed when an exception
    ''' was caught and shown in a message box.
    ''' </summary>
    Public Enum ReadStatus
        RecordFound = 0
        NoRecord = 1
        CallFailed = -100
    End Enum

    ''' <summary>
    ''' Values 0 to 3 name the branch SaveToDatabase took. CallFailed uses -100, the same number as
    ''' ReadStatus.CallFailed, but the two belong to different enums.
    ''' </summary>
    Public Enum SaveStatus
        ExistingRecordSave = 0
        NewRecordSave = 1
        NoChangesNothingSaved = 2
        SaveCanceled = 3
        CallFailed = -100
    End Enum
#End Region

#Region "Declare all Private E_SafetyEventID Variables as t_DB_SafetyEvent_..."
    ''' <summary>
    ''' Primary key of the row. It is the only field the getters check before a lazy read.
    ''' SaveToDatabase and DeleteFromDatabase select by its current value, so changing it retargets
    ''' both.
    ''' </summary>
    Private mSafetyEventID As cDBStatusLong
    Private mSafetyAreaID As cDBStatusLong
    Private mSafetyCategoryID As cDBStatusLong
    ''' <summary>
    ''' Dates use the default Date value (what Nothing becomes for a Date) to mean empty.
    ''' ReadFromADORecordset stores it for a null column, and SaveToDatabase turns it back into
    ''' DBNull for EventClosed, EventReviewedDate, ManualDate and TrainingCompleted. DateOfEvent and
    ''' LastUpdated get no such mapping.
    ''' </summary>
    Private mDateOfEvent As cDBStatusDate
    ''' <summary>
    ''' The Boolean flags are written as an explicit True or False and read back as True only when
    ''' the column equals True. This class therefore never stores a null in them.
    ''' </summary>
    Private mDay As cDBStatusBoolean
    Private mFall As cDBStatusBoolean
    ''' <summary>
    ''' Concurrency stamp: whatever the last load or save put here is compared with the row's column
    ''' before the next save or delete.
    ''' </summary>
    Private mLastUpdated As cDBStatusDate
    Private mLastUpdatedBy As cDBStatusString
    ''' <summary>
    ''' Likelihood and Severity are plain numbers. They are saved without null mapping, so a
    ''' never-set value is stored as 0.
    ''' </summary>
    Private mLikelihood As cDBStatusLong
    Private mNight As cDBStatusBoolean
    Private mSeverity As cDBStatusLong
    Private mSpring As cDBStatusBoolean
    Private mSummer As cDBStatusBoolean
    Private mWinter As cDBStatusBoolean
    Private mEventClosed As cDBStatusDate
    ''' <summary>
    ''' Optional text uses "" for a null column. The loader maps DBNull to "", and the saver writes
    ''' DBNull for any value that is empty or only spaces after Trim.
    ''' </summary>
    Private mEventClosedBy As cDBStatusString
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
    ''' <summary>
    ''' One of seven memo columns loaded through dbMemoToText instead of Field.Value. The other six
    ''' are PartiesInvolved, ProbableCause, ProcedureChange, ResolutionAction, TrainingRequired and
    ''' WhatHappened.
    ''' </summary>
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
#End Region

#Region "Sub New() Create new class instance"
    ''' <summary>
    ''' Keeps the connection as given, without opening or checking it. After construction,
    ''' HasChanged is False and the key is NEW_RECORD, so the first save of a filled-in instance
    ''' inserts a row.
    ''' </summary>
    Public Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.New()
        ' need database Connection object
        Me.mSafetyEventID = New cDBStatusLong
        Me.mSafetyAreaID = New cDBStatusLong
        Me.mSafetyCategoryID = New cDBStatusLong
        Me.mDateOfEvent = New cDBStatusDate
        Me.mDay = New cDBStatusBoolean
        Me.mFall = New cDBStatusBoolean
        Me.mLastUpdated = New cDBStatusDate
        Me.mLastUpdatedBy = New cDBStatusString
        Me.mLikelihood = New cDBStatusLong
        Me.mNight = New cDBStatusBoolean
        Me.mSeverity = New cDBStatusLong
        Me.mSpring = New cDBStatusBoolean
        Me.mSummer = New cDBStatusBoolean
        Me.mWinter = New cDBStatusBoolean
        Me.mEventClosed = New cDBStatusDate
        Me.mEventClosedBy = New cDBStatusString
        Me.mEventReviewedByEmail = New cDBStatusString
        Me.mEventReviewedByName = New cDBStatusString
        Me.mEventReviewedByPhonenumber = New cDBStatusString
        Me.mEventReviewedByTitle = New cDBStatusString
        Me.mEventReviewedDate = New cDBStatusDate
        Me.mInvestigatorEmail = New cDBStatusString
        Me.mInvestigatorName = New cDBStatusString
        Me.mInvestigatorPhonenumber = New cDBStatusString
        Me.mInvestigatorTitle = New cDBStatusString
        Me.mManualDate = New cDBStatusDate
        Me.mManualRevisions = New cDBStatusString
        Me.mOtherWitnesses = New cDBStatusString
        Me.mPartiesInvolved = New cDBStatusString
        Me.mProbableCause = New cDBStatusString
        Me.mProcedureAddedTo = New cDBStatusString
        Me.mProcedureChange = New cDBStatusString
        Me.mProcedureRevisedBy = New cDBStatusString
        Me.mReportedByEmail = New cDBStatusString
        Me.mReportedByName = New cDBStatusString
        Me.mReportedByPhonenumber = New cDBStatusString
        Me.mReportedByTitle = New cDBStatusString
        Me.mResolutionAction = New cDBStatusString
        Me.mResolutionActionByEmail = New cDBStatusString
        Me.mResolutionActionByName = New cDBStatusString
        Me.mResolutionActionByPhonenumber = New cDBStatusString
        Me.mResolutionActionByTitle = New cDBStatusString
        Me.mTrainingByEmail = New cDBStatusString
        Me.mTrainingByName = New cDBStatusString
        Me.mTrainingByPhonenumber = New cDBStatusString
        Me.mTrainingByTitle = New cDBStatusString
        Me.mTrainingCompleted = New cDBStatusDate
        Me.mTrainingRequired = New cDBStatusString
        Me.mTrainingRequiredFor = New cDBStatusString
        Me.mWhatHappened = New cDBStatusString
        ' Stored for later use only. No database work happens in the constructor, so a wrong or
        ' closed connection only shows up on the first read, save or delete.
        dbConnection = dbCn
        ' new instance state is as if key member was read signalling NO Record found
        Me.mSafetyEventID(#12:00:00 AM#) = dcSafetyEventOLD.NEW_RECORD
    End Sub
#End Region

#Region "Raise Events"
    ''' <summary>
    ''' ByRef carries the handler's Cancel back into the caller's local variable. That is how
    ''' SaveToDatabase and DeleteFromDatabase learn whether to stop, since handlers run
    ''' synchronously inside RaiseEvent.
    ''' </summary>
    Private Sub CauseLastUpdatedMissmatchEvent(ByRef CancelUpdate As Boolean)
        RaiseEvent LastUpdatedMissmatch(CancelUpdate)
    End Sub

    ''' <summary>
    ''' Called only from the HasChanged setter after the flag has been updated, so handlers see the
    ''' new state.
    ''' </summary>
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(bClassDataHasChanged)
    End Sub
#End Region

#Region "ReadFromDatabase() Read record from database into this Class Instance"
    ''' <summary>
    ''' Loads the row with the given key by opening the SELECT read-only and passing the recordset
    ''' to ReadFromADORecordset, whose status is returned. Every getter calls this for its lazy
    ''' load, so a failure can pop up a message box during a simple property access. HasChanged is
    ''' cleared afterwards on every path, failure included.
    ''' </summary>
    Public Function ReadFromDatabase(ByVal dbSafetyEventID As Long) As dcSafetyEventOLD.ReadStatus

        ' define and initialize record definition
        Dim SafetyEventRS As New ADODB.Recordset

        ' Failures from Open land in the Catch below. The loader catches its own errors and
        ' returns CallFailed itself.
        Try
            ' A read-only lock is enough because this recordset is never written. The loader only
            ' reads the current row.
            SafetyEventRS.LockType = ADODB.LockTypeEnum.adLockReadOnly

            ' read record as defined by keys
            Dim TimeRead As Date = Now

            ' The key is a Long, so the WHERE clause is numeric text. A key with no row opens an
            ' empty recordset at EOF instead of failing.
            SafetyEventRS.Open(SqlSELWithSafetyEventID(dbSafetyEventID), dbConnection)

            ' Delegating keeps a single mapping from columns to fields. At EOF the loader returns
            ' NoRecord and resets every field to its blank value.
            ReadFromDatabase = ReadFromADORecordset(SafetyEventRS)

            ' Reached only after the loader returns. The recordset reference is dropped after the
            ' Try on every path.
            SafetyEventRS.Close()
        Catch ex As Exception
            ' Typical causes are a closed connection or a column in the SELECT that the table
            ' lacks. The caller gets CallFailed, and the fields keep whatever they held before.
            ReadFromDatabase = dcSafetyEventOLD.ReadStatus.CallFailed
            ' The dialog blocks until dismissed, and execution then continues to the HasChanged
            ' reset below.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "dcSafetyEvent.ReadFromDatabase")
        End Try

        ' done with Recordset
        SafetyEventRS = Nothing

        ' set current state to unchanged
        Me.HasChanged = False
    End Function
#End Region

#Region "SaveToDatabase() Save record to Database"
    ''' <summary>
    ''' Inserts or updates the row for mSafetyEventID. Returns NewRecordSave, ExistingRecordSave,
    ''' NoChangesNothingSaved, SaveCanceled after a declined conflict, or CallFailed after showing
    ''' the error. On every path except the early return and CallFailed, HasChanged ends False.
    ''' </summary>
    Public Function SaveToDatabase() As dcSafetyEventOLD.SaveStatus
        ' A fresh recordset is used for each save. It is opened with an updatable cursor below so
        ' that AddNew, the field writes and Update can all go through it.
        Dim SafetyEventRS As New ADODB.Recordset
        ' Stays False unless a LastUpdatedMissmatch handler sets it. When it is True, the save is
        ' abandoned before any column is written.
        Dim CancelFromEvent As Boolean

        '   no need to save, if nothing has changed
        If Not bClassDataHasChanged Then
            ' An unchanged instance returns before any database work. This includes an instance
            ' filled by CopyFrom, which writes values without setting the dirty flag.
            Return (dcSafetyEventOLD.SaveStatus.NoChangesNothingSaved)
        End If

        ' Open database
        '  previous read may have typed a CRITICAL error
        Try

            ' Optimistic locking lets the provider accept AddNew, field assignments and Update on
            ' this recordset. The read-only lock used for reading would reject them.
            SafetyEventRS.LockType = ADODB.LockTypeEnum.adLockOptimistic
            ' A keyset cursor keeps the selected row addressable for editing between Open and
            ' Update.
            SafetyEventRS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset

            ' Selects by the in-memory key. For a new instance that key is NEW_RECORD (-1), which
            ' gives EOF and an insert. For a loaded instance it is the row's own key.
            SafetyEventRS.Open(SqlSELWithSafetyEventID(Me.mSafetyEventID.Value), dbConnection)

            ' test for existence of record
            If SafetyEventRS.EOF Then
                ' no record; insert a new record into database
                SafetyEventRS.AddNew()
                ' AddNew starts a blank row that becomes an insert when Update runs. The key
                ' column is never assigned here, so its value comes from the database and is read
                ' back after Update.
                SaveToDatabase = dcSafetyEventOLD.SaveStatus.NewRecordSave
            Else
                ' Existing row: the assignments below overwrite its columns in place.
                SaveToDatabase = dcSafetyEventOLD.SaveStatus.ExistingRecordSave
            End If

            ' if LastUpdated field is not null; it should exist
            If Not IsDBNull(SafetyEventRS.Fields("LastUpdated").Value) Then
                ' or states have changed
                If Not mLastUpdated.Value = SafetyEventRS.Fields("LastUpdated").Value Then
                    ' Example: this instance read LastUpdated as T1, someone else saved since, and
                    ' the row now holds T2. Because T1 differs from T2, the event fires before
                    ' anything is written. A row whose stamp column is null skips this check
                    ' entirely.
                    Call CauseLastUpdatedMissmatchEvent(CancelFromEvent)
                    If CancelFromEvent Then
                        SafetyEventRS.Close()
                        ' Nothing was written. The recordset is closed here, and Exit Try skips
                        ' every assignment and the Update call, then falls through to the code
                        ' after the Try.
                        SaveToDatabase = dcSafetyEventOLD.SaveStatus.SaveCanceled
                        Exit Try
                    End If
                End If
            End If

            '   write values to database if and only if there were changes
            SafetyEventRS.Fields("SafetyAreaID").Value = mSafetyAreaID.Value
            ' The category id and DateOfEvent, like SafetyAreaID above, are copied as they are
            ' with no empty-to-null mapping. An instance reset by a NoRecord read therefore sends
            ' 0 and the default Date here.
            SafetyEventRS.Fields("SafetyCategoryID").Value = mSafetyCategoryID.Value
            SafetyEventRS.Fields("DateOfEvent").Value = mDateOfEvent.Value
            ' Written as a literal True or False so the column always receives a definite Boolean,
            ' whatever the status object holds.
            If mDay.Value Then
                SafetyEventRS.Fields("Day").Value = True
            Else
                SafetyEventRS.Fields("Day").Value = False
            End If
            If mFall.Value Then
                SafetyEventRS.Fields("Fall").Value = True
            Else
                SafetyEventRS.Fields("Fall").Value = False
            End If
            ' The stamp is always replaced with the current time, whatever mLastUpdated holds. It
            ' is read back from the row after Update so the next save compares against this new
            ' value.
            SafetyEventRS.Fields("LastUpdated").Value = Now
            ' Stores the signed-in user name without its domain prefix, in capitals. Example: for
            ' OFFICE\operator, InStr finds the backslash at 7 and Mid starts at 8, giving
            ' OPERATOR. With no backslash, InStr returns 0 and Mid starts at 1, keeping the whole
            ' name.
            SafetyEventRS.Fields("LastUpdatedBy").Value = UCase(Mid(My.User.Name, InStr(My.User.Name, "\") + 1))
            ' Likelihood and Severity go in as plain numbers. This class applies no range check to
            ' them.
            SafetyEventRS.Fields("Likelihood").Value = mLikelihood.Value
            If mNight.Value Then
                SafetyEventRS.Fields("Night").Value = True
            Else
                SafetyEventRS.Fields("Night").Value = False
            End If
            SafetyEventRS.Fields("Severity").Value = mSeverity.Value
            If mSpring.Value Then
                SafetyEventRS.Fields("Spring").Value = True
            Else
                SafetyEventRS.Fields("Spring").Value = False
            End If
            If mSummer.Value Then
                SafetyEventRS.Fields("Summer").Value = True
            Else
                SafetyEventRS.Fields("Summer").Value = False
            End If
            If mWinter.Value Then
                SafetyEventRS.Fields("Winter").Value = True
            Else
                SafetyEventRS.Fields("Winter").Value = False
            End If
            ' The default Date, which the loader stores for a null column, is written back as
            ' DBNull, so a null date survives a load-and-save round trip. Any other date, time of
            ' day included, is stored as it is.
            If mEventClosed.Value = #12:00:00 AM# Then
                SafetyEventRS.Fields("EventClosed").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("EventClosed").Value = mEventClosed.Value
            End If
            ' Because of Trim, a value of only spaces is stored as DBNull and later loads as "",
            ' not as the spaces that were set. VB's Trim also returns "" for Nothing, so Nothing
            ' is stored as DBNull too.
            If Trim(mEventClosedBy.Value) = "" Then
                SafetyEventRS.Fields("EventClosedBy").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("EventClosedBy").Value = mEventClosedBy.Value
            End If
            If Trim(mEventReviewedByEmail.Value) = "" Then
                SafetyEventRS.Fields("EventReviewedByEmail").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("EventReviewedByEmail").Value = mEventReviewedByEmail.Value
            End If
            If Trim(mEventReviewedByName.Value) = "" Then
                SafetyEventRS.Fields("EventReviewedByName").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("EventReviewedByName").Value = mEventReviewedByName.Value
            End If
            If Trim(mEventReviewedByPhonenumber.Value) = "" Then
                SafetyEventRS.Fields("EventReviewedByPhonenumber").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("EventReviewedByPhonenumber").Value = mEventReviewedByPhonenumber.Value
            End If
            If Trim(mEventReviewedByTitle.Value) = "" Then
                SafetyEventRS.Fields("EventReviewedByTitle").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("EventReviewedByTitle").Value = mEventReviewedByTitle.Value
            End If
            If mEventReviewedDate.Value = #12:00:00 AM# Then
                SafetyEventRS.Fields("EventReviewedDate").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("EventReviewedDate").Value = mEventReviewedDate.Value
            End If
            ' Contact details for each role (email, name, phone number, title) are four separate
            ' optional columns, and each is nulled on its own when blank. A name with no email is
            ' stored with a null email.
            If Trim(mInvestigatorEmail.Value) = "" Then
                SafetyEventRS.Fields("InvestigatorEmail").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("InvestigatorEmail").Value = mInvestigatorEmail.Value
            End If
            If Trim(mInvestigatorName.Value) = "" Then
                SafetyEventRS.Fields("InvestigatorName").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("InvestigatorName").Value = mInvestigatorName.Value
            End If
            If Trim(mInvestigatorPhonenumber.Value) = "" Then
                SafetyEventRS.Fields("InvestigatorPhonenumber").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("InvestigatorPhonenumber").Value = mInvestigatorPhonenumber.Value
            End If
            If Trim(mInvestigatorTitle.Value) = "" Then
                SafetyEventRS.Fields("InvestigatorTitle").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("InvestigatorTitle").Value = mInvestigatorTitle.Value
            End If
            If mManualDate.Value = #12:00:00 AM# Then
                SafetyEventRS.Fields("ManualDate").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("ManualDate").Value = mManualDate.Value
            End If
            If Trim(mManualRevisions.Value) = "" Then
                SafetyEventRS.Fields("ManualRevisions").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("ManualRevisions").Value = mManualRevisions.Value
            End If
            If Trim(mOtherWitnesses.Value) = "" Then
                SafetyEventRS.Fields("OtherWitnesses").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("OtherWitnesses").Value = mOtherWitnesses.Value
            End If
            If Trim(mPartiesInvolved.Value) = "" Then
                SafetyEventRS.Fields("PartiesInvolved").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("PartiesInvolved").Value = mPartiesInvolved.Value
            End If
            If Trim(mProbableCause.Value) = "" Then
                SafetyEventRS.Fields("ProbableCause").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("ProbableCause").Value = mProbableCause.Value
            End If
            If Trim(mProcedureAddedTo.Value) = "" Then
                SafetyEventRS.Fields("ProcedureAddedTo").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("ProcedureAddedTo").Value = mProcedureAddedTo.Value
            End If
            If Trim(mProcedureChange.Value) = "" Then
                SafetyEventRS.Fields("ProcedureChange").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("ProcedureChange").Value = mProcedureChange.Value
            End If
            If Trim(mProcedureRevisedBy.Value) = "" Then
                SafetyEventRS.Fields("ProcedureRevisedBy").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("ProcedureRevisedBy").Value = mProcedureRevisedBy.Value
            End If
            If Trim(mReportedByEmail.Value) = "" Then
                SafetyEventRS.Fields("ReportedByEmail").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("ReportedByEmail").Value = mReportedByEmail.Value
            End If
            If Trim(mReportedByName.Value) = "" Then
                SafetyEventRS.Fields("ReportedByName").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("ReportedByName").Value = mReportedByName.Value
            End If
            If Trim(mReportedByPhonenumber.Value) = "" Then
                SafetyEventRS.Fields("ReportedByPhonenumber").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("ReportedByPhonenumber").Value = mReportedByPhonenumber.Value
            End If
            If Trim(mReportedByTitle.Value) = "" Then
                SafetyEventRS.Fields("ReportedByTitle").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("ReportedByTitle").Value = mReportedByTitle.Value
            End If
            ' Memo columns such as ResolutionAction are written with one plain Value assignment,
            ' even though the loader reads them back in pieces through dbMemoToText.
            If Trim(mResolutionAction.Value) = "" Then
                SafetyEventRS.Fields("ResolutionAction").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("ResolutionAction").Value = mResolutionAction.Value
            End If
            If Trim(mResolutionActionByEmail.Value) = "" Then
                SafetyEventRS.Fields("ResolutionActionByEmail").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("ResolutionActionByEmail").Value = mResolutionActionByEmail.Value
            End If
            If Trim(mResolutionActionByName.Value) = "" Then
                SafetyEventRS.Fields("ResolutionActionByName").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("ResolutionActionByName").Value = mResolutionActionByName.Value
            End If
            If Trim(mResolutionActionByPhonenumber.Value) = "" Then
                SafetyEventRS.Fields("ResolutionActionByPhonenumber").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("ResolutionActionByPhonenumber").Value = mResolutionActionByPhonenumber.Value
            End If
            If Trim(mResolutionActionByTitle.Value) = "" Then
                SafetyEventRS.Fields("ResolutionActionByTitle").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("ResolutionActionByTitle").Value = mResolutionActionByTitle.Value
            End If
            If Trim(mTrainingByEmail.Value) = "" Then
                SafetyEventRS.Fields("TrainingByEmail").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("TrainingByEmail").Value = mTrainingByEmail.Value
            End If
            If Trim(mTrainingByName.Value) = "" Then
                SafetyEventRS.Fields("TrainingByName").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("TrainingByName").Value = mTrainingByName.Value
            End If
            If Trim(mTrainingByPhonenumber.Value) = "" Then
                SafetyEventRS.Fields("TrainingByPhonenumber").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("TrainingByPhonenumber").Value = mTrainingByPhonenumber.Value
            End If
            If Trim(mTrainingByTitle.Value) = "" Then
                SafetyEventRS.Fields("TrainingByTitle").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("TrainingByTitle").Value = mTrainingByTitle.Value
            End If
            ' TrainingCompleted follows the default-Date-to-null rule on its own. The
            ' TrainingRequired text below is independent, so either can be stored without the
            ' other.
            If mTrainingCompleted.Value = #12:00:00 AM# Then
                SafetyEventRS.Fields("TrainingCompleted").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("TrainingCompleted").Value = mTrainingCompleted.Value
            End If
            If Trim(mTrainingRequired.Value) = "" Then
                SafetyEventRS.Fields("TrainingRequired").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("TrainingRequired").Value = mTrainingRequired.Value
            End If
            If Trim(mTrainingRequiredFor.Value) = "" Then
                SafetyEventRS.Fields("TrainingRequiredFor").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("TrainingRequiredFor").Value = mTrainingRequiredFor.Value
            End If
            ' Last column written. Nothing reaches the database until the Update call below sends
            ' all these assignments together.
            If Trim(mWhatHappened.Value) = "" Then
                SafetyEventRS.Fields("WhatHappened").Value = DBNull.Value
            Else
                SafetyEventRS.Fields("WhatHappened").Value = mWhatHappened.Value
            End If

            ' Commits the insert or the update in one call. A provider error here goes to the
            ' Catch and returns CallFailed, and the stamping below does not run, so the in-memory
            ' key and stamp keep their pre-save values.
            SafetyEventRS.Update()

            ' all fields now equal database data
            Dim dtTimeNow As DateTime = Now
            ' Reached only after a successful Update. Each field gets the same timestamp to record
            ' that its value now matches the row. The key is not in this list; its time is set by
            ' the indexed assignment after the list.
            mSafetyAreaID.LastReadFromDatabase = dtTimeNow
            mSafetyCategoryID.LastReadFromDatabase = dtTimeNow
            mDateOfEvent.LastReadFromDatabase = dtTimeNow
            mDay.LastReadFromDatabase = dtTimeNow
            mFall.LastReadFromDatabase = dtTimeNow
            mLastUpdated.LastReadFromDatabase = dtTimeNow
            mLastUpdatedBy.LastReadFromDatabase = dtTimeNow
            mLikelihood.LastReadFromDatabase = dtTimeNow
            mNight.LastReadFromDatabase = dtTimeNow
            mSeverity.LastReadFromDatabase = dtTimeNow
            mSpring.LastReadFromDatabase = dtTimeNow
            mSummer.LastReadFromDatabase = dtTimeNow
            mWinter.LastReadFromDatabase = dtTimeNow
            mEventClosed.LastReadFromDatabase = dtTimeNow
            mEventClosedBy.LastReadFromDatabase = dtTimeNow
            mEventReviewedByEmail.LastReadFromDatabase = dtTimeNow
            mEventReviewedByName.LastReadFromDatabase = dtTimeNow
            mEventReviewedByPhonenumber.LastReadFromDatabase = dtTimeNow
            mEventReviewedByTitle.LastReadFromDatabase = dtTimeNow
            mEventReviewedDate.LastReadFromDatabase = dtTimeNow
            mInvestigatorEmail.LastReadFromDatabase = dtTimeNow
            mInvestigatorName.LastReadFromDatabase = dtTimeNow
            mInvestigatorPhonenumber.LastReadFromDatabase = dtTimeNow
            mInvestigatorTitle.LastReadFromDatabase = dtTimeNow
            mManualDate.LastReadFromDatabase = dtTimeNow
            mManualRevisions.LastReadFromDatabase = dtTimeNow
            mOtherWitnesses.LastReadFromDatabase = dtTimeNow
            mPartiesInvolved.LastReadFromDatabase = dtTimeNow
            mProbableCause.LastReadFromDatabase = dtTimeNow
            mProcedureAddedTo.LastReadFromDatabase = dtTimeNow
            mProcedureChange.LastReadFromDatabase = dtTimeNow
            mProcedureRevisedBy.LastReadFromDatabase = dtTimeNow
            mReportedByEmail.LastReadFromDatabase = dtTimeNow
            mReportedByName.LastReadFromDatabase = dtTimeNow
            mReportedByPhonenumber.LastReadFromDatabase = dtTimeNow
            mReportedByTitle.LastReadFromDatabase = dtTimeNow
            mResolutionAction.LastReadFromDatabase = dtTimeNow
            mResolutionActionByEmail.LastReadFromDatabase = dtTimeNow
            mResolutionActionByName.LastReadFromDatabase = dtTimeNow
            mResolutionActionByPhonenumber.LastReadFromDatabase = dtTimeNow
            mResolutionActionByTitle.LastReadFromDatabase = dtTimeNow
            mTrainingByEmail.LastReadFromDatabase = dtTimeNow
            mTrainingByName.LastReadFromDatabase = dtTimeNow
            mTrainingByPhonenumber.LastReadFromDatabase = dtTimeNow
            mTrainingByTitle.LastReadFromDatabase = dtTimeNow
            mTrainingCompleted.LastReadFromDatabase = dtTimeNow
            mTrainingRequired.LastReadFromDatabase = dtTimeNow
            mTrainingRequiredFor.LastReadFromDatabase = dtTimeNow
            ' This list mirrors the columns written above. A field added to the save needs a line
            ' here as well, or its last-read time stays at the previous load.
            mWhatHappened.LastReadFromDatabase = dtTimeNow


            ' After Update the recordset row holds the stored key. For an insert this replaces
            ' NEW_RECORD (-1), so later saves, deletes and lazy reads target the new row.
            mSafetyEventID(dtTimeNow) = SafetyEventRS.Fields("SafetyEventID").Value
            ' Copies back the stamp just written so the next save or delete compares against it
            ' and raises no mismatch. LastUpdatedBy is not refreshed the same way, so its
            ' in-memory value stays the one last loaded.
            mLastUpdated(dtTimeNow) = SafetyEventRS.Fields("LastUpdated").Value

            '   close open record
            SafetyEventRS.Close()
        Catch ex As Exception
            ' A failure while opening, assigning or updating shows a dialog. The dirty flag is
            ' left as it was, so the caller can try the save again.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "dcSafetyEvent.SaveToDatabase")
            SaveToDatabase = dcSafetyEventOLD.SaveStatus.CallFailed
            CloseRecordset(SafetyEventRS)
        End Try

        ' set current state to unchanged
        If Not SaveToDatabase = dcSafetyEventOLD.SaveStatus.CallFailed Then Me.HasChanged = False

        '   Done with Recordset
        SafetyEventRS = Nothing
    End Function
#End Region

#Region "DeleteFromDatabase() Delete record from Database"
    ''' <summary>
    ''' Removes the row whose key is in memory, after the same LastUpdated check the save uses.
    ''' Returns True when the row was deleted or was already absent, and False when a handler
    ''' cancelled or an error was shown. The in-memory field values, key included, stay as they
    ''' were, and HasChanged is cleared on every path.
    ''' </summary>
    Public Function DeleteFromDatabase() As Boolean

        ' Open database
        Dim SafetyEventRS As New ADODB.Recordset
        '   previous read may have typed a CRITICAL error
        Try

            ' The same updatable lock and cursor as the save, because Delete on a read-only
            ' recordset would fail.
            SafetyEventRS.LockType = ADODB.LockTypeEnum.adLockOptimistic
            SafetyEventRS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset

            ' A new instance selects with NEW_RECORD (-1), which finds no row unless one carries
            ' that key. Deleting a record that was never saved is therefore reported as success
            ' without touching the database.
            SafetyEventRS.Open(SqlSELWithSafetyEventID(Me.mSafetyEventID.Value), dbConnection)

            ' test for existence of record
            If Not SafetyEventRS.EOF Then
                ' if LastUpdated field is not null; it should exist
                If Not IsDBNull(SafetyEventRS.Fields("LastUpdated").Value) Then
                    ' or states have changed
                    If Not mLastUpdated.Value = SafetyEventRS.Fields("LastUpdated").Value Then
                        ' Declared inside the branch and starting False for each call, so only a
                        ' handler can turn it on.
                        Dim CancelFromEvent As Boolean
                        ' Same mismatch rule as the save. A handler must set Cancel to keep a row
                        ' that someone else has changed since this instance loaded it.
                        Call CauseLastUpdatedMissmatchEvent(CancelFromEvent)
                        If CancelFromEvent Then
                            SafetyEventRS.Close()
                            DeleteFromDatabase = False
                            Exit Try
                        End If
                    End If
                End If
                ' adAffectCurrent limits the delete to the single selected row. With an
                ' optimistic, non-batch lock it is sent at once, so no separate Update call is
                ' needed.
                SafetyEventRS.Delete(ADODB.AffectEnum.adAffectCurrent)
                ' Reached also when the stamps matched, or when a mismatch handler left Cancel
                ' False.
                DeleteFromDatabase = True
            Else
                ' no record; nothing to delete
                DeleteFromDatabase = True
            End If
            ' Reached after a delete or when no row was found. The cancel path closed the
            ' recordset itself and jumped past this line.
            SafetyEventRS.Close()

        Catch ex As Exception
            ' Unlike the read and save dialogs, this one has no caption or icon. The error text is
            ' shown and False is returned.
            MsgBox(ex.Message)
            DeleteFromDatabase = False
        End Try

        ' set current state to unchanged
        Me.HasChanged = False

        '   Done with Recordset
        SafetyEventRS = Nothing
    End Function
#End Region

#Region "ReadFromADORecordset() Read record into this instance of dcSafetyEvent"
    ''' <summary>
    ''' Fills every field from the current row of any recordset that has the columns named in
    ''' SqlSELWithSafetyEventID, so a caller can load an instance from a query positioned on the
    ''' wanted row. It writes the status objects directly and never calls the public getters, which
    ''' could otherwise start another lazy read. At EOF it resets the instance to the new-record
    ''' state.
    ''' </summary>
    Public Function ReadFromADORecordset(ByRef SafetyEventRS As ADODB.Recordset) As dcSafetyEventOLD.ReadStatus

        ' An exception while loading, such as a missing column name, stops the load partway. Some
        ' fields then hold values from the new row and the rest keep their earlier values, while
        ' the status returned is CallFailed.
        Try
            ' read and test for record
            If Not SafetyEventRS.EOF Then
                ' Time Stamp for dcSafetyEventOLD Read
                Dim dtTimeNow As DateTime = Now

                ' read found record
                ReadFromADORecordset = dcSafetyEventOLD.ReadStatus.RecordFound

                ' Every field of one load gets the same time captured above, marking them as
                ' coming from the same read.
                mSafetyEventID(dtTimeNow) = SafetyEventRS.Fields("SafetyEventID").Value
                mSafetyAreaID(dtTimeNow) = SafetyEventRS.Fields("SafetyAreaID").Value
                mSafetyCategoryID(dtTimeNow) = SafetyEventRS.Fields("SafetyCategoryID").Value
                ' The ids, DateOfEvent, LastUpdated, LastUpdatedBy, Likelihood and Severity are
                ' assigned without a null check, unlike the optional dates and strings further
                ' down.
                mDateOfEvent(dtTimeNow) = SafetyEventRS.Fields("DateOfEvent").Value
                ' Compared with True instead of assigned directly, so any value that is not equal
                ' to True loads as False.
                If SafetyEventRS.Fields("Day").Value = True Then
                    mDay(dtTimeNow) = True
                Else
                    mDay(dtTimeNow) = False
                End If

                If SafetyEventRS.Fields("Fall").Value = True Then
                    mFall(dtTimeNow) = True
                Else
                    mFall(dtTimeNow) = False
                End If

                ' The stamp kept here is what SaveToDatabase and DeleteFromDatabase later compare
                ' against the row.
                mLastUpdated(dtTimeNow) = SafetyEventRS.Fields("LastUpdated").Value
                mLastUpdatedBy(dtTimeNow) = SafetyEventRS.Fields("LastUpdatedBy").Value
                mLikelihood(dtTimeNow) = SafetyEventRS.Fields("Likelihood").Value

                If SafetyEventRS.Fields("Night").Value = True Then
                    mNight(dtTimeNow) = True
                Else
                    mNight(dtTimeNow) = False
                End If

                mSeverity(dtTimeNow) = SafetyEventRS.Fields("Severity").Value

                If SafetyEventRS.Fields("Spring").Value = True Then
                    mSpring(dtTimeNow) = True
                Else
                    mSpring(dtTimeNow) = False
                End If

                If SafetyEventRS.Fields("Summer").Value = True Then
                    mSummer(dtTimeNow) = True
                Else
                    mSummer(dtTimeNow) = False
                End If

                If SafetyEventRS.Fields("Winter").Value = True Then
                    mWinter(dtTimeNow) = True
                Else
                    mWinter(dtTimeNow) = False
                End If

                ' A null date loads as Nothing, which for a Date is the default value that
                ' SaveToDatabase turns back into DBNull.
                If Not IsDBNull(SafetyEventRS.Fields("EventClosed").Value) Then
                    mEventClosed(dtTimeNow) = SafetyEventRS.Fields("EventClosed").Value
                Else
                    mEventClosed(dtTimeNow) = Nothing
                End If
                ' Null text loads as "", which SaveToDatabase writes back as DBNull, so an empty
                ' optional column stays null across a load and a save.
                If Not IsDBNull(SafetyEventRS.Fields("EventClosedBy").Value) Then
                    mEventClosedBy(dtTimeNow) = SafetyEventRS.Fields("EventClosedBy").Value
                Else
                    mEventClosedBy(dtTimeNow) = ""
                End If

                If Not IsDBNull(SafetyEventRS.Fields("EventReviewedByEmail").Value) Then
                    mEventReviewedByEmail(dtTimeNow) = SafetyEventRS.Fields("EventReviewedByEmail").Value
                Else
                    mEventReviewedByEmail(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("EventReviewedByName").Value) Then
                    mEventReviewedByName(dtTimeNow) = SafetyEventRS.Fields("EventReviewedByName").Value
                Else
                    mEventReviewedByName(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("EventReviewedByPhonenumber").Value) Then
                    mEventReviewedByPhonenumber(dtTimeNow) = SafetyEventRS.Fields("EventReviewedByPhonenumber").Value
                Else
                    mEventReviewedByPhonenumber(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("EventReviewedByTitle").Value) Then
                    mEventReviewedByTitle(dtTimeNow) = SafetyEventRS.Fields("EventReviewedByTitle").Value
                Else
                    mEventReviewedByTitle(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("EventReviewedDate").Value) Then
                    mEventReviewedDate(dtTimeNow) = SafetyEventRS.Fields("EventReviewedDate").Value
                Else
                    mEventReviewedDate(dtTimeNow) = Nothing
                End If
                If Not IsDBNull(SafetyEventRS.Fields("InvestigatorEmail").Value) Then
                    mInvestigatorEmail(dtTimeNow) = SafetyEventRS.Fields("InvestigatorEmail").Value
                Else
                    mInvestigatorEmail(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("InvestigatorName").Value) Then
                    mInvestigatorName(dtTimeNow) = SafetyEventRS.Fields("InvestigatorName").Value
                Else
                    mInvestigatorName(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("InvestigatorPhonenumber").Value) Then
                    mInvestigatorPhonenumber(dtTimeNow) = SafetyEventRS.Fields("InvestigatorPhonenumber").Value
                Else
                    mInvestigatorPhonenumber(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("InvestigatorTitle").Value) Then
                    mInvestigatorTitle(dtTimeNow) = SafetyEventRS.Fields("InvestigatorTitle").Value
                Else
                    mInvestigatorTitle(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("ManualDate").Value) Then
                    mManualDate(dtTimeNow) = SafetyEventRS.Fields("ManualDate").Value
                Else
                    mManualDate(dtTimeNow) = Nothing
                End If
                If Not IsDBNull(SafetyEventRS.Fields("ManualRevisions").Value) Then
                    mManualRevisions(dtTimeNow) = SafetyEventRS.Fields("ManualRevisions").Value
                Else
                    mManualRevisions(dtTimeNow) = ""
                End If


                ' Memo columns go through dbMemoToText instead of Value. An empty memo loads as
                ' "", and a longer one is read whole, in pieces returned by GetChunk.
                mWhatHappened(dtTimeNow) = dbMemoToText(SafetyEventRS.Fields("WhatHappened"))    ' text
                mOtherWitnesses(dtTimeNow) = dbMemoToText(SafetyEventRS.Fields("OtherWitnesses"))    ' text
                mPartiesInvolved(dtTimeNow) = dbMemoToText(SafetyEventRS.Fields("PartiesInvolved"))    ' text
                mProbableCause(dtTimeNow) = dbMemoToText(SafetyEventRS.Fields("ProbableCause"))    ' text
                mTrainingRequired(dtTimeNow) = dbMemoToText(SafetyEventRS.Fields("TrainingRequired"))    ' text
                mProcedureChange(dtTimeNow) = dbMemoToText(SafetyEventRS.Fields("ProcedureChange"))    ' text
                mResolutionAction(dtTimeNow) = dbMemoToText(SafetyEventRS.Fields("ResolutionAction"))    ' text
                ' ProcedureAddedTo and ProcedureRevisedBy are ordinary text read through Value
                ' with a null check, unlike the memo columns just above.
                If Not IsDBNull(SafetyEventRS.Fields("ProcedureAddedTo").Value) Then
                    mProcedureAddedTo(dtTimeNow) = SafetyEventRS.Fields("ProcedureAddedTo").Value
                Else
                    mProcedureAddedTo(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("ProcedureRevisedBy").Value) Then
                    mProcedureRevisedBy(dtTimeNow) = SafetyEventRS.Fields("ProcedureRevisedBy").Value
                Else
                    mProcedureRevisedBy(dtTimeNow) = ""
                End If

                ' The reporter, investigator, reviewer, resolution and training contact columns
                ' all follow the same null-to-"" rule.
                If Not IsDBNull(SafetyEventRS.Fields("ReportedByEmail").Value) Then
                    mReportedByEmail(dtTimeNow) = SafetyEventRS.Fields("ReportedByEmail").Value
                Else
                    mReportedByEmail(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("ReportedByName").Value) Then
                    mReportedByName(dtTimeNow) = SafetyEventRS.Fields("ReportedByName").Value
                Else
                    mReportedByName(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("ReportedByPhonenumber").Value) Then
                    mReportedByPhonenumber(dtTimeNow) = SafetyEventRS.Fields("ReportedByPhonenumber").Value
                Else
                    mReportedByPhonenumber(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("ReportedByTitle").Value) Then
                    mReportedByTitle(dtTimeNow) = SafetyEventRS.Fields("ReportedByTitle").Value
                Else
                    mReportedByTitle(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("ResolutionActionByEmail").Value) Then
                    mResolutionActionByEmail(dtTimeNow) = SafetyEventRS.Fields("ResolutionActionByEmail").Value
                Else
                    mResolutionActionByEmail(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("ResolutionActionByName").Value) Then
                    mResolutionActionByName(dtTimeNow) = SafetyEventRS.Fields("ResolutionActionByName").Value
                Else
                    mResolutionActionByName(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("ResolutionActionByPhonenumber").Value) Then
                    mResolutionActionByPhonenumber(dtTimeNow) = SafetyEventRS.Fields("ResolutionActionByPhonenumber").Value
                Else
                    mResolutionActionByPhonenumber(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("ResolutionActionByTitle").Value) Then
                    mResolutionActionByTitle(dtTimeNow) = SafetyEventRS.Fields("ResolutionActionByTitle").Value
                Else
                    mResolutionActionByTitle(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("TrainingByEmail").Value) Then
                    mTrainingByEmail(dtTimeNow) = SafetyEventRS.Fields("TrainingByEmail").Value
                Else
                    mTrainingByEmail(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("TrainingByName").Value) Then
                    mTrainingByName(dtTimeNow) = SafetyEventRS.Fields("TrainingByName").Value
                Else
                    mTrainingByName(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("TrainingByPhonenumber").Value) Then
                    mTrainingByPhonenumber(dtTimeNow) = SafetyEventRS.Fields("TrainingByPhonenumber").Value
                Else
                    mTrainingByPhonenumber(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("TrainingByTitle").Value) Then
                    mTrainingByTitle(dtTimeNow) = SafetyEventRS.Fields("TrainingByTitle").Value
                Else
                    mTrainingByTitle(dtTimeNow) = ""
                End If
                If Not IsDBNull(SafetyEventRS.Fields("TrainingCompleted").Value) Then
                    mTrainingCompleted(dtTimeNow) = SafetyEventRS.Fields("TrainingCompleted").Value
                Else
                    mTrainingCompleted(dtTimeNow) = Nothing
                End If
                If Not IsDBNull(SafetyEventRS.Fields("TrainingRequiredFor").Value) Then
                    mTrainingRequiredFor(dtTimeNow) = SafetyEventRS.Fields("TrainingRequiredFor").Value
                Else
                    mTrainingRequiredFor(dtTimeNow) = ""
                End If


            Else
                ' no found record
                ReadFromADORecordset = dcSafetyEventOLD.ReadStatus.NoRecord

                ' initialize state of attributes
                ' add this state so that saving a new instance knows to do an INSERT
                mSafetyEventID(#12:00:00 AM#) = dcSafetyEventOLD.NEW_RECORD
                ' Also clears the key's read time. The key is left at NEW_RECORD with no read
                ' time, so the lazy-read guard stays off and a later save inserts a new row.
                mSafetyEventID.TimeLastReadFromDatabase = Nothing
                ' Numbers, Booleans and dates are set to Nothing, which gives 0, False and the
                ' default Date. Strings get "". Saving this state without further edits does
                ' nothing, because HasChanged is cleared at the end.
                mSafetyAreaID(#12:00:00 AM#) = Nothing
                mSafetyCategoryID(#12:00:00 AM#) = Nothing
                ' DateOfEvent resets to the default Date. SaveToDatabase sends that as a real
                ' date, not DBNull, because only the four optional dates get the null mapping.
                mDateOfEvent(#12:00:00 AM#) = Nothing
                mDay(#12:00:00 AM#) = Nothing
                mFall(#12:00:00 AM#) = Nothing
                ' The stamp resets to the default Date. A save overwrites it with the current time
                ' and then reads back the stored value.
                mLastUpdated(#12:00:00 AM#) = Nothing
                mLastUpdatedBy(#12:00:00 AM#) = ""
                mLikelihood(#12:00:00 AM#) = Nothing
                mNight(#12:00:00 AM#) = Nothing
                mSeverity(#12:00:00 AM#) = Nothing
                mSpring(#12:00:00 AM#) = Nothing
                mSummer(#12:00:00 AM#) = Nothing
                mWinter(#12:00:00 AM#) = Nothing
                mEventClosed(#12:00:00 AM#) = Nothing
                mEventClosedBy(#12:00:00 AM#) = ""
                mEventReviewedByEmail(#12:00:00 AM#) = ""
                mEventReviewedByName(#12:00:00 AM#) = ""
                mEventReviewedByPhonenumber(#12:00:00 AM#) = ""
                mEventReviewedByTitle(#12:00:00 AM#) = ""
                mEventReviewedDate(#12:00:00 AM#) = Nothing
                mInvestigatorEmail(#12:00:00 AM#) = ""
                mInvestigatorName(#12:00:00 AM#) = ""
                mInvestigatorPhonenumber(#12:00:00 AM#) = ""
                mInvestigatorTitle(#12:00:00 AM#) = ""
                mManualDate(#12:00:00 AM#) = Nothing
                mManualRevisions(#12:00:00 AM#) = ""
                mOtherWitnesses(#12:00:00 AM#) = ""
                mPartiesInvolved(#12:00:00 AM#) = ""
                mProbableCause(#12:00:00 AM#) = ""
                mProcedureAddedTo(#12:00:00 AM#) = ""
                mProcedureChange(#12:00:00 AM#) = ""
                mProcedureRevisedBy(#12:00:00 AM#) = ""
                mReportedByEmail(#12:00:00 AM#) = ""
                mReportedByName(#12:00:00 AM#) = ""
                mReportedByPhonenumber(#12:00:00 AM#) = ""
                mReportedByTitle(#12:00:00 AM#) = ""
                mResolutionAction(#12:00:00 AM#) = ""
                mResolutionActionByEmail(#12:00:00 AM#) = ""
                mResolutionActionByName(#12:00:00 AM#) = ""
                mResolutionActionByPhonenumber(#12:00:00 AM#) = ""
                mResolutionActionByTitle(#12:00:00 AM#) = ""
                mTrainingByEmail(#12:00:00 AM#) = ""
                mTrainingByName(#12:00:00 AM#) = ""
                mTrainingByPhonenumber(#12:00:00 AM#) = ""
                mTrainingByTitle(#12:00:00 AM#) = ""
                mTrainingCompleted(#12:00:00 AM#) = Nothing
                mTrainingRequired(#12:00:00 AM#) = ""
                mTrainingRequiredFor(#12:00:00 AM#) = ""
                mWhatHappened(#12:00:00 AM#) = ""

            End If

        Catch ex As Exception
            ' Errors are shown, including the inner exception's message when there is one, and
            ' CallFailed is returned. HasChanged is still cleared after the Try.
            ReadFromADORecordset = dcSafetyEventOLD.ReadStatus.CallFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "dcSafetyEvent.ReadFromADORecordset")
            If ex.InnerException IsNot Nothing Then MsgBox(ex.InnerException.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "dcSafetyEvent.ReadFromADORecordset")

        End Try

        ' set current state to unchanged
        Me.HasChanged = False

    End Function
#End Region

#Region "dbMemoToText() Read a memo field as text"
    ''' <summary>
    ''' An ActualSize of 0 returns "" without calling GetChunk. Larger memos are read with GetChunk
    ''' in pieces of at most 16384 until no more text is returned, so the whole memo is kept.
    ''' </summary>
    Public Function dbMemoToText(ByVal fld As ADODB.Field) As String
        Dim lngSize As Long = fld.ActualSize
        If lngSize = 0 Then
            dbMemoToText = ""
        Else
            ' Starts empty and grows by each piece. Example: if a memo comes back as pieces of
            ' 16384, 16384 and 7232 characters, the third piece is shorter than the request, so
            ' the loop stops with all 40000 characters kept.
            dbMemoToText = ""
            Do
                ' Each call continues from where the previous one stopped on this field, so the
                ' pieces join in order.
                Dim vChunk As Object = fld.GetChunk(16384)
                ' GetChunk returns null once the value has been read to its end. Checking both
                ' Nothing and DBNull covers either form that null can take here.
                If vChunk Is Nothing OrElse IsDBNull(vChunk) Then Exit Do
                Dim strChunk As String = CStr(vChunk)
                ' An empty piece also means nothing is left. Without this exit, an empty string
                ' would never be shorter than the request in a way that ends the loop.
                If strChunk.Length = 0 Then Exit Do
                dbMemoToText &= strChunk
                ' A piece shorter than the requested size is the last one. A memo that is an exact
                ' multiple, such as 32768 characters, takes two full pieces and then a third call
                ' with no text, which one of the tests above turns into the exit.
                If strChunk.Length < 16384 Then Exit Do
            Loop
        End If
    End Function
#End Region

#Region "HasChanged Property"
    ''' <summary>
    ''' Overridable wrapper around the dirty flag. Assigning the value it already has does nothing,
    ''' and only a real change raises ClassDataChanged with the new value. Reads, saves and deletes
    ''' clear the flag through this setter.
    ''' </summary>
    Public Overridable Property HasChanged() As Boolean
        Get
            Return bClassDataHasChanged
        End Get
        Set(ByVal value As Boolean)
            ' Comparing first means a series of edits raises the event once, on the first edit. It
            ' also means clearing an already clean instance raises nothing.
            If Not bClassDataHasChanged = value Then
                bClassDataHasChanged = value
                CauseClassDataChangedEvent()
            End If
        End Set
    End Property
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' The key has no lazy-load test of its own, because it is the value the other getters test.
    ''' Setting it marks the instance dirty, which also stops the other getters from loading. For
    ''' example, set 42 on a new instance: SafetyAreaID then returns its in-memory 0 instead of
    ''' reading row 42, and a save selects key 42 and overwrites that row if it exists.
    ''' </summary>
    Public Property SafetyEventID() As Long
        Get
            Return mSafetyEventID.Value
        End Get
        Set(ByVal value As Long)
            ' An equal key leaves the dirty flag alone, so assigning the current key does not
            ' block lazy reads.
            If Not mSafetyEventID.Value = value Then
                mSafetyEventID.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Friend setter for loading a value. It flags a change just like the public setter, then
    ''' records the read time even when the value was already equal. Because it can set HasChanged,
    ''' a load through these setters must clear the flag afterwards, as ReadFromADORecordset does.
    ''' </summary>
    Friend WriteOnly Property SafetyEventID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal value As Long)
            If Not mSafetyEventID.Value = value Then
                mSafetyEventID.Value = value
                HasChanged = True
            End If
            mSafetyEventID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Stored with no null mapping. A new or reset instance holds 0 here, and SaveToDatabase writes
    ''' that 0.
    ''' </summary>
    Public Property SafetyAreaID() As Long
        Get
            ' On first access to a field whose Source is still Initial, the getter loads the whole
            ' row, but only for a stored key above 0. NEW_RECORD (-1) and 0 skip the read. The
            ' read replaces every field's value and clears HasChanged, so it is also skipped while
            ' HasChanged is True. The same pattern applies to every getter below.
            If mSafetyAreaID.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mSafetyAreaID.Value
        End Get
        Set(ByVal value As Long)
            ' Setting the value it already has, for example 5 over 5, leaves HasChanged and the
            ' event untouched. A form can therefore write back unchanged values without making the
            ' record dirty.
            If Not mSafetyAreaID.Value = value Then
                mSafetyAreaID.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Friend load counterpart of the setter above. It also stamps this field's read time, whether
    ''' or not the value changed.
    ''' </summary>
    Friend WriteOnly Property SafetyAreaID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal value As Long)
            If Not mSafetyAreaID.Value = value Then
                mSafetyAreaID.Value = value
                HasChanged = True
            End If
            mSafetyAreaID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Same storage rules as SafetyAreaID: a plain number, no null mapping, written on every save.
    ''' </summary>
    Public Property SafetyCategoryID() As Long
        Get
            If mSafetyCategoryID.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mSafetyCategoryID.Value
        End Get
        Set(ByVal value As Long)
            If Not mSafetyCategoryID.Value = value Then
                mSafetyCategoryID.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property SafetyCategoryID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal value As Long)
            If Not mSafetyCategoryID.Value = value Then
                mSafetyCategoryID.Value = value
                HasChanged = True
            End If
            mSafetyCategoryID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' DateOfEvent is always sent as a date, never as DBNull, so an unset instance passes the
    ''' default Date to the column. The setter's comparison includes the time of day, so a different
    ''' time on the same day counts as an edit.
    ''' </summary>
    Public Property DateOfEvent() As Date
        Get
            If mDateOfEvent.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mDateOfEvent.Value
        End Get
        Set(ByVal value As Date)
            If mDateOfEvent.Value <> value Then
                mDateOfEvent.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property DateOfEvent(ByVal TimeReadFromDB As Date) As Date
        Set(ByVal value As Date)
            If mDateOfEvent.Value <> value Then
                mDateOfEvent.Value = value
                HasChanged = True
            End If
            mDateOfEvent.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Day, Night and the four season flags are independent Booleans. This class does not require
    ''' any particular combination of them.
    ''' </summary>
    Public Property Day() As Boolean
        Get
            If mDay.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mDay.Value
        End Get
        Set(ByVal value As Boolean)
            If Not mDay.Value = value Then
                mDay.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property Day(ByVal TimeReadFromDB As Date) As Boolean
        Set(ByVal value As Boolean)
            If Not mDay.Value = value Then
                mDay.Value = value
                HasChanged = True
            End If
            mDay.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Fall is one of the Spring, Summer, Fall and Winter flags. Each is saved and loaded
    ''' separately as True or False.
    ''' </summary>
    Public Property Fall() As Boolean
        Get
            If mFall.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mFall.Value
        End Get
        Set(ByVal value As Boolean)
            If Not mFall.Value = value Then
                mFall.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property Fall(ByVal TimeReadFromDB As Date) As Boolean
        Set(ByVal value As Boolean)
            If Not mFall.Value = value Then
                mFall.Value = value
                HasChanged = True
            End If
            mFall.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Read-only to callers. Only the loader and SaveToDatabase set this stamp, and both save and
    ''' delete compare it with the row before writing.
    ''' </summary>
    Public ReadOnly Property LastUpdated() As Date
        Get
            If mLastUpdated.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mLastUpdated.Value
        End Get
    End Property

    ''' <summary>
    ''' Friend load setter for the stamp. A stamp that differs marks the instance dirty like any
    ''' other field, so a load through it needs HasChanged cleared afterwards.
    ''' </summary>
    Friend WriteOnly Property LastUpdated(ByVal TimeReadFromDB As Date) As Date
        Set(ByVal value As Date)
            If mLastUpdated.Value <> value Then
                mLastUpdated.Value = value
                HasChanged = True
            End If
            mLastUpdated.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Publicly settable, but SaveToDatabase writes the current user name (from My.User.Name) into
    ''' this column instead of this value and does not reload it after saving. The getter shows the
    ''' name from the last load, or whatever was set here since.
    ''' </summary>
    Public Property LastUpdatedBy() As String
        Get
            If mLastUpdatedBy.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mLastUpdatedBy.Value
        End Get
        Set(ByVal value As String)
            If mLastUpdatedBy.Value <> value Then
                mLastUpdatedBy.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property LastUpdatedBy(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mLastUpdatedBy.Value <> value Then
                mLastUpdatedBy.Value = value
                HasChanged = True
            End If
            mLastUpdatedBy.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Any Long is accepted and stored. A new or reset instance holds 0.
    ''' </summary>
    Public Property Likelihood() As Long
        Get
            If mLikelihood.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mLikelihood.Value
        End Get
        Set(ByVal value As Long)
            If Not mLikelihood.Value = value Then
                mLikelihood.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property Likelihood(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal value As Long)
            If Not mLikelihood.Value = value Then
                mLikelihood.Value = value
                HasChanged = True
            End If
            mLikelihood.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Night() As Boolean
        Get
            If mNight.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mNight.Value
        End Get
        Set(ByVal value As Boolean)
            If Not mNight.Value = value Then
                mNight.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property Night(ByVal TimeReadFromDB As Date) As Boolean
        Set(ByVal value As Boolean)
            If Not mNight.Value = value Then
                mNight.Value = value
                HasChanged = True
            End If
            mNight.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Severity() As Long
        Get
            If mSeverity.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mSeverity.Value
        End Get
        Set(ByVal value As Long)
            If Not mSeverity.Value = value Then
                mSeverity.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property Severity(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal value As Long)
            If Not mSeverity.Value = value Then
                mSeverity.Value = value
                HasChanged = True
            End If
            mSeverity.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Spring() As Boolean
        Get
            If mSpring.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mSpring.Value
        End Get
        Set(ByVal value As Boolean)
            If Not mSpring.Value = value Then
                mSpring.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property Spring(ByVal TimeReadFromDB As Date) As Boolean
        Set(ByVal value As Boolean)
            If Not mSpring.Value = value Then
                mSpring.Value = value
                HasChanged = True
            End If
            mSpring.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Summer() As Boolean
        Get
            If mSummer.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mSummer.Value
        End Get
        Set(ByVal value As Boolean)
            If Not mSummer.Value = value Then
                mSummer.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property Summer(ByVal TimeReadFromDB As Date) As Boolean
        Set(ByVal value As Boolean)
            If Not mSummer.Value = value Then
                mSummer.Value = value
                HasChanged = True
            End If
            mSummer.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Winter() As Boolean
        Get
            If mWinter.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mWinter.Value
        End Get
        Set(ByVal value As Boolean)
            If Not mWinter.Value = value Then
                mWinter.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property Winter(ByVal TimeReadFromDB As Date) As Boolean
        Set(ByVal value As Boolean)
            If Not mWinter.Value = value Then
                mWinter.Value = value
                HasChanged = True
            End If
            mWinter.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Leave this as, or set it to, Nothing (the default Date) to store DBNull. For example, load a
    ''' closed event, set Nothing and save: the column becomes null, and the next load returns the
    ''' default Date again.
    ''' </summary>
    Public Property EventClosed() As Date
        Get
            If mEventClosed.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mEventClosed.Value
        End Get
        Set(ByVal value As Date)
            If mEventClosed.Value <> value Then
                mEventClosed.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Loading a null EventClosed through this setter means passing Nothing. That counts as a
    ''' change only if the field held a real date before.
    ''' </summary>
    Friend WriteOnly Property EventClosed(ByVal TimeReadFromDB As Date) As Date
        Set(ByVal value As Date)
            If mEventClosed.Value <> value Then
                mEventClosed.Value = value
                HasChanged = True
            End If
            mEventClosed.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' VB string comparison treats Nothing and "" as equal, so assigning Nothing over "" does not
    ''' flag a change. Either one is saved as DBNull.
    ''' </summary>
    Public Property EventClosedBy() As String
        Get
            If mEventClosedBy.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mEventClosedBy.Value
        End Get
        Set(ByVal value As String)
            If mEventClosedBy.Value <> value Then
                mEventClosedBy.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property EventClosedBy(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mEventClosedBy.Value <> value Then
                mEventClosedBy.Value = value
                HasChanged = True
            End If
            mEventClosedBy.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Saved as the text given, with no format check in this class. A blank or spaces-only value
    ''' goes to the database as DBNull.
    ''' </summary>
    Public Property EventReviewedByEmail() As String
        Get
            If mEventReviewedByEmail.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mEventReviewedByEmail.Value
        End Get
        Set(ByVal value As String)
            If mEventReviewedByEmail.Value <> value Then
                mEventReviewedByEmail.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property EventReviewedByEmail(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mEventReviewedByEmail.Value <> value Then
                mEventReviewedByEmail.Value = value
                HasChanged = True
            End If
            mEventReviewedByEmail.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property EventReviewedByName() As String
        Get
            If mEventReviewedByName.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mEventReviewedByName.Value
        End Get
        Set(ByVal value As String)
            If mEventReviewedByName.Value <> value Then
                mEventReviewedByName.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property EventReviewedByName(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mEventReviewedByName.Value <> value Then
                mEventReviewedByName.Value = value
                HasChanged = True
            End If
            mEventReviewedByName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property EventReviewedByPhonenumber() As String
        Get
            If mEventReviewedByPhonenumber.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mEventReviewedByPhonenumber.Value
        End Get
        Set(ByVal value As String)
            If mEventReviewedByPhonenumber.Value <> value Then
                mEventReviewedByPhonenumber.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property EventReviewedByPhonenumber(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mEventReviewedByPhonenumber.Value <> value Then
                mEventReviewedByPhonenumber.Value = value
                HasChanged = True
            End If
            mEventReviewedByPhonenumber.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property EventReviewedByTitle() As String
        Get
            If mEventReviewedByTitle.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mEventReviewedByTitle.Value
        End Get
        Set(ByVal value As String)
            If mEventReviewedByTitle.Value <> value Then
                mEventReviewedByTitle.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property EventReviewedByTitle(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mEventReviewedByTitle.Value <> value Then
                mEventReviewedByTitle.Value = value
                HasChanged = True
            End If
            mEventReviewedByTitle.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Same default-Date-to-null rule as EventClosed. The setter compares the full date and time.
    ''' </summary>
    Public Property EventReviewedDate() As Date
        Get
            If mEventReviewedDate.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mEventReviewedDate.Value
        End Get
        Set(ByVal value As Date)
            If mEventReviewedDate.Value <> value Then
                mEventReviewedDate.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property EventReviewedDate(ByVal TimeReadFromDB As Date) As Date
        Set(ByVal value As Date)
            If mEventReviewedDate.Value <> value Then
                mEventReviewedDate.Value = value
                HasChanged = True
            End If
            mEventReviewedDate.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property InvestigatorEmail() As String
        Get
            If mInvestigatorEmail.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mInvestigatorEmail.Value
        End Get
        Set(ByVal value As String)
            If mInvestigatorEmail.Value <> value Then
                mInvestigatorEmail.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property InvestigatorEmail(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mInvestigatorEmail.Value <> value Then
                mInvestigatorEmail.Value = value
                HasChanged = True
            End If
            mInvestigatorEmail.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' A value padded with spaces is stored as set, spaces included. Only a value that trims to ""
    ''' is replaced by DBNull.
    ''' </summary>
    Public Property InvestigatorName() As String
        Get
            If mInvestigatorName.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mInvestigatorName.Value
        End Get
        Set(ByVal value As String)
            If mInvestigatorName.Value <> value Then
                mInvestigatorName.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property InvestigatorName(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mInvestigatorName.Value <> value Then
                mInvestigatorName.Value = value
                HasChanged = True
            End If
            mInvestigatorName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property InvestigatorPhonenumber() As String
        Get
            If mInvestigatorPhonenumber.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mInvestigatorPhonenumber.Value
        End Get
        Set(ByVal value As String)
            If mInvestigatorPhonenumber.Value <> value Then
                mInvestigatorPhonenumber.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property InvestigatorPhonenumber(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mInvestigatorPhonenumber.Value <> value Then
                mInvestigatorPhonenumber.Value = value
                HasChanged = True
            End If
            mInvestigatorPhonenumber.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property InvestigatorTitle() As String
        Get
            If mInvestigatorTitle.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mInvestigatorTitle.Value
        End Get
        Set(ByVal value As String)
            If mInvestigatorTitle.Value <> value Then
                mInvestigatorTitle.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property InvestigatorTitle(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mInvestigatorTitle.Value <> value Then
                mInvestigatorTitle.Value = value
                HasChanged = True
            End If
            mInvestigatorTitle.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property ManualDate() As Date
        Get
            If mManualDate.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mManualDate.Value
        End Get
        Set(ByVal value As Date)
            If mManualDate.Value <> value Then
                mManualDate.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property ManualDate(ByVal TimeReadFromDB As Date) As Date
        Set(ByVal value As Date)
            If mManualDate.Value <> value Then
                mManualDate.Value = value
                HasChanged = True
            End If
            mManualDate.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Read through Value with a null check rather than through dbMemoToText, so it is loaded as
    ''' ordinary text.
    ''' </summary>
    Public Property ManualRevisions() As String
        Get
            If mManualRevisions.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mManualRevisions.Value
        End Get
        Set(ByVal value As String)
            If mManualRevisions.Value <> value Then
                mManualRevisions.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property ManualRevisions(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mManualRevisions.Value <> value Then
                mManualRevisions.Value = value
                HasChanged = True
            End If
            mManualRevisions.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Loaded with dbMemoToText, so a long text arrives whole. It is saved with a single Value
    ''' assignment.
    ''' </summary>
    Public Property OtherWitnesses() As String
        Get
            If mOtherWitnesses.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mOtherWitnesses.Value
        End Get
        Set(ByVal value As String)
            If mOtherWitnesses.Value <> value Then
                mOtherWitnesses.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property OtherWitnesses(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mOtherWitnesses.Value <> value Then
                mOtherWitnesses.Value = value
                HasChanged = True
            End If
            mOtherWitnesses.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property PartiesInvolved() As String
        Get
            If mPartiesInvolved.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mPartiesInvolved.Value
        End Get
        Set(ByVal value As String)
            If mPartiesInvolved.Value <> value Then
                mPartiesInvolved.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property PartiesInvolved(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mPartiesInvolved.Value <> value Then
                mPartiesInvolved.Value = value
                HasChanged = True
            End If
            mPartiesInvolved.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property ProbableCause() As String
        Get
            If mProbableCause.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mProbableCause.Value
        End Get
        Set(ByVal value As String)
            If mProbableCause.Value <> value Then
                mProbableCause.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property ProbableCause(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mProbableCause.Value <> value Then
                mProbableCause.Value = value
                HasChanged = True
            End If
            mProbableCause.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property ProcedureAddedTo() As String
        Get
            If mProcedureAddedTo.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mProcedureAddedTo.Value
        End Get
        Set(ByVal value As String)
            If mProcedureAddedTo.Value <> value Then
                mProcedureAddedTo.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property ProcedureAddedTo(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mProcedureAddedTo.Value <> value Then
                mProcedureAddedTo.Value = value
                HasChanged = True
            End If
            mProcedureAddedTo.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' ProcedureChange is a memo column read through dbMemoToText. ProcedureAddedTo and
    ''' ProcedureRevisedBy are plain text read through Value.
    ''' </summary>
    Public Property ProcedureChange() As String
        Get
            If mProcedureChange.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mProcedureChange.Value
        End Get
        Set(ByVal value As String)
            If mProcedureChange.Value <> value Then
                mProcedureChange.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property ProcedureChange(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mProcedureChange.Value <> value Then
                mProcedureChange.Value = value
                HasChanged = True
            End If
            mProcedureChange.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property ProcedureRevisedBy() As String
        Get
            If mProcedureRevisedBy.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mProcedureRevisedBy.Value
        End Get
        Set(ByVal value As String)
            If mProcedureRevisedBy.Value <> value Then
                mProcedureRevisedBy.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property ProcedureRevisedBy(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mProcedureRevisedBy.Value <> value Then
                mProcedureRevisedBy.Value = value
                HasChanged = True
            End If
            mProcedureRevisedBy.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' An edit here survives any later getter call until it is saved. The dirty flag it sets stops
    ''' every lazy reload that would overwrite it.
    ''' </summary>
    Public Property ReportedByEmail() As String
        Get
            If mReportedByEmail.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mReportedByEmail.Value
        End Get
        Set(ByVal value As String)
            If mReportedByEmail.Value <> value Then
                mReportedByEmail.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property ReportedByEmail(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mReportedByEmail.Value <> value Then
                mReportedByEmail.Value = value
                HasChanged = True
            End If
            mReportedByEmail.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property ReportedByName() As String
        Get
            If mReportedByName.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mReportedByName.Value
        End Get
        Set(ByVal value As String)
            If mReportedByName.Value <> value Then
                mReportedByName.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property ReportedByName(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mReportedByName.Value <> value Then
                mReportedByName.Value = value
                HasChanged = True
            End If
            mReportedByName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property ReportedByPhonenumber() As String
        Get
            If mReportedByPhonenumber.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mReportedByPhonenumber.Value
        End Get
        Set(ByVal value As String)
            If mReportedByPhonenumber.Value <> value Then
                mReportedByPhonenumber.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property ReportedByPhonenumber(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mReportedByPhonenumber.Value <> value Then
                mReportedByPhonenumber.Value = value
                HasChanged = True
            End If
            mReportedByPhonenumber.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property ReportedByTitle() As String
        Get
            If mReportedByTitle.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mReportedByTitle.Value
        End Get
        Set(ByVal value As String)
            If mReportedByTitle.Value <> value Then
                mReportedByTitle.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property ReportedByTitle(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mReportedByTitle.Value <> value Then
                mReportedByTitle.Value = value
                HasChanged = True
            End If
            mReportedByTitle.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' A memo column, loaded in pieces and written whole. An empty or spaces-only action is stored
    ''' as DBNull.
    ''' </summary>
    Public Property ResolutionAction() As String
        Get
            If mResolutionAction.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mResolutionAction.Value
        End Get
        Set(ByVal value As String)
            If mResolutionAction.Value <> value Then
                mResolutionAction.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property ResolutionAction(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mResolutionAction.Value <> value Then
                mResolutionAction.Value = value
                HasChanged = True
            End If
            mResolutionAction.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property ResolutionActionByEmail() As String
        Get
            If mResolutionActionByEmail.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mResolutionActionByEmail.Value
        End Get
        Set(ByVal value As String)
            If mResolutionActionByEmail.Value <> value Then
                mResolutionActionByEmail.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property ResolutionActionByEmail(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mResolutionActionByEmail.Value <> value Then
                mResolutionActionByEmail.Value = value
                HasChanged = True
            End If
            mResolutionActionByEmail.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property ResolutionActionByName() As String
        Get
            If mResolutionActionByName.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mResolutionActionByName.Value
        End Get
        Set(ByVal value As String)
            If mResolutionActionByName.Value <> value Then
                mResolutionActionByName.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property ResolutionActionByName(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mResolutionActionByName.Value <> value Then
                mResolutionActionByName.Value = value
                HasChanged = True
            End If
            mResolutionActionByName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property ResolutionActionByPhonenumber() As String
        Get
            If mResolutionActionByPhonenumber.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mResolutionActionByPhonenumber.Value
        End Get
        Set(ByVal value As String)
            If mResolutionActionByPhonenumber.Value <> value Then
                mResolutionActionByPhonenumber.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property ResolutionActionByPhonenumber(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mResolutionActionByPhonenumber.Value <> value Then
                mResolutionActionByPhonenumber.Value = value
                HasChanged = True
            End If
            mResolutionActionByPhonenumber.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property ResolutionActionByTitle() As String
        Get
            If mResolutionActionByTitle.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mResolutionActionByTitle.Value
        End Get
        Set(ByVal value As String)
            If mResolutionActionByTitle.Value <> value Then
                mResolutionActionByTitle.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property ResolutionActionByTitle(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mResolutionActionByTitle.Value <> value Then
                mResolutionActionByTitle.Value = value
                HasChanged = True
            End If
            mResolutionActionByTitle.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property TrainingByEmail() As String
        Get
            If mTrainingByEmail.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mTrainingByEmail.Value
        End Get
        Set(ByVal value As String)
            If mTrainingByEmail.Value <> value Then
                mTrainingByEmail.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property TrainingByEmail(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mTrainingByEmail.Value <> value Then
                mTrainingByEmail.Value = value
                HasChanged = True
            End If
            mTrainingByEmail.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property TrainingByName() As String
        Get
            If mTrainingByName.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mTrainingByName.Value
        End Get
        Set(ByVal value As String)
            If mTrainingByName.Value <> value Then
                mTrainingByName.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property TrainingByName(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mTrainingByName.Value <> value Then
                mTrainingByName.Value = value
                HasChanged = True
            End If
            mTrainingByName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property TrainingByPhonenumber() As String
        Get
            If mTrainingByPhonenumber.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mTrainingByPhonenumber.Value
        End Get
        Set(ByVal value As String)
            If mTrainingByPhonenumber.Value <> value Then
                mTrainingByPhonenumber.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property TrainingByPhonenumber(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mTrainingByPhonenumber.Value <> value Then
                mTrainingByPhonenumber.Value = value
                HasChanged = True
            End If
            mTrainingByPhonenumber.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property TrainingByTitle() As String
        Get
            If mTrainingByTitle.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mTrainingByTitle.Value
        End Get
        Set(ByVal value As String)
            If mTrainingByTitle.Value <> value Then
                mTrainingByTitle.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property TrainingByTitle(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mTrainingByTitle.Value <> value Then
                mTrainingByTitle.Value = value
                HasChanged = True
            End If
            mTrainingByTitle.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Nothing stores DBNull, and any other date is stored as it is.
    ''' </summary>
    Public Property TrainingCompleted() As Date
        Get
            If mTrainingCompleted.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mTrainingCompleted.Value
        End Get
        Set(ByVal value As Date)
            If mTrainingCompleted.Value <> value Then
                mTrainingCompleted.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property TrainingCompleted(ByVal TimeReadFromDB As Date) As Date
        Set(ByVal value As Date)
            If mTrainingCompleted.Value <> value Then
                mTrainingCompleted.Value = value
                HasChanged = True
            End If
            mTrainingCompleted.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' A memo column, so unlike TrainingRequiredFor it is loaded with dbMemoToText.
    ''' </summary>
    Public Property TrainingRequired() As String
        Get
            If mTrainingRequired.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mTrainingRequired.Value
        End Get
        Set(ByVal value As String)
            If mTrainingRequired.Value <> value Then
                mTrainingRequired.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property TrainingRequired(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mTrainingRequired.Value <> value Then
                mTrainingRequired.Value = value
                HasChanged = True
            End If
            mTrainingRequired.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property TrainingRequiredFor() As String
        Get
            If mTrainingRequiredFor.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mTrainingRequiredFor.Value
        End Get
        Set(ByVal value As String)
            If mTrainingRequiredFor.Value <> value Then
                mTrainingRequiredFor.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property TrainingRequiredFor(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mTrainingRequiredFor.Value <> value Then
                mTrainingRequiredFor.Value = value
                HasChanged = True
            End If
            mTrainingRequiredFor.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Loaded whole through dbMemoToText and written back with one Value assignment on save. Its
    ''' null rule matches the other text fields.
    ''' </summary>
    Public Property WhatHappened() As String
        Get
            If mWhatHappened.Source = cDBStatusBase.eSource.Initial And mSafetyEventID.Value > 0 And Not bClassDataHasChanged Then ReadFromDatabase(mSafetyEventID.Value)
            Return mWhatHappened.Value
        End Get
        Set(ByVal value As String)
            If mWhatHappened.Value <> value Then
                mWhatHappened.Value = value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property WhatHappened(ByVal TimeReadFromDB As Date) As String
        Set(ByVal value As String)
            If mWhatHappened.Value <> value Then
                mWhatHappened.Value = value
                HasChanged = True
            End If
            mWhatHappened.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
#End Region

#Region "SqlSELWithSafetyEventID() Build SELECT statement for one record"
    ''' <summary>
    ''' Builds the one SELECT used by read, save and delete. The column list must name every column
    ''' the loader reads and the saver writes, because both look fields up by name and a missing one
    ''' throws. For example, key 42 ends the statement with WHERE SafetyEvent.SafetyEventID=42, and
    ''' NEW_RECORD ends it with =-1.
    ''' </summary>
    Private Function SqlSELWithSafetyEventID(ByVal dbSafetyEventID As Long) As String
        ' Each column sits on its own line after a CRLF. The line breaks act as whitespace in the
        ' SQL text.
        Dim strSQL As String = "SELECT " & vbCrLf
        strSQL &= "SafetyEventID," & vbCrLf
        strSQL &= "SafetyAreaID," & vbCrLf
        strSQL &= "SafetyCategoryID," & vbCrLf
        strSQL &= "DateOfEvent," & vbCrLf
        strSQL &= "Day," & vbCrLf
        strSQL &= "Fall," & vbCrLf
        strSQL &= "LastUpdated," & vbCrLf
        strSQL &= "LastUpdatedBy," & vbCrLf
        strSQL &= "Likelihood," & vbCrLf
        strSQL &= "Night," & vbCrLf
        strSQL &= "Severity," & vbCrLf
        strSQL &= "Spring," & vbCrLf
        strSQL &= "Summer," & vbCrLf
        strSQL &= "Winter," & vbCrLf
        strSQL &= "EventClosed," & vbCrLf
        strSQL &= "EventClosedBy," & vbCrLf
        strSQL &= "EventReviewedByEmail," & vbCrLf
        strSQL &= "EventReviewedByName," & vbCrLf
        strSQL &= "EventReviewedByPhonenumber," & vbCrLf
        strSQL &= "EventReviewedByTitle," & vbCrLf
        strSQL &= "EventReviewedDate," & vbCrLf
        strSQL &= "InvestigatorEmail," & vbCrLf
        strSQL &= "InvestigatorName," & vbCrLf
        strSQL &= "InvestigatorPhonenumber," & vbCrLf
        strSQL &= "InvestigatorTitle," & vbCrLf
        strSQL &= "ManualDate," & vbCrLf
        strSQL &= "ManualRevisions," & vbCrLf
        strSQL &= "OtherWitnesses," & vbCrLf
        strSQL &= "PartiesInvolved," & vbCrLf
        strSQL &= "ProbableCause," & vbCrLf
        strSQL &= "ProcedureAddedTo," & vbCrLf
        strSQL &= "ProcedureChange," & vbCrLf
        strSQL &= "ProcedureRevisedBy," & vbCrLf
        strSQL &= "ReportedByEmail," & vbCrLf
        strSQL &= "ReportedByName," & vbCrLf
        strSQL &= "ReportedByPhonenumber," & vbCrLf
        strSQL &= "ReportedByTitle," & vbCrLf
        strSQL &= "ResolutionAction," & vbCrLf
        strSQL &= "ResolutionActionByEmail," & vbCrLf
        strSQL &= "ResolutionActionByName," & vbCrLf
        strSQL &= "ResolutionActionByPhonenumber," & vbCrLf
        strSQL &= "ResolutionActionByTitle," & vbCrLf
        strSQL &= "TrainingByEmail," & vbCrLf
        strSQL &= "TrainingByName," & vbCrLf
        strSQL &= "TrainingByPhonenumber," & vbCrLf
        strSQL &= "TrainingByTitle," & vbCrLf
        strSQL &= "TrainingCompleted," & vbCrLf
        strSQL &= "TrainingRequired," & vbCrLf
        strSQL &= "TrainingRequiredFor," & vbCrLf
        ' The last column has no trailing comma, so adding a column after it means adding a comma
        ' here.
        strSQL &= "WhatHappened" & vbCrLf
        ' Only the SafetyEvent table is read, so all column names resolve against it without a
        ' table prefix.
        strSQL &= "FROM SafetyEvent" & vbCrLf
        ' CStr of a Long gives plain digits, with a leading minus for negatives, so the WHERE
        ' clause compares the key numerically.
        strSQL = strSQL & "WHERE SafetyEvent.SafetyEventID=" & CStr(dbSafetyEventID) & vbCrLf
        Return strSQL
    End Function
#End Region

#Region "CopyFrom() Copy values from a dcSafetyEvent instance"
    ''' <summary>
    ''' Copies every field from a dcSafetyEvent through its public properties straight into this
    ''' instance's Value members. Because the setters are bypassed, HasChanged is not set and no
    ''' event fires, so a following SaveToDatabase returns NoChangesNothingSaved unless something
    ''' else marks the instance dirty. The key is copied too, so a later save or delete targets the
    ''' source's row.
    ''' </summary>
    Public Sub CopyFrom(ByRef SafetyEvent As dcSafetyEvent)
        mSafetyEventID.Value = SafetyEvent.SafetyEventID
        mSafetyAreaID.Value = SafetyEvent.SafetyAreaID
        mSafetyCategoryID.Value = SafetyEvent.SafetyCategoryID
        mDateOfEvent.Value = SafetyEvent.DateOfEvent
        ' CBool turns whatever the source property returns for each flag into a Boolean before it
        ' is stored.
        mDay.Value = CBool(SafetyEvent.Day)
        mFall.Value = CBool(SafetyEvent.Fall)
        ' Copies the source's stamp as well, so a later save or delete compares the row against
        ' the source's LastUpdated, not against a value this instance read itself.
        mLastUpdated.Value = SafetyEvent.LastUpdated
        mLastUpdatedBy.Value = SafetyEvent.LastUpdatedBy
        mLikelihood.Value = SafetyEvent.Likelihood
        mNight.Value = CBool(SafetyEvent.Night)
        mSeverity.Value = SafetyEvent.Severity
        mSpring.Value = CBool(SafetyEvent.Spring)
        mSummer.Value = CBool(SafetyEvent.Summer)
        mWinter.Value = CBool(SafetyEvent.Winter)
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
#End Region

End Class
