''' <summary>
''' Holds one row of the IEPAudit table in memory and moves it to and from an ADO connection,
''' keeping each column in a cDBStatusLong, cDBStatusDate or cDBStatusString wrapper.
''' ReadFromDatabase builds a single-row SELECT by key and passes the recordset to
''' ReadFromADORecordset, which maps Null columns to NEW_RECORD, DateTime.MinValue or an empty
''' string. SaveToDatabase maps those values back to Null, adds a row when the key finds none, and
''' stamps LastUpdated and LastUpdatedBy. Public setters raise the shared mClassDataHasChanged flag
''' through HasChanged, which reads, completed saves and deletes clear, and a public getter whose
''' wrapper Source is still Initial triggers a full read first when the key is above zero. Save and
''' delete compare the stored LastUpdated with the one held here and raise LastUpdatedMismatch so a
''' handler can cancel, and every database method opens its recordset on the connection given to the
''' constructor, so it must be open when they run.
''' </summary>
Public Class dcIEPAudit
    ' dcIEPAudit data class

    Public Event LastUpdatedMismatch(ByRef cancel As Boolean)
    ''' <summary>
    ''' Raises LastUpdatedMismatch with the caller's flag passed by reference, so a handler that
    ''' sets it to True hands the cancel back to SaveToDatabase or DeleteFromDatabase; with no
    ''' handler attached it keeps the False both callers pass in, and the operation goes ahead.
    ''' </summary>
    Private Sub CauseLastUpdatedMismatchEvent(ByRef cancelUpdate As Boolean)
        RaiseEvent LastUpdatedMismatch(cancelUpdate)
    End Sub

    ''' <summary>
    ''' Raised only when HasChanged actually switches, carrying the new state; further edits while
    ''' the object is already marked changed raise nothing.
    ''' </summary>
    Public Event ClassDataChanged(ByVal status As Boolean)
    Private Sub CauseClassDataChangedEvent()
        ' Passes mClassDataHasChanged as read at raise time, which the HasChanged setter has
        ' already stored, so listeners receive the new state rather than the old one.
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    ' Declares

    Public Enum ReadStatus
        ''' <summary>
        ''' Returned when an exception reaches a Catch in the read path; a message box naming the
        ''' method has already been shown, and nothing is rethrown.
        ''' </summary>
        ReadFailed
        ''' <summary>
        ''' The query found no row; ReadFromADORecordset has reset every field to defaults and the
        ''' key to NEW_RECORD, so the object now behaves as unsaved.
        ''' </summary>
        NoRecord
        ''' <summary>
        ''' The current row was copied into every field and all wrappers share one read time.
        ''' </summary>
        RecordFound
    End Enum
    Public Enum SaveStatus
        ''' <summary>
        ''' An exception was caught during open, field writes or Update; HasChanged stays set so the
        ''' edits can be retried.
        ''' </summary>
        SaveFailed
        ''' <summary>
        ''' A LastUpdatedMismatch handler set the cancel flag; nothing was written and HasChanged
        ''' stays set.
        ''' </summary>
        SaveCanceled
        ''' <summary>
        ''' The key found no row, so AddNew created one and the automatic key was read back into
        ''' IEPAuditID.
        ''' </summary>
        NewRecordSave
        ''' <summary>
        ''' The row with the current key existed and was overwritten with every field held here.
        ''' </summary>
        ExistingRecordSave
        ''' <summary>
        ''' HasChanged was False, so the method returned before opening any recordset.
        ''' </summary>
        NoChangesNothingSaved
    End Enum

    ''' <summary>
    ''' Key value of an object not yet saved: the constructor and a NoRecord read set it, and
    ''' because getters only lazy-load for keys above zero, -1 never triggers a read.
    ''' ReadFromADORecordset also loads a Null IEPAreaID or IEPCategoryID as this value, and
    ''' SaveToDatabase writes it back as Null because it is not above zero.
    ''' </summary>
    Public Const NEW_RECORD As Integer = -1

    ' Common Database connection
    Friend dbConnection As ADODB.Connection

    ' Private data
    Private mClassDataHasChanged As Boolean
    ''' <summary>
    ''' Key of the row: NEW_RECORD until a save reads back the automatic value or a read finds the
    ''' row. Every SELECT, the lazy-load test in each getter and the save's choice between AddNew
    ''' and update all depend on it.
    ''' </summary>
    Private mIEPAuditID As cDBStatusLong
    ''' <summary>
    ''' A value of zero or below is saved as Null, and a Null column loads as NEW_RECORD, so -1 and
    ''' 0 both mean no area.
    ''' </summary>
    Private mIEPAreaID As cDBStatusLong
    ''' <summary>
    ''' Same Null rule as mIEPAreaID: a Null column reads as -1, and 0 or -1 both write back as
    ''' Null.
    ''' </summary>
    Private mIEPCategoryID As cDBStatusLong
    ''' <summary>
    ''' Required date: read and written with no Null mapping, so a Null column makes the read fail,
    ''' and DateTime.MinValue is written as it stands rather than as Null.
    ''' </summary>
    Private mDateOfAudit As cDBStatusDate
    ''' <summary>
    ''' mDay, mFall, mNight and the season fields are plain Longs read and written directly; none
    ''' has a Null mapping.
    ''' </summary>
    Private mDay As cDBStatusLong
    Private mFall As cDBStatusLong
    ''' <summary>
    ''' Stamp of the row as last read or saved; SaveToDatabase and DeleteFromDatabase compare it
    ''' with the stored column to detect a change made elsewhere since.
    ''' </summary>
    Private mLastUpdated As cDBStatusDate
    ''' <summary>
    ''' Replaced in the column on every save by the current user name, and not read back afterwards,
    ''' so the value held here can differ from the stored one until the next read.
    ''' </summary>
    Private mLastUpdatedBy As cDBStatusString
    ''' <summary>
    ''' Like mSeverity, no range is checked anywhere in this class; any Long is written as given.
    ''' </summary>
    Private mLikelihood As cDBStatusLong
    Private mNight As cDBStatusLong
    Private mSeverity As cDBStatusLong
    Private mSpring As cDBStatusLong
    Private mSummer As cDBStatusLong
    Private mWinter As cDBStatusLong
    ''' <summary>
    ''' Optional date: DateTime.MinValue means no date, written as Null, and a Null column loads
    ''' back as DateTime.MinValue.
    ''' </summary>
    Private mAuditClosed As cDBStatusDate
    ''' <summary>
    ''' Optional text: blank or whitespace-only values are saved as Null, and Null loads as an empty
    ''' string.
    ''' </summary>
    Private mAuditClosedBy As cDBStatusString
    ''' <summary>
    ''' Loaded only when the field's ActualSize is above zero, otherwise as an empty string; the
    ''' same ActualSize test is used for mAuditFindings, mOtherWitnesses, mPartiesInvolved,
    ''' mProcedureChange, mResolutionAction and mTrainingRequired.
    ''' </summary>
    Private mAuditDescription As cDBStatusString
    Private mAuditFindings As cDBStatusString
    Private mAuditLeaderEmail As cDBStatusString
    Private mAuditLeaderName As cDBStatusString
    Private mAuditLeaderPhonenumber As cDBStatusString
    Private mAuditLeaderTitle As cDBStatusString
    Private mAuditReviewedByEmail As cDBStatusString
    Private mAuditReviewedByName As cDBStatusString
    Private mAuditReviewedByPhonenumber As cDBStatusString
    Private mAuditReviewedByTitle As cDBStatusString
    ''' <summary>
    ''' Optional date with the same DateTime.MinValue-to-Null rule as mAuditClosed.
    ''' </summary>
    Private mAuditReviewedDate As cDBStatusDate
    Private mInvestigatorEmail As cDBStatusString
    Private mInvestigatorName As cDBStatusString
    Private mInvestigatorPhonenumber As cDBStatusString
    Private mInvestigatorTitle As cDBStatusString
    ''' <summary>
    ''' Optional date; DateTime.MinValue is saved as Null and Null reloads as DateTime.MinValue.
    ''' </summary>
    Private mManualDate As cDBStatusDate
    Private mManualRevisions As cDBStatusString
    Private mOtherWitnesses As cDBStatusString
    Private mPartiesInvolved As cDBStatusString
    Private mProcedureAddedTo As cDBStatusString
    Private mProcedureChange As cDBStatusString
    Private mProcedureRevisedBy As cDBStatusString
    Private mResolutionAction As cDBStatusString
    Private mResolutionActionByEmail As cDBStatusString
    Private mResolutionActionByName As cDBStatusString
    Private mResolutionActionByPhonenumber As cDBStatusString
    Private mResolutionActionByTitle As cDBStatusString
    Private mTrainingByEmail As cDBStatusString
    Private mTrainingByName As cDBStatusString
    Private mTrainingByPhonenumber As cDBStatusString
    Private mTrainingByTitle As cDBStatusString
    ''' <summary>
    ''' Optional date with the DateTime.MinValue-to-Null mapping in both directions.
    ''' </summary>
    Private mTrainingCompleted As cDBStatusDate
    Private mTrainingRequired As cDBStatusString
    Private mTrainingRequiredFor As cDBStatusString

    ' Methods:

    Public Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.New()

        ' Constructor

        mIEPAuditID = New cDBStatusLong
        mIEPAreaID = New cDBStatusLong
        mIEPCategoryID = New cDBStatusLong
        mDateOfAudit = New cDBStatusDate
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
        mAuditClosed = New cDBStatusDate
        mAuditClosedBy = New cDBStatusString
        mAuditDescription = New cDBStatusString
        mAuditFindings = New cDBStatusString
        mAuditLeaderEmail = New cDBStatusString
        mAuditLeaderName = New cDBStatusString
        mAuditLeaderPhonenumber = New cDBStatusString
        mAuditLeaderTitle = New cDBStatusString
        mAuditReviewedByEmail = New cDBStatusString
        mAuditReviewedByName = New cDBStatusString
        mAuditReviewedByPhonenumber = New cDBStatusString
        mAuditReviewedByTitle = New cDBStatusString
        mAuditReviewedDate = New cDBStatusDate
        mInvestigatorEmail = New cDBStatusString
        mInvestigatorName = New cDBStatusString
        mInvestigatorPhonenumber = New cDBStatusString
        mInvestigatorTitle = New cDBStatusString
        mManualDate = New cDBStatusDate
        mManualRevisions = New cDBStatusString
        mOtherWitnesses = New cDBStatusString
        mPartiesInvolved = New cDBStatusString
        mProcedureAddedTo = New cDBStatusString
        mProcedureChange = New cDBStatusString
        mProcedureRevisedBy = New cDBStatusString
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

        ' Stores the caller's connection object, not a copy, for every later read, save and
        ' delete; the key is then set to NEW_RECORD with a DateTime.MinValue read time, so getters
        ' skip lazy loading until a key above zero is set.
        dbConnection = dbCn

        ' Set new record status
        Me.mIEPAuditID(System.DateTime.MinValue) = NEW_RECORD

    End Sub
    ''' <summary>
    ''' Loads the row with the given key by opening a read-only recordset on the shared connection
    ''' and passing it to ReadFromADORecordset, whose status it returns. Errors in building or
    ''' opening the query are caught here; errors while copying fields are caught inside
    ''' ReadFromADORecordset. Whatever the outcome, HasChanged ends False, so the object reports no
    ''' pending edits afterwards even when the read failed and its values are partly or wholly
    ''' unchanged.
    ''' </summary>
    Public Function ReadFromDatabase(ByVal dbIEPAuditID As Long) As ReadStatus
        ' The read function goes throug 4 stages
        ' 1. Con_guration of classData properties that are called in this procedure
        ' 2. The ADO containers that execute and or retreive database values
        ' 3. Error routine
        ' 4. Storage of values in private variables

        ' Con_gure data object properties
        ' Obtain a record set object reference
        Dim iEPAuditRS As New ADODB.Recordset
        Dim readDate As Date

        ' The read-only lock holds nothing on the row, so another workstation may change it after
        ' this read; the LastUpdated comparison in SaveToDatabase and DeleteFromDatabase is what
        ' notices that.
        Try
            ' Do not lock records with this select
            iEPAuditRS.LockType = ADODB.LockTypeEnum.adLockReadOnly
            readDate = Now

            ' The key goes into the SELECT as a number; a key with no row yields an empty
            ' recordset, which ReadFromADORecordset reports as NoRecord rather than as an error.
            iEPAuditRS.Open(Me.SqlSELIEPAuditWithIEPAuditID(dbIEPAuditID), Me.dbConnection)

            ' Only the row the recordset is positioned on after Open is copied; the recordset is
            ' not moved.
            ReadFromDatabase = Me.ReadFromADORecordset(iEPAuditRS)

            ' Reached only when Open and the copy did not throw; an exception before this jumps
            ' straight to the Catch.
            iEPAuditRS.Close()

        Catch ex As Exception
            ReadFromDatabase = ReadStatus.ReadFailed
            ' The error is shown in a message box titled with the method name and not rethrown, so
            ' a caller learns of the failure only from the ReadFailed status.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcIEPAudit.ReadFromDatabase")
        End Try

        iEPAuditRS = Nothing
        ' ReadFromADORecordset already clears the flag, so this assignment is what clears it when
        ' Open itself threw and the copy never ran.
        HasChanged = False

    End Function
    ''' <summary>
    ''' Writes every field to the row for the current key, adding the row when none is found, and
    ''' returns which SaveStatus outcome happened. Before writing it compares the stored LastUpdated
    ''' with the value held here and lets a LastUpdatedMismatch handler cancel. Values are mapped
    ''' back to Null in the reverse of ReadFromADORecordset's rules, LastUpdated and LastUpdatedBy
    ''' are replaced, and after Update the key and stamp are read back so the object matches the
    ''' stored row.
    ''' </summary>
    Public Function SaveToDatabase() As SaveStatus

        ' This function works in 5 stages, they are as follows:
        ' 1. Con_guration of classData properties that are called in this procedure
        ' 2. The ADO containers that execute and or retreive database values
        ' 3. Error routine
        ' 4. Updating of local variables from instance variables
        ' 5. Assignment of private variables to the database

        ' Con_gure data object properties
        ' Obtain a record set object reference
        Dim iEPAuditRS As New ADODB.Recordset

        ' A clean object returns at once without touching the database, so values put in place by
        ' CopyFrom, which leaves HasChanged alone, are not saved until something marks a change.
        If Not Me.mClassDataHasChanged Then
            SaveToDatabase = SaveStatus.NoChangesNothingSaved
            ' Exit Function skips the HasChanged check and release at the end; no recordset has
            ' been opened at this point.
            Exit Function
        End If

        Try
            ' Open record set using SELECT SQL mIEPAuditID
            ' Leave this recordset open and available so the fields can be updated
            iEPAuditRS.LockType = ADODB.LockTypeEnum.adLockOptimistic
            ' A keyset cursor with optimistic locking gives an updatable recordset that locks the
            ' row only when Update runs, which is why the LastUpdated comparison below is the
            ' guard against concurrent edits.
            iEPAuditRS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            ' A key with no stored row, such as NEW_RECORD before the first save or the key of a
            ' deleted row, leaves the recordset at EOF.
            iEPAuditRS.Open(Me.SqlSELIEPAuditWithIEPAuditID(Me.mIEPAuditID.Value), Me.dbConnection)

            ' EOF means there is no stored row, so AddNew starts one and the assignments below
            ' fill it; otherwise the found row is edited in place.
            If iEPAuditRS.EOF Then
                iEPAuditRS.AddNew()
                SaveToDatabase = SaveStatus.NewRecordSave
            Else
                ' The key column is never assigned: an existing row keeps its key, and a new row's
                ' key is read back from the recordset after Update.
                SaveToDatabase = SaveStatus.ExistingRecordSave
            End If

            ' === LastUpdate mismatch section ===
            ' 1. Check to see if the record has been changed by another workstation
            '    If the record has changed, the LastUpdatedMismatch event is
            '    fired and the save operation is canceled
            ' 2. If the record has not been changed, then update the
            '    LastUpdated data field with a new value

            If Not IsDBNull(iEPAuditRS.Fields("LastUpdated").Value) Then
                ' Compares the held stamp with the stored one; a Null stored value skips the
                ' check. Example: this object read the row stamped 10:00 and another workstation
                ' saved it at 10:05, so 10:00 <> 10:05 and the event fires; if both hold 10:05 the
                ' save continues.
                If mLastUpdated.Value <> iEPAuditRS.Fields("LastUpdated").Value Then
                    ' Declared inside the block and never assigned before the event, so it starts
                    ' False on each save; with no handler, or one that leaves it False, the save
                    ' overwrites the other workstation's changes.
                    Dim cancelUpdate As Boolean
                    Me.CauseLastUpdatedMismatchEvent(cancelUpdate)
                    If cancelUpdate Then
                        ' Closing here releases the recordset on the cancel path; Exit Try then
                        ' jumps past End Try to the check that leaves HasChanged set.
                        iEPAuditRS.Close()
                        SaveToDatabase = SaveStatus.SaveCanceled
                        Exit Try
                    End If
                End If
            End If

            ' Assign the private date values to the database
            ' === Database update code ===
            If Me.mIEPAreaID.Value > 0 Then
                ' Only positive IDs are written: 0 from a NoRecord reset and NEW_RECORD from a
                ' Null read both store Null, so a missing area survives a load-and-save round
                ' trip.
                iEPAuditRS.Fields("IEPAreaID").Value = Me.mIEPAreaID.Value
            Else
                iEPAuditRS.Fields("IEPAreaID").Value = System.DBNull.Value
            End If
            If Me.mIEPCategoryID.Value > 0 Then
                ' Same rule as the area: -1 after reading Null goes back as Null rather than as
                ' -1.
                iEPAuditRS.Fields("IEPCategoryID").Value = Me.mIEPCategoryID.Value
            Else
                iEPAuditRS.Fields("IEPCategoryID").Value = System.DBNull.Value
            End If
            ' DateOfAudit and the Long fields that follow are written as they stand, with no
            ' mapping to Null; a Null the column cannot accept raises and ends the save as
            ' SaveFailed.
            iEPAuditRS.Fields("DateOfAudit").Value = Me.mDateOfAudit.Value
            iEPAuditRS.Fields("Day").Value = Me.mDay.Value
            iEPAuditRS.Fields("Fall").Value = Me.mFall.Value
            ' The time from this workstation's clock becomes the new stamp; it is read back after
            ' Update into mLastUpdated, which the next save or delete compares against.
            iEPAuditRS.Fields("LastUpdated").Value = Now
            iEPAuditRS.Fields("LastUpdatedBy").Value = _
              UCase(Mid(My.User.Name, InStr(My.User.Name, "\") + 1))
            ' Likelihood, Night, Severity and the season counts are copied unchanged; no range is
            ' enforced on save.
            iEPAuditRS.Fields("Likelihood").Value = Me.mLikelihood.Value
            iEPAuditRS.Fields("Night").Value = Me.mNight.Value
            iEPAuditRS.Fields("Severity").Value = Me.mSeverity.Value
            iEPAuditRS.Fields("Spring").Value = Me.mSpring.Value
            iEPAuditRS.Fields("Summer").Value = Me.mSummer.Value
            iEPAuditRS.Fields("Winter").Value = Me.mWinter.Value
            ' A DateTime.MinValue close date is stored as Null, the reverse of the read, which
            ' loads Null as DateTime.MinValue; any other date is stored as is.
            If Me.mAuditClosed.Value = System.DateTime.MinValue Then
                iEPAuditRS.Fields("AuditClosed").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("AuditClosed").Value = Me.mAuditClosed.Value
            End If
            ' Trim is used only for the test: "   " stores Null, while " a " is stored with its
            ' spaces kept.
            If Trim(Me.mAuditClosedBy.Value) = "" Then
                iEPAuditRS.Fields("AuditClosedBy").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("AuditClosedBy").Value = Me.mAuditClosedBy.Value
            End If
            ' Blank text is saved as Null here too, although the read side tests ActualSize rather
            ' than IsDBNull for this field.
            If Trim(Me.mAuditDescription.Value) = "" Then
                iEPAuditRS.Fields("AuditDescription").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("AuditDescription").Value = Me.mAuditDescription.Value
            End If
            If Trim(Me.mAuditFindings.Value) = "" Then
                iEPAuditRS.Fields("AuditFindings").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("AuditFindings").Value = Me.mAuditFindings.Value
            End If
            ' The leader, reviewer, investigator, resolution and training contact fields from here
            ' on follow the same blank-to-Null rule, each matched by an IsDBNull read that loads
            ' Null as an empty string.
            If Trim(Me.mAuditLeaderEmail.Value) = "" Then
                iEPAuditRS.Fields("AuditLeaderEmail").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("AuditLeaderEmail").Value = Me.mAuditLeaderEmail.Value
            End If
            If Trim(Me.mAuditLeaderName.Value) = "" Then
                iEPAuditRS.Fields("AuditLeaderName").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("AuditLeaderName").Value = Me.mAuditLeaderName.Value
            End If
            If Trim(Me.mAuditLeaderPhonenumber.Value) = "" Then
                iEPAuditRS.Fields("AuditLeaderPhonenumber").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("AuditLeaderPhonenumber").Value = Me.mAuditLeaderPhonenumber.Value
            End If
            If Trim(Me.mAuditLeaderTitle.Value) = "" Then
                iEPAuditRS.Fields("AuditLeaderTitle").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("AuditLeaderTitle").Value = Me.mAuditLeaderTitle.Value
            End If
            If Trim(Me.mAuditReviewedByEmail.Value) = "" Then
                iEPAuditRS.Fields("AuditReviewedByEmail").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("AuditReviewedByEmail").Value = Me.mAuditReviewedByEmail.Value
            End If
            If Trim(Me.mAuditReviewedByName.Value) = "" Then
                iEPAuditRS.Fields("AuditReviewedByName").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("AuditReviewedByName").Value = Me.mAuditReviewedByName.Value
            End If
            If Trim(Me.mAuditReviewedByPhonenumber.Value) = "" Then
                iEPAuditRS.Fields("AuditReviewedByPhonenumber").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("AuditReviewedByPhonenumber").Value = Me.mAuditReviewedByPhonenumber.Value
            End If
            If Trim(Me.mAuditReviewedByTitle.Value) = "" Then
                iEPAuditRS.Fields("AuditReviewedByTitle").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("AuditReviewedByTitle").Value = Me.mAuditReviewedByTitle.Value
            End If
            ' The reviewed date follows the DateTime.MinValue-to-Null rule of the close date.
            If Me.mAuditReviewedDate.Value = System.DateTime.MinValue Then
                iEPAuditRS.Fields("AuditReviewedDate").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("AuditReviewedDate").Value = Me.mAuditReviewedDate.Value
            End If
            If Trim(Me.mInvestigatorEmail.Value) = "" Then
                iEPAuditRS.Fields("InvestigatorEmail").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("InvestigatorEmail").Value = Me.mInvestigatorEmail.Value
            End If
            If Trim(Me.mInvestigatorName.Value) = "" Then
                iEPAuditRS.Fields("InvestigatorName").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("InvestigatorName").Value = Me.mInvestigatorName.Value
            End If
            If Trim(Me.mInvestigatorPhonenumber.Value) = "" Then
                iEPAuditRS.Fields("InvestigatorPhonenumber").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("InvestigatorPhonenumber").Value = Me.mInvestigatorPhonenumber.Value
            End If
            If Trim(Me.mInvestigatorTitle.Value) = "" Then
                iEPAuditRS.Fields("InvestigatorTitle").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("InvestigatorTitle").Value = Me.mInvestigatorTitle.Value
            End If
            ' DateTime.MinValue manual date stored as Null; any real date is stored unchanged.
            If Me.mManualDate.Value = System.DateTime.MinValue Then
                iEPAuditRS.Fields("ManualDate").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("ManualDate").Value = Me.mManualDate.Value
            End If
            If Trim(Me.mManualRevisions.Value) = "" Then
                iEPAuditRS.Fields("ManualRevisions").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("ManualRevisions").Value = Me.mManualRevisions.Value
            End If
            ' Read back by ActualSize, so a blank value saved here as Null returns as an empty
            ' string.
            If Trim(Me.mOtherWitnesses.Value) = "" Then
                iEPAuditRS.Fields("OtherWitnesses").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("OtherWitnesses").Value = Me.mOtherWitnesses.Value
            End If
            If Trim(Me.mPartiesInvolved.Value) = "" Then
                iEPAuditRS.Fields("PartiesInvolved").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("PartiesInvolved").Value = Me.mPartiesInvolved.Value
            End If
            If Trim(Me.mProcedureAddedTo.Value) = "" Then
                iEPAuditRS.Fields("ProcedureAddedTo").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("ProcedureAddedTo").Value = Me.mProcedureAddedTo.Value
            End If
            If Trim(Me.mProcedureChange.Value) = "" Then
                iEPAuditRS.Fields("ProcedureChange").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("ProcedureChange").Value = Me.mProcedureChange.Value
            End If
            If Trim(Me.mProcedureRevisedBy.Value) = "" Then
                iEPAuditRS.Fields("ProcedureRevisedBy").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("ProcedureRevisedBy").Value = Me.mProcedureRevisedBy.Value
            End If
            If Trim(Me.mResolutionAction.Value) = "" Then
                iEPAuditRS.Fields("ResolutionAction").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("ResolutionAction").Value = Me.mResolutionAction.Value
            End If
            If Trim(Me.mResolutionActionByEmail.Value) = "" Then
                iEPAuditRS.Fields("ResolutionActionByEmail").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("ResolutionActionByEmail").Value = Me.mResolutionActionByEmail.Value
            End If
            If Trim(Me.mResolutionActionByName.Value) = "" Then
                iEPAuditRS.Fields("ResolutionActionByName").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("ResolutionActionByName").Value = Me.mResolutionActionByName.Value
            End If
            If Trim(Me.mResolutionActionByPhonenumber.Value) = "" Then
                iEPAuditRS.Fields("ResolutionActionByPhonenumber").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("ResolutionActionByPhonenumber").Value = Me.mResolutionActionByPhonenumber.Value
            End If
            If Trim(Me.mResolutionActionByTitle.Value) = "" Then
                iEPAuditRS.Fields("ResolutionActionByTitle").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("ResolutionActionByTitle").Value = Me.mResolutionActionByTitle.Value
            End If
            If Trim(Me.mTrainingByEmail.Value) = "" Then
                iEPAuditRS.Fields("TrainingByEmail").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("TrainingByEmail").Value = Me.mTrainingByEmail.Value
            End If
            If Trim(Me.mTrainingByName.Value) = "" Then
                iEPAuditRS.Fields("TrainingByName").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("TrainingByName").Value = Me.mTrainingByName.Value
            End If
            If Trim(Me.mTrainingByPhonenumber.Value) = "" Then
                iEPAuditRS.Fields("TrainingByPhonenumber").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("TrainingByPhonenumber").Value = Me.mTrainingByPhonenumber.Value
            End If
            If Trim(Me.mTrainingByTitle.Value) = "" Then
                iEPAuditRS.Fields("TrainingByTitle").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("TrainingByTitle").Value = Me.mTrainingByTitle.Value
            End If
            ' The completed date uses the same DateTime.MinValue-to-Null mapping as the other
            ' optional dates.
            If Me.mTrainingCompleted.Value = System.DateTime.MinValue Then
                iEPAuditRS.Fields("TrainingCompleted").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("TrainingCompleted").Value = Me.mTrainingCompleted.Value
            End If
            ' Whitespace-only training text becomes Null; on reading it is gated by ActualSize.
            If Trim(Me.mTrainingRequired.Value) = "" Then
                iEPAuditRS.Fields("TrainingRequired").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("TrainingRequired").Value = Me.mTrainingRequired.Value
            End If
            If Trim(Me.mTrainingRequiredFor.Value) = "" Then
                iEPAuditRS.Fields("TrainingRequiredFor").Value = System.DBNull.Value
            Else
                iEPAuditRS.Fields("TrainingRequiredFor").Value = Me.mTrainingRequiredFor.Value
            End If

            ' === Update the record and mark the database status ===
            iEPAuditRS.Update()

            ' One timestamp, taken after Update, is given to every wrapper so all fields share a
            ' single last-read time; it is no earlier than the LastUpdated value written before
            ' Update.
            Dim saveTime As Date
            saveTime = Now

            ' mIEPAuditID is not in this list; it receives saveTime through the indexed assignment
            ' that reads back the key below.
            Me.mIEPAreaID.LastReadFromDatabase = saveTime
            Me.mIEPCategoryID.LastReadFromDatabase = saveTime
            Me.mDateOfAudit.LastReadFromDatabase = saveTime
            Me.mDay.LastReadFromDatabase = saveTime
            Me.mFall.LastReadFromDatabase = saveTime
            Me.mLastUpdated.LastReadFromDatabase = saveTime
            Me.mLastUpdatedBy.LastReadFromDatabase = saveTime
            Me.mLikelihood.LastReadFromDatabase = saveTime
            Me.mNight.LastReadFromDatabase = saveTime
            Me.mSeverity.LastReadFromDatabase = saveTime
            Me.mSpring.LastReadFromDatabase = saveTime
            Me.mSummer.LastReadFromDatabase = saveTime
            Me.mWinter.LastReadFromDatabase = saveTime
            Me.mAuditClosed.LastReadFromDatabase = saveTime
            Me.mAuditClosedBy.LastReadFromDatabase = saveTime
            Me.mAuditDescription.LastReadFromDatabase = saveTime
            Me.mAuditFindings.LastReadFromDatabase = saveTime
            Me.mAuditLeaderEmail.LastReadFromDatabase = saveTime
            Me.mAuditLeaderName.LastReadFromDatabase = saveTime
            Me.mAuditLeaderPhonenumber.LastReadFromDatabase = saveTime
            Me.mAuditLeaderTitle.LastReadFromDatabase = saveTime
            Me.mAuditReviewedByEmail.LastReadFromDatabase = saveTime
            Me.mAuditReviewedByName.LastReadFromDatabase = saveTime
            Me.mAuditReviewedByPhonenumber.LastReadFromDatabase = saveTime
            Me.mAuditReviewedByTitle.LastReadFromDatabase = saveTime
            Me.mAuditReviewedDate.LastReadFromDatabase = saveTime
            Me.mInvestigatorEmail.LastReadFromDatabase = saveTime
            Me.mInvestigatorName.LastReadFromDatabase = saveTime
            Me.mInvestigatorPhonenumber.LastReadFromDatabase = saveTime
            Me.mInvestigatorTitle.LastReadFromDatabase = saveTime
            Me.mManualDate.LastReadFromDatabase = saveTime
            Me.mManualRevisions.LastReadFromDatabase = saveTime
            Me.mOtherWitnesses.LastReadFromDatabase = saveTime
            Me.mPartiesInvolved.LastReadFromDatabase = saveTime
            Me.mProcedureAddedTo.LastReadFromDatabase = saveTime
            Me.mProcedureChange.LastReadFromDatabase = saveTime
            Me.mProcedureRevisedBy.LastReadFromDatabase = saveTime
            Me.mResolutionAction.LastReadFromDatabase = saveTime
            Me.mResolutionActionByEmail.LastReadFromDatabase = saveTime
            Me.mResolutionActionByName.LastReadFromDatabase = saveTime
            Me.mResolutionActionByPhonenumber.LastReadFromDatabase = saveTime
            Me.mResolutionActionByTitle.LastReadFromDatabase = saveTime
            Me.mTrainingByEmail.LastReadFromDatabase = saveTime
            Me.mTrainingByName.LastReadFromDatabase = saveTime
            Me.mTrainingByPhonenumber.LastReadFromDatabase = saveTime
            Me.mTrainingByTitle.LastReadFromDatabase = saveTime
            Me.mTrainingCompleted.LastReadFromDatabase = saveTime
            Me.mTrainingRequired.LastReadFromDatabase = saveTime
            Me.mTrainingRequiredFor.LastReadFromDatabase = saveTime
            ' Retrieve the automatic key value on new inserts into the database
            Me.mIEPAuditID(saveTime) = iEPAuditRS.Fields("IEPAuditID").Value
            ' Return the time of the update
            Me.mLastUpdated(saveTime) = iEPAuditRS.Fields("LastUpdated").Value
            ' Disconnect from the database
            iEPAuditRS.Close()
        Catch ex As Exception
            ' Any ADO or conversion error during open, field writes or Update lands here;
            ' SaveFailed makes the final check keep HasChanged set, and the message box is titled
            ' with the method name.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcIEPAudit.SaveToDatabase")
            SaveToDatabase = SaveStatus.SaveFailed
        End Try

        ' HasChanged is cleared after a save. SaveCanceled and SaveFailed, where nothing was
        ' written, leave it set, so the edits can still be saved later.
        If SaveToDatabase <> SaveStatus.SaveFailed And SaveToDatabase <> SaveStatus.SaveCanceled Then
            Me.HasChanged = False
        End If

        ' Drops this method's reference on every path except the early NoChangesNothingSaved
        ' return, which leaves before the recordset was used.
        iEPAuditRS = Nothing

    End Function
    ''' <summary>
    ''' Deletes the row for the current key after the same LastUpdated check as a save, returning
    ''' True when the row is gone or was never there and False when a handler cancels or an error is
    ''' caught. HasChanged is cleared on every outcome, while the field values and key held here are
    ''' kept.
    ''' </summary>
    Public Function DeleteFromDatabase() As Boolean
        ' Deletes the current record from the database

        Dim iEPAuditRS As New ADODB.Recordset

        Try
            ' Open record set using SELECT SQL mIEPAuditID
            iEPAuditRS.LockType = ADODB.LockTypeEnum.adLockOptimistic
            iEPAuditRS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            ' Opened updatable with a keyset cursor because Delete needs a cursor that allows
            ' changes.
            iEPAuditRS.Open(Me.SqlSELIEPAuditWithIEPAuditID(Me.mIEPAuditID.Value), Me.dbConnection)

            ' No row for the key, for example an unsaved object still holding NEW_RECORD, is
            ' treated as already deleted and returns True.
            If Not iEPAuditRS.EOF Then
                ' === LastUpdate mismatch section ===
                ' 1. Check to see if the record has been changed by another workstation
                '    If the record has changed, the LastUpdatedMismatch event is
                '    fired and the delete operation is cancelled
                If Not IsDBNull(iEPAuditRS.Fields("LastUpdated").Value) Then
                    ' Same stamp comparison as in SaveToDatabase; here it stops the removal of a
                    ' row that was changed elsewhere after this object read it, if a handler asks.
                    If mLastUpdated.Value <> iEPAuditRS.Fields("LastUpdated").Value Then
                        Dim cancelUpdate As Boolean
                        Me.CauseLastUpdatedMismatchEvent(cancelUpdate)
                        If cancelUpdate Then
                            ' A cancel closes the recordset and returns False; Exit Try then skips
                            ' the Close after the If, which would raise on a recordset already
                            ' closed.
                            iEPAuditRS.Close()
                            DeleteFromDatabase = False
                            Exit Try
                        End If
                    End If
                End If
                ' === Delete parent record ===
                iEPAuditRS.Delete(ADODB.AffectEnum.adAffectCurrent)
                ' adAffectCurrent removes only the row the cursor is on, the one matched by the
                ' key.
                DeleteFromDatabase = True
            Else
                DeleteFromDatabase = True
            End If
            ' Disconnect from the database
            iEPAuditRS.Close()
        Catch ex As Exception
            ' The message box here has no caption or critical icon, unlike the read and save; the
            ' result is False.
            MsgBox(ex.Message)
            DeleteFromDatabase = False
        End Try

        ' Cleared even when the delete was cancelled or failed, unlike SaveToDatabase. After a
        ' successful delete the object still holds the old key, so a later save with new edits
        ' finds no row and adds one with a new automatic key.
        HasChanged = False

        iEPAuditRS = Nothing

    End Function
    ''' <summary>
    ''' Copies the current row of an open recordset into every field, stamping all of them with one
    ''' read time, and returns RecordFound, NoRecord or ReadFailed. It does not move, close or
    ''' release the recordset, which stays the caller's to manage, so a loop over a multi-row
    ''' recordset can fill one object per row. Required columns are read directly, while optional
    ''' ones map Null to NEW_RECORD, DateTime.MinValue or an empty string, the values SaveToDatabase
    ''' maps back to Null.
    ''' </summary>
    Public Function ReadFromADORecordset(ByRef iEPAuditRS As ADODB.Recordset) As ReadStatus
        ' This function assumes the recordset is open, in a read position with data to read in it.

        Dim readDateTime As Date
        ' An exception partway through, such as a Null in a column read without a check, leaves
        ' the fields before it already updated and those after it unchanged, and the status
        ' becomes ReadFailed.
        Try
            If Not iEPAuditRS.EOF Then
                ' One Now value is taken for the whole row so every wrapper records the same read
                ' time.
                readDateTime = Now()
                ' Set before the fields are copied; if a field throws, the Catch overwrites it
                ' with ReadFailed.
                ReadFromADORecordset = ReadStatus.RecordFound
                ' === IEPAudit table ===
                mIEPAuditID(readDateTime) = iEPAuditRS.Fields("IEPAuditID").Value
                ' A Null area loads as NEW_RECORD (-1), which the getter returns unchanged and
                ' which a save writes back as Null.
                If Not IsDBNull(iEPAuditRS.Fields("IEPAreaID").Value) Then
                    mIEPAreaID(readDateTime) = iEPAuditRS.Fields("IEPAreaID").Value
                Else
                    mIEPAreaID(readDateTime) = NEW_RECORD
                End If
                ' A Null category also loads as -1 and saves back as Null.
                If Not IsDBNull(iEPAuditRS.Fields("IEPCategoryID").Value) Then
                    mIEPCategoryID(readDateTime) = iEPAuditRS.Fields("IEPCategoryID").Value
                Else
                    mIEPCategoryID(readDateTime) = NEW_RECORD
                End If
                ' The eleven columns from DateOfAudit to Winter are read with no Null check, so a
                ' Null in any of them raises and ends the read as ReadFailed.
                mDateOfAudit(readDateTime) = iEPAuditRS.Fields("DateOfAudit").Value
                mDay(readDateTime) = iEPAuditRS.Fields("Day").Value
                mFall(readDateTime) = iEPAuditRS.Fields("Fall").Value
                ' The stamp loaded here is the one the next save or delete compares with the
                ' stored column.
                mLastUpdated(readDateTime) = iEPAuditRS.Fields("LastUpdated").Value
                mLastUpdatedBy(readDateTime) = iEPAuditRS.Fields("LastUpdatedBy").Value
                mLikelihood(readDateTime) = iEPAuditRS.Fields("Likelihood").Value
                mNight(readDateTime) = iEPAuditRS.Fields("Night").Value
                mSeverity(readDateTime) = iEPAuditRS.Fields("Severity").Value
                mSpring(readDateTime) = iEPAuditRS.Fields("Spring").Value
                mSummer(readDateTime) = iEPAuditRS.Fields("Summer").Value
                mWinter(readDateTime) = iEPAuditRS.Fields("Winter").Value
                ' A Null close date loads as DateTime.MinValue, which a save turns back into Null.
                If Not IsDBNull(iEPAuditRS.Fields("AuditClosed").Value) Then
                    mAuditClosed(readDateTime) = iEPAuditRS.Fields("AuditClosed").Value
                Else
                    mAuditClosed(readDateTime) = System.DateTime.MinValue
                End If
                ' Null text becomes an empty string, which a save turns back into Null because it
                ' trims to blank.
                If Not IsDBNull(iEPAuditRS.Fields("AuditClosedBy").Value) Then
                    mAuditClosedBy(readDateTime) = iEPAuditRS.Fields("AuditClosedBy").Value
                Else
                    mAuditClosedBy(readDateTime) = ""
                End If
                ' Gated on ActualSize rather than IsDBNull: only a value the provider reports as
                ' longer than zero is read; anything else loads as an empty string.
                If iEPAuditRS.Fields("AuditDescription").ActualSize > 0 Then
                    mAuditDescription(readDateTime) = iEPAuditRS.Fields("AuditDescription").Value
                Else
                    mAuditDescription(readDateTime) = ""
                End If
                If iEPAuditRS.Fields("AuditFindings").ActualSize > 0 Then
                    mAuditFindings(readDateTime) = iEPAuditRS.Fields("AuditFindings").Value
                Else
                    mAuditFindings(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("AuditLeaderEmail").Value) Then
                    mAuditLeaderEmail(readDateTime) = iEPAuditRS.Fields("AuditLeaderEmail").Value
                Else
                    mAuditLeaderEmail(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("AuditLeaderName").Value) Then
                    mAuditLeaderName(readDateTime) = iEPAuditRS.Fields("AuditLeaderName").Value
                Else
                    mAuditLeaderName(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("AuditLeaderPhonenumber").Value) Then
                    mAuditLeaderPhonenumber(readDateTime) = iEPAuditRS.Fields("AuditLeaderPhonenumber").Value
                Else
                    mAuditLeaderPhonenumber(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("AuditLeaderTitle").Value) Then
                    mAuditLeaderTitle(readDateTime) = iEPAuditRS.Fields("AuditLeaderTitle").Value
                Else
                    mAuditLeaderTitle(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("AuditReviewedByEmail").Value) Then
                    mAuditReviewedByEmail(readDateTime) = iEPAuditRS.Fields("AuditReviewedByEmail").Value
                Else
                    mAuditReviewedByEmail(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("AuditReviewedByName").Value) Then
                    mAuditReviewedByName(readDateTime) = iEPAuditRS.Fields("AuditReviewedByName").Value
                Else
                    mAuditReviewedByName(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("AuditReviewedByPhonenumber").Value) Then
                    mAuditReviewedByPhonenumber(readDateTime) = iEPAuditRS.Fields("AuditReviewedByPhonenumber").Value
                Else
                    mAuditReviewedByPhonenumber(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("AuditReviewedByTitle").Value) Then
                    mAuditReviewedByTitle(readDateTime) = iEPAuditRS.Fields("AuditReviewedByTitle").Value
                Else
                    mAuditReviewedByTitle(readDateTime) = ""
                End If
                ' Null reviewed date becomes DateTime.MinValue, mirrored on save.
                If Not IsDBNull(iEPAuditRS.Fields("AuditReviewedDate").Value) Then
                    mAuditReviewedDate(readDateTime) = iEPAuditRS.Fields("AuditReviewedDate").Value
                Else
                    mAuditReviewedDate(readDateTime) = System.DateTime.MinValue
                End If
                If Not IsDBNull(iEPAuditRS.Fields("InvestigatorEmail").Value) Then
                    mInvestigatorEmail(readDateTime) = iEPAuditRS.Fields("InvestigatorEmail").Value
                Else
                    mInvestigatorEmail(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("InvestigatorName").Value) Then
                    mInvestigatorName(readDateTime) = iEPAuditRS.Fields("InvestigatorName").Value
                Else
                    mInvestigatorName(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("InvestigatorPhonenumber").Value) Then
                    mInvestigatorPhonenumber(readDateTime) = iEPAuditRS.Fields("InvestigatorPhonenumber").Value
                Else
                    mInvestigatorPhonenumber(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("InvestigatorTitle").Value) Then
                    mInvestigatorTitle(readDateTime) = iEPAuditRS.Fields("InvestigatorTitle").Value
                Else
                    mInvestigatorTitle(readDateTime) = ""
                End If
                ' Null manual date loads as DateTime.MinValue.
                If Not IsDBNull(iEPAuditRS.Fields("ManualDate").Value) Then
                    mManualDate(readDateTime) = iEPAuditRS.Fields("ManualDate").Value
                Else
                    mManualDate(readDateTime) = System.DateTime.MinValue
                End If
                If Not IsDBNull(iEPAuditRS.Fields("ManualRevisions").Value) Then
                    mManualRevisions(readDateTime) = iEPAuditRS.Fields("ManualRevisions").Value
                Else
                    mManualRevisions(readDateTime) = ""
                End If
                ' Another ActualSize-gated field; a size of zero or less yields an empty string.
                If iEPAuditRS.Fields("OtherWitnesses").ActualSize > 0 Then
                    mOtherWitnesses(readDateTime) = iEPAuditRS.Fields("OtherWitnesses").Value
                Else
                    mOtherWitnesses(readDateTime) = ""
                End If
                If iEPAuditRS.Fields("PartiesInvolved").ActualSize > 0 Then
                    mPartiesInvolved(readDateTime) = iEPAuditRS.Fields("PartiesInvolved").Value
                Else
                    mPartiesInvolved(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("ProcedureAddedTo").Value) Then
                    mProcedureAddedTo(readDateTime) = iEPAuditRS.Fields("ProcedureAddedTo").Value
                Else
                    mProcedureAddedTo(readDateTime) = ""
                End If
                If iEPAuditRS.Fields("ProcedureChange").ActualSize > 0 Then
                    mProcedureChange(readDateTime) = iEPAuditRS.Fields("ProcedureChange").Value
                Else
                    mProcedureChange(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("ProcedureRevisedBy").Value) Then
                    mProcedureRevisedBy(readDateTime) = iEPAuditRS.Fields("ProcedureRevisedBy").Value
                Else
                    mProcedureRevisedBy(readDateTime) = ""
                End If
                If iEPAuditRS.Fields("ResolutionAction").ActualSize > 0 Then
                    mResolutionAction(readDateTime) = iEPAuditRS.Fields("ResolutionAction").Value
                Else
                    mResolutionAction(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("ResolutionActionByEmail").Value) Then
                    mResolutionActionByEmail(readDateTime) = iEPAuditRS.Fields("ResolutionActionByEmail").Value
                Else
                    mResolutionActionByEmail(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("ResolutionActionByName").Value) Then
                    mResolutionActionByName(readDateTime) = iEPAuditRS.Fields("ResolutionActionByName").Value
                Else
                    mResolutionActionByName(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("ResolutionActionByPhonenumber").Value) Then
                    mResolutionActionByPhonenumber(readDateTime) = iEPAuditRS.Fields("ResolutionActionByPhonenumber").Value
                Else
                    mResolutionActionByPhonenumber(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("ResolutionActionByTitle").Value) Then
                    mResolutionActionByTitle(readDateTime) = iEPAuditRS.Fields("ResolutionActionByTitle").Value
                Else
                    mResolutionActionByTitle(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("TrainingByEmail").Value) Then
                    mTrainingByEmail(readDateTime) = iEPAuditRS.Fields("TrainingByEmail").Value
                Else
                    mTrainingByEmail(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("TrainingByName").Value) Then
                    mTrainingByName(readDateTime) = iEPAuditRS.Fields("TrainingByName").Value
                Else
                    mTrainingByName(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("TrainingByPhonenumber").Value) Then
                    mTrainingByPhonenumber(readDateTime) = iEPAuditRS.Fields("TrainingByPhonenumber").Value
                Else
                    mTrainingByPhonenumber(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("TrainingByTitle").Value) Then
                    mTrainingByTitle(readDateTime) = iEPAuditRS.Fields("TrainingByTitle").Value
                Else
                    mTrainingByTitle(readDateTime) = ""
                End If
                ' Null completion date loads as DateTime.MinValue and saves back as Null.
                If Not IsDBNull(iEPAuditRS.Fields("TrainingCompleted").Value) Then
                    mTrainingCompleted(readDateTime) = iEPAuditRS.Fields("TrainingCompleted").Value
                Else
                    mTrainingCompleted(readDateTime) = System.DateTime.MinValue
                End If
                ' ActualSize gate again, as for the other six fields read this way.
                If iEPAuditRS.Fields("TrainingRequired").ActualSize > 0 Then
                    mTrainingRequired(readDateTime) = iEPAuditRS.Fields("TrainingRequired").Value
                Else
                    mTrainingRequired(readDateTime) = ""
                End If
                If Not IsDBNull(iEPAuditRS.Fields("TrainingRequiredFor").Value) Then
                    mTrainingRequiredFor(readDateTime) = iEPAuditRS.Fields("TrainingRequiredFor").Value
                Else
                    mTrainingRequiredFor(readDateTime) = ""
                End If
            Else
                ' With no current row every field is reset so values from an earlier record do not
                ' linger: the key becomes NEW_RECORD with a DateTime.MinValue read time, numbers
                ' 0, dates DateTime.MinValue and text empty.
                ReadFromADORecordset = ReadStatus.NoRecord

                ' Example: ReadFromDatabase(42) with no such row ends here with IEPAuditID -1, so
                ' a later save adds a new row and gets a new key rather than recreating 42.
                mIEPAuditID(System.DateTime.MinValue) = NEW_RECORD
                mIEPAuditID.TimeLastReadFromDatabase = System.DateTime.MinValue
                ' The area and category reset to 0 here but to NEW_RECORD after a Null read; both
                ' are at most zero, so both save as Null.
                mIEPAreaID(System.DateTime.MinValue) = 0
                mIEPCategoryID(System.DateTime.MinValue) = 0
                mDateOfAudit(System.DateTime.MinValue) = System.DateTime.MinValue
                mDay(System.DateTime.MinValue) = 0
                mFall(System.DateTime.MinValue) = 0
                ' LastUpdated starts at DateTime.MinValue, and a stored Null stamp skips the
                ' mismatch check, so the first save of a new row never raises LastUpdatedMismatch
                ' on that account.
                mLastUpdated(System.DateTime.MinValue) = System.DateTime.MinValue
                mLastUpdatedBy(System.DateTime.MinValue) = ""
                mLikelihood(System.DateTime.MinValue) = 0
                mNight(System.DateTime.MinValue) = 0
                mSeverity(System.DateTime.MinValue) = 0
                mSpring(System.DateTime.MinValue) = 0
                mSummer(System.DateTime.MinValue) = 0
                mWinter(System.DateTime.MinValue) = 0
                mAuditClosed(System.DateTime.MinValue) = System.DateTime.MinValue
                mAuditClosedBy(System.DateTime.MinValue) = ""
                mAuditDescription(System.DateTime.MinValue) = ""
                mAuditFindings(System.DateTime.MinValue) = ""
                mAuditLeaderEmail(System.DateTime.MinValue) = ""
                mAuditLeaderName(System.DateTime.MinValue) = ""
                mAuditLeaderPhonenumber(System.DateTime.MinValue) = ""
                mAuditLeaderTitle(System.DateTime.MinValue) = ""
                mAuditReviewedByEmail(System.DateTime.MinValue) = ""
                mAuditReviewedByName(System.DateTime.MinValue) = ""
                mAuditReviewedByPhonenumber(System.DateTime.MinValue) = ""
                mAuditReviewedByTitle(System.DateTime.MinValue) = ""
                mAuditReviewedDate(System.DateTime.MinValue) = System.DateTime.MinValue
                mInvestigatorEmail(System.DateTime.MinValue) = ""
                mInvestigatorName(System.DateTime.MinValue) = ""
                mInvestigatorPhonenumber(System.DateTime.MinValue) = ""
                mInvestigatorTitle(System.DateTime.MinValue) = ""
                mManualDate(System.DateTime.MinValue) = System.DateTime.MinValue
                mManualRevisions(System.DateTime.MinValue) = ""
                mOtherWitnesses(System.DateTime.MinValue) = ""
                mPartiesInvolved(System.DateTime.MinValue) = ""
                mProcedureAddedTo(System.DateTime.MinValue) = ""
                mProcedureChange(System.DateTime.MinValue) = ""
                mProcedureRevisedBy(System.DateTime.MinValue) = ""
                mResolutionAction(System.DateTime.MinValue) = ""
                mResolutionActionByEmail(System.DateTime.MinValue) = ""
                mResolutionActionByName(System.DateTime.MinValue) = ""
                mResolutionActionByPhonenumber(System.DateTime.MinValue) = ""
                mResolutionActionByTitle(System.DateTime.MinValue) = ""
                mTrainingByEmail(System.DateTime.MinValue) = ""
                mTrainingByName(System.DateTime.MinValue) = ""
                mTrainingByPhonenumber(System.DateTime.MinValue) = ""
                mTrainingByTitle(System.DateTime.MinValue) = ""
                mTrainingCompleted(System.DateTime.MinValue) = System.DateTime.MinValue
                mTrainingRequired(System.DateTime.MinValue) = ""
                mTrainingRequiredFor(System.DateTime.MinValue) = ""
            End If
        Catch ex As Exception
            ' Any exception from the EOF test or the field copies ends here with ReadFailed and a
            ' message box titled with the method name.
            ReadFromADORecordset = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcIEPAudit.ReadFromADORecordset")
        End Try

        ' Cleared on every path, so an object just filled from a row, reset to defaults or left
        ' partly filled by an error reports no pending changes.
        HasChanged = False
    End Function

    ''' <summary>
    ''' Change flag shared by every setter and cleared by reads, completed saves and deletes. Being
    ''' Overridable, calls made from inside this class also reach a subclass's override.
    ''' </summary>
    Public Overridable Property HasChanged() As Boolean
        Get
            HasChanged = mClassDataHasChanged
        End Get
        Set(ByVal value As Boolean)
            ' Setting the current value returns at once, so ClassDataChanged fires only on a real
            ' switch: editing Day and then Severity on a clean object raises it once, with True.
            If mClassDataHasChanged = value Then Exit Property
            ' The field is stored before the event is raised, so handlers that read HasChanged see
            ' the new value.
            mClassDataHasChanged = value
            ' === DataChanged event ===
            ' Signals that data has been changed, but changes have not been
            ' written to the database
            Me.CauseClassDataChangedEvent()
        End Set
    End Property
    ''' <summary>
    ''' The key has no lazy load, so reading it never touches the database. Example: on a new
    ''' object, setting IEPAuditID to 42 marks a change; reading Severity next finds its Source
    ''' Initial and 42 &gt; 0, so ReadFromDatabase(42) runs and clears HasChanged again.
    ''' </summary>
    Public Property IEPAuditID() As Long
        Get
            IEPAuditID = mIEPAuditID.Value
        End Get
        Set(ByVal Value As Long)
            If mIEPAuditID.Value = Value Then Exit Property
            mIEPAuditID.Value = Value
            HasChanged = True
        End Set
    End Property
    ''' <summary>
    ''' Indexed by a read time: sets the value, marks the object changed only when the value
    ''' differs, and records TimeReadFromDB even when the value is the same.
    ''' </summary>
    Friend WriteOnly Property IEPAuditID(ByVal TimeReadFromDB As Date) As Long
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Long)
            If mIEPAuditID.Value <> Value Then
                mIEPAuditID.Value = Value
                HasChanged = True
            End If
            mIEPAuditID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Getters of this form load the whole row on first read while the wrapper's Source is Initial
    ''' and the key is above zero. That read replaces every field, including ones edited but not yet
    ''' saved, and clears HasChanged.
    ''' </summary>
    Public Property IEPAreaID() As Long
        Get
            If mIEPAreaID.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            IEPAreaID = mIEPAreaID.Value
        End Get
        Set(ByVal Value As Long)
            ' An equal value returns without marking a change; any other value, including 0 or -1,
            ' is kept, and both save as Null.
            If mIEPAreaID.Value = Value Then Exit Property
            mIEPAreaID.Value = Value
            HasChanged = True
        End Set
    End Property
    ''' <summary>
    ''' Passing the row's read time with the value lets one assignment fill the field and stamp it;
    ''' the object is marked changed only when the value differs from the one held.
    ''' </summary>
    Friend WriteOnly Property IEPAreaID(ByVal TimeReadFromDB As Date) As Long
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Long)
            If mIEPAreaID.Value <> Value Then
                mIEPAreaID.Value = Value
                HasChanged = True
            End If
            mIEPAreaID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' The category ID follows the area ID's rules: -1 after reading Null, Null when saved at zero
    ''' or below.
    ''' </summary>
    Public Property IEPCategoryID() As Long
        Get
            If mIEPCategoryID.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            IEPCategoryID = mIEPCategoryID.Value
        End Get
        Set(ByVal Value As Long)
            If mIEPCategoryID.Value = Value Then Exit Property
            mIEPCategoryID.Value = Value
            HasChanged = True
        End Set
    End Property
    ''' <summary>
    ''' Same value again only refreshes the stamp: with a category of 7 already held,
    ''' IEPCategoryID(t) = 7 records t and leaves HasChanged alone.
    ''' </summary>
    Friend WriteOnly Property IEPCategoryID(ByVal TimeReadFromDB As Date) As Long
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Long)
            If mIEPCategoryID.Value <> Value Then
                mIEPCategoryID.Value = Value
                HasChanged = True
            End If
            mIEPCategoryID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Required date with no DateTime.MinValue mapping: a new object's default DateTime.MinValue is
    ''' written to the column as a date if left unset.
    ''' </summary>
    Public Property DateOfAudit() As Date
        Get
            If mDateOfAudit.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            DateOfAudit = mDateOfAudit.Value
        End Get
        Set(ByVal Value As Date)
            If mDateOfAudit.Value = Value Then Exit Property
            mDateOfAudit.Value = Value
            HasChanged = True
        End Set
    End Property
    ''' <summary>
    ''' Marking a change here means a following SaveToDatabase writes the row rather than returning
    ''' NoChangesNothingSaved.
    ''' </summary>
    Friend WriteOnly Property DateOfAudit(ByVal TimeReadFromDB As Date) As Date
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Date)
            If mDateOfAudit.Value <> Value Then
                mDateOfAudit.Value = Value
                HasChanged = True
            End If
            mDateOfAudit.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Plain Long with no Null mapping: 0 is stored as 0, and a Null column ends
    ''' ReadFromADORecordset with ReadFailed.
    ''' </summary>
    Public Property Day() As Long
        Get
            If mDay.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            Day = mDay.Value
        End Get
        Set(ByVal Value As Long)
            If mDay.Value = Value Then Exit Property
            mDay.Value = Value
            HasChanged = True
        End Set
    End Property
    ''' <summary>
    ''' Records the read time whether or not the value changed.
    ''' </summary>
    Friend WriteOnly Property Day(ByVal TimeReadFromDB As Date) As Long
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Long)
            If mDay.Value <> Value Then
                mDay.Value = Value
                HasChanged = True
            End If
            mDay.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Written as given on save; no range or Null mapping applies.
    ''' </summary>
    Public Property Fall() As Long
        Get
            If mFall.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            Fall = mFall.Value
        End Get
        Set(ByVal Value As Long)
            If mFall.Value = Value Then Exit Property
            mFall.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property Fall(ByVal TimeReadFromDB As Date) As Long
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Long)
            If mFall.Value <> Value Then
                mFall.Value = Value
                HasChanged = True
            End If
            mFall.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Read-only to callers: the stamp changes only through a read, a save reading it back,
    ''' CopyFrom or the Friend indexed setter, so the mismatch check always compares against a stamp
    ''' that came from one of these.
    ''' </summary>
    Public ReadOnly Property LastUpdated() As Date
        Get
            If mLastUpdated.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            LastUpdated = mLastUpdated.Value
        End Get
    End Property
    ''' <summary>
    ''' Unlike the public property this can move the stamp, and because it marks a change when the
    ''' date differs, a following save runs and compares the stored stamp with the one set here.
    ''' </summary>
    Friend WriteOnly Property LastUpdated(ByVal TimeReadFromDB As Date) As Date
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Date)
            If mLastUpdated.Value <> Value Then
                mLastUpdated.Value = Value
                HasChanged = True
            End If
            mLastUpdated.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Settable, but SaveToDatabase writes the current user name to the column instead and does not
    ''' read it back: set "X" and save, and the column holds the upper-cased user name while this
    ''' property still returns "X".
    ''' </summary>
    Public Property LastUpdatedBy() As String
        Get
            If mLastUpdatedBy.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            LastUpdatedBy = mLastUpdatedBy.Value
        End Get
        Set(ByVal Value As String)
            If mLastUpdatedBy.Value = Value Then Exit Property
            mLastUpdatedBy.Value = Value
            HasChanged = True
        End Set
    End Property
    ''' <summary>
    ''' The value set here is held only until the next read; a save ignores it for the column.
    ''' </summary>
    Friend WriteOnly Property LastUpdatedBy(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mLastUpdatedBy.Value <> Value Then
                mLastUpdatedBy.Value = Value
                HasChanged = True
            End If
            mLastUpdatedBy.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Plain Long; no range is checked, and the getter may trigger a full row read first.
    ''' </summary>
    Public Property Likelihood() As Long
        Get
            If mLikelihood.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            Likelihood = mLikelihood.Value
        End Get
        Set(ByVal Value As Long)
            If mLikelihood.Value = Value Then Exit Property
            mLikelihood.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property Likelihood(ByVal TimeReadFromDB As Date) As Long
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Long)
            If mLikelihood.Value <> Value Then
                mLikelihood.Value = Value
                HasChanged = True
            End If
            mLikelihood.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Written as given; a Null stored here fails the next read.
    ''' </summary>
    Public Property Night() As Long
        Get
            If mNight.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            Night = mNight.Value
        End Get
        Set(ByVal Value As Long)
            If mNight.Value = Value Then Exit Property
            mNight.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property Night(ByVal TimeReadFromDB As Date) As Long
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Long)
            If mNight.Value <> Value Then
                mNight.Value = Value
                HasChanged = True
            End If
            mNight.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Plain Long like Likelihood, with no range check here or on save.
    ''' </summary>
    Public Property Severity() As Long
        Get
            If mSeverity.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            Severity = mSeverity.Value
        End Get
        Set(ByVal Value As Long)
            If mSeverity.Value = Value Then Exit Property
            mSeverity.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property Severity(ByVal TimeReadFromDB As Date) As Long
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Long)
            If mSeverity.Value <> Value Then
                mSeverity.Value = Value
                HasChanged = True
            End If
            mSeverity.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Season count read and written directly, like Summer, Winter and Fall.
    ''' </summary>
    Public Property Spring() As Long
        Get
            If mSpring.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            Spring = mSpring.Value
        End Get
        Set(ByVal Value As Long)
            If mSpring.Value = Value Then Exit Property
            mSpring.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property Spring(ByVal TimeReadFromDB As Date) As Long
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Long)
            If mSpring.Value <> Value Then
                mSpring.Value = Value
                HasChanged = True
            End If
            mSpring.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Season count with no Null mapping.
    ''' </summary>
    Public Property Summer() As Long
        Get
            If mSummer.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            Summer = mSummer.Value
        End Get
        Set(ByVal Value As Long)
            If mSummer.Value = Value Then Exit Property
            mSummer.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property Summer(ByVal TimeReadFromDB As Date) As Long
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Long)
            If mSummer.Value <> Value Then
                mSummer.Value = Value
                HasChanged = True
            End If
            mSummer.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Last of the eleven directly read columns; a Null here also ends the read as ReadFailed.
    ''' </summary>
    Public Property Winter() As Long
        Get
            If mWinter.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            Winter = mWinter.Value
        End Get
        Set(ByVal Value As Long)
            If mWinter.Value = Value Then Exit Property
            mWinter.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property Winter(ByVal TimeReadFromDB As Date) As Long
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Long)
            If mWinter.Value <> Value Then
                mWinter.Value = Value
                HasChanged = True
            End If
            mWinter.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' DateTime.MinValue means not closed: setting it stores Null on save, and a Null column
    ''' reloads as DateTime.MinValue.
    ''' </summary>
    Public Property AuditClosed() As Date
        Get
            If mAuditClosed.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            AuditClosed = mAuditClosed.Value
        End Get
        Set(ByVal Value As Date)
            If mAuditClosed.Value = Value Then Exit Property
            mAuditClosed.Value = Value
            HasChanged = True
        End Set
    End Property
    ''' <summary>
    ''' A DateTime.MinValue assigned here also saves as Null.
    ''' </summary>
    Friend WriteOnly Property AuditClosed(ByVal TimeReadFromDB As Date) As Date
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Date)
            If mAuditClosed.Value <> Value Then
                mAuditClosed.Value = Value
                HasChanged = True
            End If
            mAuditClosed.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Blank or whitespace-only saves as Null and reloads as an empty string, so "  " set here
    ''' comes back as "".
    ''' </summary>
    Public Property AuditClosedBy() As String
        Get
            If mAuditClosedBy.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            AuditClosedBy = mAuditClosedBy.Value
        End Get
        Set(ByVal Value As String)
            If mAuditClosedBy.Value = Value Then Exit Property
            mAuditClosedBy.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property AuditClosedBy(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mAuditClosedBy.Value <> Value Then
                mAuditClosedBy.Value = Value
                HasChanged = True
            End If
            mAuditClosedBy.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Read by ActualSize: a stored value the provider reports with size zero or less loads as "",
    ''' and blank text saves as Null.
    ''' </summary>
    Public Property AuditDescription() As String
        Get
            If mAuditDescription.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            AuditDescription = mAuditDescription.Value
        End Get
        Set(ByVal Value As String)
            If mAuditDescription.Value = Value Then Exit Property
            mAuditDescription.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property AuditDescription(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mAuditDescription.Value <> Value Then
                mAuditDescription.Value = Value
                HasChanged = True
            End If
            mAuditDescription.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Same ActualSize read and blank-to-Null save as AuditDescription.
    ''' </summary>
    Public Property AuditFindings() As String
        Get
            If mAuditFindings.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            AuditFindings = mAuditFindings.Value
        End Get
        Set(ByVal Value As String)
            If mAuditFindings.Value = Value Then Exit Property
            mAuditFindings.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property AuditFindings(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mAuditFindings.Value <> Value Then
                mAuditFindings.Value = Value
                HasChanged = True
            End If
            mAuditFindings.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Blank saves as Null; Null reloads as "".
    ''' </summary>
    Public Property AuditLeaderEmail() As String
        Get
            If mAuditLeaderEmail.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            AuditLeaderEmail = mAuditLeaderEmail.Value
        End Get
        Set(ByVal Value As String)
            If mAuditLeaderEmail.Value = Value Then Exit Property
            mAuditLeaderEmail.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property AuditLeaderEmail(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mAuditLeaderEmail.Value <> Value Then
                mAuditLeaderEmail.Value = Value
                HasChanged = True
            End If
            mAuditLeaderEmail.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Contact name; whitespace-only input is stored as Null, other text with its spaces kept.
    ''' </summary>
    Public Property AuditLeaderName() As String
        Get
            If mAuditLeaderName.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            AuditLeaderName = mAuditLeaderName.Value
        End Get
        Set(ByVal Value As String)
            If mAuditLeaderName.Value = Value Then Exit Property
            mAuditLeaderName.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property AuditLeaderName(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mAuditLeaderName.Value <> Value Then
                mAuditLeaderName.Value = Value
                HasChanged = True
            End If
            mAuditLeaderName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Stored as text exactly as given, with only the blank-to-Null rule applied; no format is
    ''' checked.
    ''' </summary>
    Public Property AuditLeaderPhonenumber() As String
        Get
            If mAuditLeaderPhonenumber.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            AuditLeaderPhonenumber = mAuditLeaderPhonenumber.Value
        End Get
        Set(ByVal Value As String)
            If mAuditLeaderPhonenumber.Value = Value Then Exit Property
            mAuditLeaderPhonenumber.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property AuditLeaderPhonenumber(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mAuditLeaderPhonenumber.Value <> Value Then
                mAuditLeaderPhonenumber.Value = Value
                HasChanged = True
            End If
            mAuditLeaderPhonenumber.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Blank-to-Null on save, Null-to-empty on read.
    ''' </summary>
    Public Property AuditLeaderTitle() As String
        Get
            If mAuditLeaderTitle.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            AuditLeaderTitle = mAuditLeaderTitle.Value
        End Get
        Set(ByVal Value As String)
            If mAuditLeaderTitle.Value = Value Then Exit Property
            mAuditLeaderTitle.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property AuditLeaderTitle(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mAuditLeaderTitle.Value <> Value Then
                mAuditLeaderTitle.Value = Value
                HasChanged = True
            End If
            mAuditLeaderTitle.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Reviewer contact fields follow the same text rules as the leader's.
    ''' </summary>
    Public Property AuditReviewedByEmail() As String
        Get
            If mAuditReviewedByEmail.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            AuditReviewedByEmail = mAuditReviewedByEmail.Value
        End Get
        Set(ByVal Value As String)
            If mAuditReviewedByEmail.Value = Value Then Exit Property
            mAuditReviewedByEmail.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property AuditReviewedByEmail(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mAuditReviewedByEmail.Value <> Value Then
                mAuditReviewedByEmail.Value = Value
                HasChanged = True
            End If
            mAuditReviewedByEmail.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Whitespace-only becomes Null; reloads as "".
    ''' </summary>
    Public Property AuditReviewedByName() As String
        Get
            If mAuditReviewedByName.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            AuditReviewedByName = mAuditReviewedByName.Value
        End Get
        Set(ByVal Value As String)
            If mAuditReviewedByName.Value = Value Then Exit Property
            mAuditReviewedByName.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property AuditReviewedByName(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mAuditReviewedByName.Value <> Value Then
                mAuditReviewedByName.Value = Value
                HasChanged = True
            End If
            mAuditReviewedByName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' No format is checked here; the text is saved as given unless blank.
    ''' </summary>
    Public Property AuditReviewedByPhonenumber() As String
        Get
            If mAuditReviewedByPhonenumber.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            AuditReviewedByPhonenumber = mAuditReviewedByPhonenumber.Value
        End Get
        Set(ByVal Value As String)
            If mAuditReviewedByPhonenumber.Value = Value Then Exit Property
            mAuditReviewedByPhonenumber.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property AuditReviewedByPhonenumber(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mAuditReviewedByPhonenumber.Value <> Value Then
                mAuditReviewedByPhonenumber.Value = Value
                HasChanged = True
            End If
            mAuditReviewedByPhonenumber.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Blank title saves as Null.
    ''' </summary>
    Public Property AuditReviewedByTitle() As String
        Get
            If mAuditReviewedByTitle.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            AuditReviewedByTitle = mAuditReviewedByTitle.Value
        End Get
        Set(ByVal Value As String)
            If mAuditReviewedByTitle.Value = Value Then Exit Property
            mAuditReviewedByTitle.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property AuditReviewedByTitle(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mAuditReviewedByTitle.Value <> Value Then
                mAuditReviewedByTitle.Value = Value
                HasChanged = True
            End If
            mAuditReviewedByTitle.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' DateTime.MinValue here saves as Null and Null reloads as DateTime.MinValue, so
    ''' DateTime.MinValue means not reviewed in both directions.
    ''' </summary>
    Public Property AuditReviewedDate() As Date
        Get
            If mAuditReviewedDate.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            AuditReviewedDate = mAuditReviewedDate.Value
        End Get
        Set(ByVal Value As Date)
            If mAuditReviewedDate.Value = Value Then Exit Property
            mAuditReviewedDate.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property AuditReviewedDate(ByVal TimeReadFromDB As Date) As Date
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Date)
            If mAuditReviewedDate.Value <> Value Then
                mAuditReviewedDate.Value = Value
                HasChanged = True
            End If
            mAuditReviewedDate.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Investigator contact text: blank saves as Null, Null reads as "".
    ''' </summary>
    Public Property InvestigatorEmail() As String
        Get
            If mInvestigatorEmail.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            InvestigatorEmail = mInvestigatorEmail.Value
        End Get
        Set(ByVal Value As String)
            If mInvestigatorEmail.Value = Value Then Exit Property
            mInvestigatorEmail.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property InvestigatorEmail(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mInvestigatorEmail.Value <> Value Then
                mInvestigatorEmail.Value = Value
                HasChanged = True
            End If
            mInvestigatorEmail.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Whitespace-only name saves as Null.
    ''' </summary>
    Public Property InvestigatorName() As String
        Get
            If mInvestigatorName.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            InvestigatorName = mInvestigatorName.Value
        End Get
        Set(ByVal Value As String)
            If mInvestigatorName.Value = Value Then Exit Property
            mInvestigatorName.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property InvestigatorName(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mInvestigatorName.Value <> Value Then
                mInvestigatorName.Value = Value
                HasChanged = True
            End If
            mInvestigatorName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Text saved as given unless blank; no format is checked.
    ''' </summary>
    Public Property InvestigatorPhonenumber() As String
        Get
            If mInvestigatorPhonenumber.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            InvestigatorPhonenumber = mInvestigatorPhonenumber.Value
        End Get
        Set(ByVal Value As String)
            If mInvestigatorPhonenumber.Value = Value Then Exit Property
            mInvestigatorPhonenumber.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property InvestigatorPhonenumber(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mInvestigatorPhonenumber.Value <> Value Then
                mInvestigatorPhonenumber.Value = Value
                HasChanged = True
            End If
            mInvestigatorPhonenumber.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Blank title becomes Null on save.
    ''' </summary>
    Public Property InvestigatorTitle() As String
        Get
            If mInvestigatorTitle.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            InvestigatorTitle = mInvestigatorTitle.Value
        End Get
        Set(ByVal Value As String)
            If mInvestigatorTitle.Value = Value Then Exit Property
            mInvestigatorTitle.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property InvestigatorTitle(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mInvestigatorTitle.Value <> Value Then
                mInvestigatorTitle.Value = Value
                HasChanged = True
            End If
            mInvestigatorTitle.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Optional date; DateTime.MinValue saves as Null.
    ''' </summary>
    Public Property ManualDate() As Date
        Get
            If mManualDate.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            ManualDate = mManualDate.Value
        End Get
        Set(ByVal Value As Date)
            If mManualDate.Value = Value Then Exit Property
            mManualDate.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property ManualDate(ByVal TimeReadFromDB As Date) As Date
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Date)
            If mManualDate.Value <> Value Then
                mManualDate.Value = Value
                HasChanged = True
            End If
            mManualDate.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Blank saves as Null; read back with an IsDBNull test, not ActualSize.
    ''' </summary>
    Public Property ManualRevisions() As String
        Get
            If mManualRevisions.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            ManualRevisions = mManualRevisions.Value
        End Get
        Set(ByVal Value As String)
            If mManualRevisions.Value = Value Then Exit Property
            mManualRevisions.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property ManualRevisions(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mManualRevisions.Value <> Value Then
                mManualRevisions.Value = Value
                HasChanged = True
            End If
            mManualRevisions.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' ActualSize-gated on read; blank saves as Null.
    ''' </summary>
    Public Property OtherWitnesses() As String
        Get
            If mOtherWitnesses.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            OtherWitnesses = mOtherWitnesses.Value
        End Get
        Set(ByVal Value As String)
            If mOtherWitnesses.Value = Value Then Exit Property
            mOtherWitnesses.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property OtherWitnesses(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mOtherWitnesses.Value <> Value Then
                mOtherWitnesses.Value = Value
                HasChanged = True
            End If
            mOtherWitnesses.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' ActualSize-gated on read like OtherWitnesses; whitespace-only saves as Null.
    ''' </summary>
    Public Property PartiesInvolved() As String
        Get
            If mPartiesInvolved.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            PartiesInvolved = mPartiesInvolved.Value
        End Get
        Set(ByVal Value As String)
            If mPartiesInvolved.Value = Value Then Exit Property
            mPartiesInvolved.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property PartiesInvolved(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mPartiesInvolved.Value <> Value Then
                mPartiesInvolved.Value = Value
                HasChanged = True
            End If
            mPartiesInvolved.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' IsDBNull-read text; blank saves as Null.
    ''' </summary>
    Public Property ProcedureAddedTo() As String
        Get
            If mProcedureAddedTo.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            ProcedureAddedTo = mProcedureAddedTo.Value
        End Get
        Set(ByVal Value As String)
            If mProcedureAddedTo.Value = Value Then Exit Property
            mProcedureAddedTo.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property ProcedureAddedTo(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mProcedureAddedTo.Value <> Value Then
                mProcedureAddedTo.Value = Value
                HasChanged = True
            End If
            mProcedureAddedTo.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' ActualSize-gated on read; blank saves as Null.
    ''' </summary>
    Public Property ProcedureChange() As String
        Get
            If mProcedureChange.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            ProcedureChange = mProcedureChange.Value
        End Get
        Set(ByVal Value As String)
            If mProcedureChange.Value = Value Then Exit Property
            mProcedureChange.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property ProcedureChange(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mProcedureChange.Value <> Value Then
                mProcedureChange.Value = Value
                HasChanged = True
            End If
            mProcedureChange.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Blank saves as Null, Null reads as "".
    ''' </summary>
    Public Property ProcedureRevisedBy() As String
        Get
            If mProcedureRevisedBy.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            ProcedureRevisedBy = mProcedureRevisedBy.Value
        End Get
        Set(ByVal Value As String)
            If mProcedureRevisedBy.Value = Value Then Exit Property
            mProcedureRevisedBy.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property ProcedureRevisedBy(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mProcedureRevisedBy.Value <> Value Then
                mProcedureRevisedBy.Value = Value
                HasChanged = True
            End If
            mProcedureRevisedBy.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' ActualSize-gated on read; whitespace-only text saves as Null.
    ''' </summary>
    Public Property ResolutionAction() As String
        Get
            If mResolutionAction.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            ResolutionAction = mResolutionAction.Value
        End Get
        Set(ByVal Value As String)
            If mResolutionAction.Value = Value Then Exit Property
            mResolutionAction.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property ResolutionAction(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mResolutionAction.Value <> Value Then
                mResolutionAction.Value = Value
                HasChanged = True
            End If
            mResolutionAction.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Resolution contact text follows the blank-to-Null rule.
    ''' </summary>
    Public Property ResolutionActionByEmail() As String
        Get
            If mResolutionActionByEmail.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            ResolutionActionByEmail = mResolutionActionByEmail.Value
        End Get
        Set(ByVal Value As String)
            If mResolutionActionByEmail.Value = Value Then Exit Property
            mResolutionActionByEmail.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property ResolutionActionByEmail(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mResolutionActionByEmail.Value <> Value Then
                mResolutionActionByEmail.Value = Value
                HasChanged = True
            End If
            mResolutionActionByEmail.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Whitespace-only becomes Null on save.
    ''' </summary>
    Public Property ResolutionActionByName() As String
        Get
            If mResolutionActionByName.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            ResolutionActionByName = mResolutionActionByName.Value
        End Get
        Set(ByVal Value As String)
            If mResolutionActionByName.Value = Value Then Exit Property
            mResolutionActionByName.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property ResolutionActionByName(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mResolutionActionByName.Value <> Value Then
                mResolutionActionByName.Value = Value
                HasChanged = True
            End If
            mResolutionActionByName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Saved as given unless blank; no format is checked.
    ''' </summary>
    Public Property ResolutionActionByPhonenumber() As String
        Get
            If mResolutionActionByPhonenumber.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            ResolutionActionByPhonenumber = mResolutionActionByPhonenumber.Value
        End Get
        Set(ByVal Value As String)
            If mResolutionActionByPhonenumber.Value = Value Then Exit Property
            mResolutionActionByPhonenumber.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property ResolutionActionByPhonenumber(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mResolutionActionByPhonenumber.Value <> Value Then
                mResolutionActionByPhonenumber.Value = Value
                HasChanged = True
            End If
            mResolutionActionByPhonenumber.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Blank title becomes Null.
    ''' </summary>
    Public Property ResolutionActionByTitle() As String
        Get
            If mResolutionActionByTitle.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            ResolutionActionByTitle = mResolutionActionByTitle.Value
        End Get
        Set(ByVal Value As String)
            If mResolutionActionByTitle.Value = Value Then Exit Property
            mResolutionActionByTitle.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property ResolutionActionByTitle(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mResolutionActionByTitle.Value <> Value Then
                mResolutionActionByTitle.Value = Value
                HasChanged = True
            End If
            mResolutionActionByTitle.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Training contact text: blank saves as Null, Null reads as "".
    ''' </summary>
    Public Property TrainingByEmail() As String
        Get
            If mTrainingByEmail.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            TrainingByEmail = mTrainingByEmail.Value
        End Get
        Set(ByVal Value As String)
            If mTrainingByEmail.Value = Value Then Exit Property
            mTrainingByEmail.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property TrainingByEmail(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mTrainingByEmail.Value <> Value Then
                mTrainingByEmail.Value = Value
                HasChanged = True
            End If
            mTrainingByEmail.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Whitespace-only name becomes Null on save.
    ''' </summary>
    Public Property TrainingByName() As String
        Get
            If mTrainingByName.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            TrainingByName = mTrainingByName.Value
        End Get
        Set(ByVal Value As String)
            If mTrainingByName.Value = Value Then Exit Property
            mTrainingByName.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property TrainingByName(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mTrainingByName.Value <> Value Then
                mTrainingByName.Value = Value
                HasChanged = True
            End If
            mTrainingByName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Saved as given unless blank.
    ''' </summary>
    Public Property TrainingByPhonenumber() As String
        Get
            If mTrainingByPhonenumber.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            TrainingByPhonenumber = mTrainingByPhonenumber.Value
        End Get
        Set(ByVal Value As String)
            If mTrainingByPhonenumber.Value = Value Then Exit Property
            mTrainingByPhonenumber.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property TrainingByPhonenumber(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mTrainingByPhonenumber.Value <> Value Then
                mTrainingByPhonenumber.Value = Value
                HasChanged = True
            End If
            mTrainingByPhonenumber.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Blank title becomes Null.
    ''' </summary>
    Public Property TrainingByTitle() As String
        Get
            If mTrainingByTitle.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            TrainingByTitle = mTrainingByTitle.Value
        End Get
        Set(ByVal Value As String)
            If mTrainingByTitle.Value = Value Then Exit Property
            mTrainingByTitle.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property TrainingByTitle(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mTrainingByTitle.Value <> Value Then
                mTrainingByTitle.Value = Value
                HasChanged = True
            End If
            mTrainingByTitle.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' DateTime.MinValue means not completed: saved as Null, and Null reloads as DateTime.MinValue.
    ''' </summary>
    Public Property TrainingCompleted() As Date
        Get
            If mTrainingCompleted.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            TrainingCompleted = mTrainingCompleted.Value
        End Get
        Set(ByVal Value As Date)
            If mTrainingCompleted.Value = Value Then Exit Property
            mTrainingCompleted.Value = Value
            HasChanged = True
        End Set
    End Property
    Friend WriteOnly Property TrainingCompleted(ByVal TimeReadFromDB As Date) As Date
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As Date)
            If mTrainingCompleted.Value <> Value Then
                mTrainingCompleted.Value = Value
                HasChanged = True
            End If
            mTrainingCompleted.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' ActualSize-gated on read; blank saves as Null.
    ''' </summary>
    Public Property TrainingRequired() As String
        Get
            If mTrainingRequired.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            TrainingRequired = mTrainingRequired.Value
        End Get
        Set(ByVal Value As String)
            If mTrainingRequired.Value = Value Then Exit Property
            mTrainingRequired.Value = Value
            HasChanged = True
        End Set
    End Property
    ''' <summary>
    ''' Like every indexed setter here, the stamp is written even when the value is unchanged.
    ''' </summary>
    Friend WriteOnly Property TrainingRequired(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mTrainingRequired.Value <> Value Then
                mTrainingRequired.Value = Value
                HasChanged = True
            End If
            mTrainingRequired.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Last field of the row; blank saves as Null, Null reads as "".
    ''' </summary>
    Public Property TrainingRequiredFor() As String
        Get
            If mTrainingRequiredFor.Source = cDBStatusBase.eSource.Initial _
              And Me.mIEPAuditID.Value > 0 Then
                Me.ReadFromDatabase(Me.mIEPAuditID.Value)
            End If
            TrainingRequiredFor = mTrainingRequiredFor.Value
        End Get
        Set(ByVal Value As String)
            If mTrainingRequiredFor.Value = Value Then Exit Property
            mTrainingRequiredFor.Value = Value
            HasChanged = True
        End Set
    End Property
    ''' <summary>
    ''' Marks a change only when the value differs, then records the read time.
    ''' </summary>
    Friend WriteOnly Property TrainingRequiredFor(ByVal TimeReadFromDB As Date) As String
        ' === Friend procedure ===
        ' Invisible outside of the library
        ' Updates the last read from database time
        Set(ByVal Value As String)
            If mTrainingRequiredFor.Value <> Value Then
                mTrainingRequiredFor.Value = Value
                HasChanged = True
            End If
            mTrainingRequiredFor.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    ''' <summary>
    ''' Builds the one SELECT every read, save and delete opens: the column list that
    ''' ReadFromADORecordset and SaveToDatabase address by name, filtered by key. A column used by
    ''' those methods must also be listed here, or the lookup by name raises. The key is a Long, so
    ''' the literal holds only digits and an optional minus sign: 42 gives WHERE
    ''' IEPAudit.IEPAuditID=42, and NEW_RECORD gives =-1.
    ''' </summary>
    Private Function SqlSELIEPAuditWithIEPAuditID(ByVal dbIEPAuditID As Long) As String

        ' Each column sits on its own line joined by vbCrLf, which SQL treats as whitespace; the
        ' last column has no comma before FROM.
        SqlSELIEPAuditWithIEPAuditID = _
          "SELECT " & vbCrLf _
          & "IEPAuditID," & vbCrLf _
          & "IEPAreaID," & vbCrLf _
          & "IEPCategoryID," & vbCrLf _
          & "DateOfAudit," & vbCrLf _
          & "Day," & vbCrLf _
          & "Fall," & vbCrLf _
          & "LastUpdated," & vbCrLf _
          & "LastUpdatedBy," & vbCrLf _
          & "Likelihood," & vbCrLf _
          & "Night," & vbCrLf _
          & "Severity," & vbCrLf _
          & "Spring," & vbCrLf _
          & "Summer," & vbCrLf _
          & "Winter," & vbCrLf _
          & "AuditClosed," & vbCrLf _
          & "AuditClosedBy," & vbCrLf _
          & "AuditDescription," & vbCrLf _
          & "AuditFindings," & vbCrLf _
          & "AuditLeaderEmail," & vbCrLf _
          & "AuditLeaderName," & vbCrLf _
          & "AuditLeaderPhonenumber," & vbCrLf _
          & "AuditLeaderTitle," & vbCrLf _
          & "AuditReviewedByEmail," & vbCrLf _
          & "AuditReviewedByName," & vbCrLf _
          & "AuditReviewedByPhonenumber," & vbCrLf _
          & "AuditReviewedByTitle," & vbCrLf _
          & "AuditReviewedDate," & vbCrLf _
          & "InvestigatorEmail," & vbCrLf _
          & "InvestigatorName," & vbCrLf _
          & "InvestigatorPhonenumber," & vbCrLf _
          & "InvestigatorTitle," & vbCrLf _
          & "ManualDate," & vbCrLf _
          & "ManualRevisions," & vbCrLf _
          & "OtherWitnesses," & vbCrLf _
          & "PartiesInvolved," & vbCrLf _
          & "ProcedureAddedTo," & vbCrLf _
          & "ProcedureChange," & vbCrLf _
          & "ProcedureRevisedBy," & vbCrLf _
          & "ResolutionAction," & vbCrLf _
          & "ResolutionActionByEmail," & vbCrLf _
          & "ResolutionActionByName," & vbCrLf _
          & "ResolutionActionByPhonenumber," & vbCrLf _
          & "ResolutionActionByTitle," & vbCrLf _
          & "TrainingByEmail," & vbCrLf _
          & "TrainingByName," & vbCrLf _
          & "TrainingByPhonenumber," & vbCrLf _
          & "TrainingByTitle," & vbCrLf _
          & "TrainingCompleted," & vbCrLf _
          & "TrainingRequired," & vbCrLf _
          & "TrainingRequiredFor" & vbCrLf _
          & "FROM IEPAudit" & vbCrLf _
          & "WHERE IEPAudit.IEPAuditID=" & dbIEPAuditID & vbCrLf

    End Function
    ' === Additional Methods ===
    ' Insert here any methods which extend the data class but are 
    ' not automatically generated by Class Library Studio
    ' Copy the class values from one object to another
    Public Sub CopyFrom(ByRef IEPAudit As dcIEPAudit)
        ' Copies every field from the other object straight into this object's wrappers, key and
        ' LastUpdated included, bypassing the setters, so HasChanged and ClassDataChanged are
        ' untouched and a following SaveToDatabase does nothing unless something marks a change.
        ' Values come through the other object's getters, which may read its row from the database
        ' first. With the key copied, a save targets the source's row and compares against the
        ' copied stamp; the argument must not be Nothing.
        mIEPAuditID.Value = IEPAudit.IEPAuditID
        mIEPAreaID.Value = IEPAudit.IEPAreaID
        mIEPCategoryID.Value = IEPAudit.IEPCategoryID
        mDateOfAudit.Value = IEPAudit.DateOfAudit
        mDay.Value = IEPAudit.Day
        mFall.Value = IEPAudit.Fall
        ' LastUpdated is copied through the field because the public property is read-only; this
        ' makes the copy's mismatch check use the source's stamp.
        mLastUpdated.Value = IEPAudit.LastUpdated
        mLastUpdatedBy.Value = IEPAudit.LastUpdatedBy
        mLikelihood.Value = IEPAudit.Likelihood
        mNight.Value = IEPAudit.Night
        mSeverity.Value = IEPAudit.Severity
        mSpring.Value = IEPAudit.Spring
        mSummer.Value = IEPAudit.Summer
        mWinter.Value = IEPAudit.Winter
        mAuditClosed.Value = IEPAudit.AuditClosed
        mAuditClosedBy.Value = IEPAudit.AuditClosedBy
        mAuditDescription.Value = IEPAudit.AuditDescription
        mAuditFindings.Value = IEPAudit.AuditFindings
        mAuditLeaderEmail.Value = IEPAudit.AuditLeaderEmail
        mAuditLeaderName.Value = IEPAudit.AuditLeaderName
        mAuditLeaderPhonenumber.Value = IEPAudit.AuditLeaderPhonenumber
        mAuditLeaderTitle.Value = IEPAudit.AuditLeaderTitle
        mAuditReviewedByEmail.Value = IEPAudit.AuditReviewedByEmail
        mAuditReviewedByName.Value = IEPAudit.AuditReviewedByName
        mAuditReviewedByPhonenumber.Value = IEPAudit.AuditReviewedByPhonenumber
        mAuditReviewedByTitle.Value = IEPAudit.AuditReviewedByTitle
        mAuditReviewedDate.Value = IEPAudit.AuditReviewedDate
        mInvestigatorEmail.Value = IEPAudit.InvestigatorEmail
        mInvestigatorName.Value = IEPAudit.InvestigatorName
        mInvestigatorPhonenumber.Value = IEPAudit.InvestigatorPhonenumber
        mInvestigatorTitle.Value = IEPAudit.InvestigatorTitle
        mManualDate.Value = IEPAudit.ManualDate
        mManualRevisions.Value = IEPAudit.ManualRevisions
        mOtherWitnesses.Value = IEPAudit.OtherWitnesses
        mPartiesInvolved.Value = IEPAudit.PartiesInvolved
        mProcedureAddedTo.Value = IEPAudit.ProcedureAddedTo
        mProcedureChange.Value = IEPAudit.ProcedureChange
        mProcedureRevisedBy.Value = IEPAudit.ProcedureRevisedBy
        mResolutionAction.Value = IEPAudit.ResolutionAction
        mResolutionActionByEmail.Value = IEPAudit.ResolutionActionByEmail
        mResolutionActionByName.Value = IEPAudit.ResolutionActionByName
        mResolutionActionByPhonenumber.Value = IEPAudit.ResolutionActionByPhonenumber
        mResolutionActionByTitle.Value = IEPAudit.ResolutionActionByTitle
        mTrainingByEmail.Value = IEPAudit.TrainingByEmail
        mTrainingByName.Value = IEPAudit.TrainingByName
        mTrainingByPhonenumber.Value = IEPAudit.TrainingByPhonenumber
        mTrainingByTitle.Value = IEPAudit.TrainingByTitle
        mTrainingCompleted.Value = IEPAudit.TrainingCompleted
        mTrainingRequired.Value = IEPAudit.TrainingRequired
        mTrainingRequiredFor.Value = IEPAudit.TrainingRequiredFor
    End Sub
    ''' <summary>
    ''' Appends one line per differing field to returnVal and never clears it, so callers must start
    ''' with an empty string or the lines add to existing text. Each line is the label, this
    ''' object's value, " &lt;&gt; ", the other's value and vbCrLf: Day 3 here and 5 there adds
    ''' "Day: 3 &lt;&gt; 5". This object's fields are read directly, without lazy load, while the
    ''' other's go through its getters, which may read its row first.
    ''' </summary>
    Public Sub DifferencesWith(ByRef IEPAudit As dcIEPAudit, ByRef returnVal As String)
        ' Compares this object with the passed object and
        ' adds any differences to the return value

        If Me.mIEPAuditID.Value <> IEPAudit.IEPAuditID Then
            ' The key is compared too, so two objects for different rows always report a
            ' difference here.
            returnVal &= "IEPAudit ID: " & Me.mIEPAuditID.Value & " <> " & IEPAudit.IEPAuditID & vbCrLf
        End If
        If Me.mIEPAreaID.Value <> IEPAudit.IEPAreaID Then
            returnVal &= "IEPArea ID: " & Me.mIEPAreaID.Value & " <> " & IEPAudit.IEPAreaID & vbCrLf
        End If
        If Me.mIEPCategoryID.Value <> IEPAudit.IEPCategoryID Then
            returnVal &= "IEPCategory ID: " & Me.mIEPCategoryID.Value & " <> " & IEPAudit.IEPCategoryID & vbCrLf
        End If
        If Me.mDateOfAudit.Value <> IEPAudit.DateOfAudit Then
            ' Dates are turned into text by the & operator, using the current culture's date
            ' format.
            returnVal &= "Date Of Audit: " & Me.mDateOfAudit.Value & " <> " & IEPAudit.DateOfAudit & vbCrLf
        End If
        If Me.mDay.Value <> IEPAudit.Day Then
            returnVal &= "Day: " & Me.mDay.Value & " <> " & IEPAudit.Day & vbCrLf
        End If
        If Me.mFall.Value <> IEPAudit.Fall Then
            returnVal &= "Fall: " & Me.mFall.Value & " <> " & IEPAudit.Fall & vbCrLf
        End If
        If Me.mLastUpdated.Value <> IEPAudit.LastUpdated Then
            ' LastUpdated differs whenever the two were read or saved at different stamps, even
            ' when their content is identical.
            returnVal &= "Last Updated: " & Me.mLastUpdated.Value & " <> " & IEPAudit.LastUpdated & vbCrLf
        End If
        If Me.mLastUpdatedBy.Value <> IEPAudit.LastUpdatedBy Then
            returnVal &= "Last Updated By: " & Me.mLastUpdatedBy.Value & " <> " & IEPAudit.LastUpdatedBy & vbCrLf
        End If
        If Me.mLikelihood.Value <> IEPAudit.Likelihood Then
            returnVal &= "Likelihood: " & Me.mLikelihood.Value & " <> " & IEPAudit.Likelihood & vbCrLf
        End If
        If Me.mNight.Value <> IEPAudit.Night Then
            returnVal &= "Night: " & Me.mNight.Value & " <> " & IEPAudit.Night & vbCrLf
        End If
        If Me.mSeverity.Value <> IEPAudit.Severity Then
            returnVal &= "Severity: " & Me.mSeverity.Value & " <> " & IEPAudit.Severity & vbCrLf
        End If
        If Me.mSpring.Value <> IEPAudit.Spring Then
            returnVal &= "Spring: " & Me.mSpring.Value & " <> " & IEPAudit.Spring & vbCrLf
        End If
        If Me.mSummer.Value <> IEPAudit.Summer Then
            returnVal &= "Summer: " & Me.mSummer.Value & " <> " & IEPAudit.Summer & vbCrLf
        End If
        If Me.mWinter.Value <> IEPAudit.Winter Then
            returnVal &= "Winter: " & Me.mWinter.Value & " <> " & IEPAudit.Winter & vbCrLf
        End If
        If Me.mAuditClosed.Value <> IEPAudit.AuditClosed Then
            ' An unset close date shows as DateTime.MinValue's text, not as blank.
            returnVal &= "Audit Closed: " & Me.mAuditClosed.Value & " <> " & IEPAudit.AuditClosed & vbCrLf
        End If
        If Me.mAuditClosedBy.Value <> IEPAudit.AuditClosedBy Then
            returnVal &= "Audit Closed By: " & Me.mAuditClosedBy.Value & " <> " & IEPAudit.AuditClosedBy & vbCrLf
        End If
        If Me.mAuditDescription.Value <> IEPAudit.AuditDescription Then
            ' Text is shown in full, so multi-line values break a line into several.
            returnVal &= "Audit Description: " & Me.mAuditDescription.Value & " <> " & IEPAudit.AuditDescription & vbCrLf
        End If
        If Me.mAuditFindings.Value <> IEPAudit.AuditFindings Then
            returnVal &= "Audit Findings: " & Me.mAuditFindings.Value & " <> " & IEPAudit.AuditFindings & vbCrLf
        End If
        If Me.mAuditLeaderEmail.Value <> IEPAudit.AuditLeaderEmail Then
            returnVal &= "Audit Leader Email: " & Me.mAuditLeaderEmail.Value & " <> " & IEPAudit.AuditLeaderEmail & vbCrLf
        End If
        If Me.mAuditLeaderName.Value <> IEPAudit.AuditLeaderName Then
            returnVal &= "Audit Leader Name: " & Me.mAuditLeaderName.Value & " <> " & IEPAudit.AuditLeaderName & vbCrLf
        End If
        If Me.mAuditLeaderPhonenumber.Value <> IEPAudit.AuditLeaderPhonenumber Then
            returnVal &= "Audit Leader Phonenumber: " & Me.mAuditLeaderPhonenumber.Value & " <> " & IEPAudit.AuditLeaderPhonenumber & vbCrLf
        End If
        If Me.mAuditLeaderTitle.Value <> IEPAudit.AuditLeaderTitle Then
            returnVal &= "Audit Leader Title: " & Me.mAuditLeaderTitle.Value & " <> " & IEPAudit.AuditLeaderTitle & vbCrLf
        End If
        If Me.mAuditReviewedByEmail.Value <> IEPAudit.AuditReviewedByEmail Then
            returnVal &= "Audit Reviewed By Email: " & Me.mAuditReviewedByEmail.Value & " <> " & IEPAudit.AuditReviewedByEmail & vbCrLf
        End If
        If Me.mAuditReviewedByName.Value <> IEPAudit.AuditReviewedByName Then
            returnVal &= "Audit Reviewed By Name: " & Me.mAuditReviewedByName.Value & " <> " & IEPAudit.AuditReviewedByName & vbCrLf
        End If
        If Me.mAuditReviewedByPhonenumber.Value <> IEPAudit.AuditReviewedByPhonenumber Then
            returnVal &= "Audit Reviewed By Phonenumber: " & Me.mAuditReviewedByPhonenumber.Value & " <> " & IEPAudit.AuditReviewedByPhonenumber & vbCrLf
        End If
        If Me.mAuditReviewedByTitle.Value <> IEPAudit.AuditReviewedByTitle Then
            returnVal &= "Audit Reviewed By Title: " & Me.mAuditReviewedByTitle.Value & " <> " & IEPAudit.AuditReviewedByTitle & vbCrLf
        End If
        If Me.mAuditReviewedDate.Value <> IEPAudit.AuditReviewedDate Then
            returnVal &= "Audit Reviewed Date: " & Me.mAuditReviewedDate.Value & " <> " & IEPAudit.AuditReviewedDate & vbCrLf
        End If
        If Me.mInvestigatorEmail.Value <> IEPAudit.InvestigatorEmail Then
            returnVal &= "Investigator Email: " & Me.mInvestigatorEmail.Value & " <> " & IEPAudit.InvestigatorEmail & vbCrLf
        End If
        If Me.mInvestigatorName.Value <> IEPAudit.InvestigatorName Then
            returnVal &= "Investigator Name: " & Me.mInvestigatorName.Value & " <> " & IEPAudit.InvestigatorName & vbCrLf
        End If
        If Me.mInvestigatorPhonenumber.Value <> IEPAudit.InvestigatorPhonenumber Then
            returnVal &= "Investigator Phonenumber: " & Me.mInvestigatorPhonenumber.Value & " <> " & IEPAudit.InvestigatorPhonenumber & vbCrLf
        End If
        If Me.mInvestigatorTitle.Value <> IEPAudit.InvestigatorTitle Then
            returnVal &= "Investigator Title: " & Me.mInvestigatorTitle.Value & " <> " & IEPAudit.InvestigatorTitle & vbCrLf
        End If
        If Me.mManualDate.Value <> IEPAudit.ManualDate Then
            returnVal &= "Manual Date: " & Me.mManualDate.Value & " <> " & IEPAudit.ManualDate & vbCrLf
        End If
        If Me.mManualRevisions.Value <> IEPAudit.ManualRevisions Then
            returnVal &= "Manual Revisions: " & Me.mManualRevisions.Value & " <> " & IEPAudit.ManualRevisions & vbCrLf
        End If
        If Me.mOtherWitnesses.Value <> IEPAudit.OtherWitnesses Then
            returnVal &= "Other Witnesses: " & Me.mOtherWitnesses.Value & " <> " & IEPAudit.OtherWitnesses & vbCrLf
        End If
        If Me.mPartiesInvolved.Value <> IEPAudit.PartiesInvolved Then
            returnVal &= "Parties Involved: " & Me.mPartiesInvolved.Value & " <> " & IEPAudit.PartiesInvolved & vbCrLf
        End If
        If Me.mProcedureAddedTo.Value <> IEPAudit.ProcedureAddedTo Then
            returnVal &= "Procedure Added To: " & Me.mProcedureAddedTo.Value & " <> " & IEPAudit.ProcedureAddedTo & vbCrLf
        End If
        If Me.mProcedureChange.Value <> IEPAudit.ProcedureChange Then
            returnVal &= "Procedure Change: " & Me.mProcedureChange.Value & " <> " & IEPAudit.ProcedureChange & vbCrLf
        End If
        If Me.mProcedureRevisedBy.Value <> IEPAudit.ProcedureRevisedBy Then
            returnVal &= "Procedure Revised By: " & Me.mProcedureRevisedBy.Value & " <> " & IEPAudit.ProcedureRevisedBy & vbCrLf
        End If
        If Me.mResolutionAction.Value <> IEPAudit.ResolutionAction Then
            returnVal &= "Resolution Action: " & Me.mResolutionAction.Value & " <> " & IEPAudit.ResolutionAction & vbCrLf
        End If
        If Me.mResolutionActionByEmail.Value <> IEPAudit.ResolutionActionByEmail Then
            returnVal &= "Resolution Action By Email: " & Me.mResolutionActionByEmail.Value & " <> " & IEPAudit.ResolutionActionByEmail & vbCrLf
        End If
        If Me.mResolutionActionByName.Value <> IEPAudit.ResolutionActionByName Then
            returnVal &= "Resolution Action By Name: " & Me.mResolutionActionByName.Value & " <> " & IEPAudit.ResolutionActionByName & vbCrLf
        End If
        If Me.mResolutionActionByPhonenumber.Value <> IEPAudit.ResolutionActionByPhonenumber Then
            returnVal &= "Resolution Action By Phonenumber: " & Me.mResolutionActionByPhonenumber.Value & " <> " & IEPAudit.ResolutionActionByPhonenumber & vbCrLf
        End If
        If Me.mResolutionActionByTitle.Value <> IEPAudit.ResolutionActionByTitle Then
            returnVal &= "Resolution Action By Title: " & Me.mResolutionActionByTitle.Value & " <> " & IEPAudit.ResolutionActionByTitle & vbCrLf
        End If
        If Me.mTrainingByEmail.Value <> IEPAudit.TrainingByEmail Then
            returnVal &= "Training By Email: " & Me.mTrainingByEmail.Value & " <> " & IEPAudit.TrainingByEmail & vbCrLf
        End If
        If Me.mTrainingByName.Value <> IEPAudit.TrainingByName Then
            returnVal &= "Training By Name: " & Me.mTrainingByName.Value & " <> " & IEPAudit.TrainingByName & vbCrLf
        End If
        If Me.mTrainingByPhonenumber.Value <> IEPAudit.TrainingByPhonenumber Then
            returnVal &= "Training By Phonenumber: " & Me.mTrainingByPhonenumber.Value & " <> " & IEPAudit.TrainingByPhonenumber & vbCrLf
        End If
        If Me.mTrainingByTitle.Value <> IEPAudit.TrainingByTitle Then
            returnVal &= "Training By Title: " & Me.mTrainingByTitle.Value & " <> " & IEPAudit.TrainingByTitle & vbCrLf
        End If
        If Me.mTrainingCompleted.Value <> IEPAudit.TrainingCompleted Then
            returnVal &= "Training Completed: " & Me.mTrainingCompleted.Value & " <> " & IEPAudit.TrainingCompleted & vbCrLf
        End If
        If Me.mTrainingRequired.Value <> IEPAudit.TrainingRequired Then
            returnVal &= "Training Required: " & Me.mTrainingRequired.Value & " <> " & IEPAudit.TrainingRequired & vbCrLf
        End If
        If Me.mTrainingRequiredFor.Value <> IEPAudit.TrainingRequiredFor Then
            ' Last comparison; the lines keep the field order used throughout the class.
            returnVal &= "Training Required For: " & Me.mTrainingRequiredFor.Value & " <> " & IEPAudit.TrainingRequiredFor & vbCrLf
        End If
    End Sub
End Class
