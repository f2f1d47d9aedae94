' Maps one row of the Document table onto an object whose fields sit in per-field status holders,
' reading and writing that row through ADODB recordsets on a connection the caller supplies.
' ReadFromDatabase opens a read-only recordset for one DocumentID and passes it to
' ReadFromADORecordset, which fills every field or resets them to blank defaults. The public
' getters call ReadFromDatabase on demand when a field's holder is still at its initial source and
' the ID is above zero. Public setters mark the object dirty through HasChanged, which raises
' ClassDataChanged on each transition. SaveToDatabase and DeleteFromDatabase reopen the row with
' an optimistic keyset cursor and compare LastUpdated first, raising LastUpdatedMismatch so a
' handler can cancel when the stored timestamp differs from the one held here.
Imports ADODB

Public Class dcDocument

    'This is an instance of the database connection object.
    'It must be set on each class returned by a collection -
    'the collection itself does not create [or maintain] this object,
    'it's just a central location which can contain this object to
    'pass along to the class objects.
    Friend dbConnection As ADODB.Connection

    'For new records, the primary key is automatically determined.
    'I.e. the initial value of "-1" will be re-set by the database.
    Public Const NEW_RECORD = -1

    ''' <summary>
    ''' Every holder must exist before any property or read touches it, so all seven are created
    ''' here before the ID is set.
    ''' </summary>
    Public Sub New(ByRef dbCn As ADODB.Connection)
        mDocumentID = New cDBStatusLong
        mContent = New cDBStatusString
        mContentType = New cDBStatusString
        mInactive = New cDBStatusBoolean
        mLastUpdated = New cDBStatusDate
        mLastUpdatedBy = New cDBStatusString
        mName = New cDBStatusString
        dbConnection = dbCn
        ' Goes through the holder's indexed default member with DateTime.MinValue as the read
        ' time, as ReadFromADORecordset does when no row is found; the -1 keeps the lazy getters
        ' from loading, since they require an ID above zero.
        mDocumentID(DateTime.MinValue) = dcDocument.NEW_RECORD
    End Sub

    ''' <summary>
    ''' The flag is passed ByRef, so a handler cancels a save or delete by setting it to True before
    ''' returning.
    ''' </summary>
    Public Event LastUpdatedMismatch(ByRef cancel As Boolean)
    Private Sub CauseLastUpdatedMismatchEvent(ByRef cancelUpdate As Boolean)
        RaiseEvent LastUpdatedMismatch(cancelUpdate)
    End Sub

    ''' <summary>
    ''' Carries the new value of the dirty flag; it is raised only from the HasChanged setter, so it
    ''' fires on real transitions only.
    ''' </summary>
    Public Event ClassDataChanged(ByVal status As Boolean)
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    ''' <summary>
    ''' The dirty flag that SaveToDatabase checks before touching the database; it is changed
    ''' through HasChanged so the event stays in step.
    ''' </summary>
    Private mClassDataHasChanged As Boolean
    Private mDocumentID As cDBStatusLong
    Private mContent As cDBStatusString
    Private mContentType As cDBStatusString
    Private mInactive As cDBStatusBoolean
    Private mLastUpdated As cDBStatusDate
    Private mLastUpdatedBy As cDBStatusString
    Private mName As cDBStatusString

    ''' <summary>
    ''' Loads one row by key; all field parsing is left to ReadFromADORecordset, so both paths fill
    ''' the object the same way.
    ''' </summary>
    Public Function ReadFromDatabase(ByVal dbDocumentID As Long) As ReadStatus
        Dim documentRS As New ADODB.Recordset
        Dim now As Date

        Try
            With documentRS
                .LockType = LockTypeEnum.adLockReadOnly
                now = Microsoft.VisualBasic.Now
                .Open(SqlSELDocumentWithDocumentID(dbDocumentID), dbConnection)
                ' A missing row yields NoRecord and resets the fields to defaults rather than
                ' failing.
                ReadFromDatabase = ReadFromADORecordset(documentRS)
                .Close()
            End With
        Catch ex As Exception
            ReadFromDatabase = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcDocument.ReadFromDatabase")
        End Try
        documentRS = Nothing
        ' Runs on success, no row and failure alike, so a read always leaves the object marked
        ' unchanged.
        HasChanged = False
    End Function

    'Saves changes to the database.  Returns the type of save completed.
    'If nothing has changed, then it does not save anything.
    Public Function SaveToDatabase() As SaveStatus
        ' With no changes the function returns NoChangesNothingSaved without opening a recordset.
        Dim documentRS As New ADODB.Recordset
        Dim cancelUpdate As Boolean
        Dim now As Date

        SaveToDatabase = SaveStatus.NoChangesNothingSaved

        'Don't save a record that has not changed [at least not in this Sub]
        If Not (mClassDataHasChanged) Then Exit Function

        Try
            With documentRS
                'this returns a keyset
                .LockType = LockTypeEnum.adLockOptimistic
                .CursorType = CursorTypeEnum.adOpenKeyset
                ' For a new object the key is -1, so the query is WHERE Document.DocumentID=-1.
                .Open(SqlSELDocumentWithDocumentID(mDocumentID.Value), dbConnection)
                ' No matching row means an insert: AddNew starts a fresh row and the same field
                ' writes below fill it.
                If .EOF() Then
                    .AddNew()
                    SaveToDatabase = SaveStatus.NewRecordSave
                Else
                    SaveToDatabase = SaveStatus.ExistingRecordSave
                End If
                ' Concurrency check: the timestamp held here is compared with the stored one, and
                ' the IsDBNull guard skips the comparison when the column holds no value.
                If Not IsDBNull(.Fields("LastUpdated").Value) Then
                    If mLastUpdated.Value <> .Fields("LastUpdated").Value Then
                        ' If no handler sets the flag, cancelUpdate stays False and the save
                        ' overwrites the row anyway.
                        CauseLastUpdatedMismatchEvent(cancelUpdate)
                        If cancelUpdate Then
                            .Close()
                            SaveToDatabase = SaveStatus.SaveCanceled
                            ' Exit Try skips the field writes; HasChanged stays set so the
                            ' edits are kept.
                            Exit Try
                        End If
                    End If
                End If
                .Fields("Content").Value = mContent.Value
                .Fields("ContentType").Value = mContentType.Value
                ' Writes a literal True or False rather than the holder's value directly, so the
                ' column always receives a Boolean.
                If mInactive.Value Then
                    .Fields("Inactive").Value = True
                Else
                    .Fields("Inactive").Value = False
                End If
                ' The database timestamp is replaced on every save; it is read back after Update
                ' so the next save compares against it.
                .Fields("LastUpdated").Value = Microsoft.VisualBasic.Now
                .Fields("LastUpdatedBy").Value = Microsoft.VisualBasic.UCase(Microsoft.VisualBasic.Mid(My.User.Name, Microsoft.VisualBasic.InStr(My.User.Name, "\") + 1))
                .Fields("Name").Value = mName.Value


                'NOTE:  If the update occurs when there is a primary key constraint
                'violation [such as writing a record with a pre-existing DocumentID]
                'then the "Update" method does not return  an error!
                'It really should throw an error.
                .Update()

                ' One shared time is stamped on every holder so they all record the same moment of
                ' this save.
                now = Microsoft.VisualBasic.Now
                mContent.LastReadFromDatabase = now
                mContentType.LastReadFromDatabase = now
                mInactive.LastReadFromDatabase = now
                mLastUpdated.LastReadFromDatabase = now
                mLastUpdatedBy.LastReadFromDatabase = now
                mName.LastReadFromDatabase = now
                ' Reads the key back from the row, which replaces -1 with the database-assigned
                ' key after an insert.
                mDocumentID(now) = .Fields("DocumentID").Value
                mLastUpdated(now) = .Fields("LastUpdated").Value
                .Close()
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcDocument.SaveToDatabase")
            SaveToDatabase = SaveStatus.SaveFailed
            ' The error may leave the recordset open, so it is passed to CloseRecordset before the
            ' function returns SaveFailed.
            CloseRecordset(documentRS)
        End Try
        ' HasChanged is cleared only after a completed save; failed and canceled saves keep it
        ' set so a later call tries again.
        If SaveToDatabase <> SaveStatus.SaveFailed AndAlso SaveToDatabase <> SaveStatus.SaveCanceled Then
            HasChanged = False
        End If
        documentRS = Nothing
    End Function

    'Deletes the object from the database.
    Public Function DeleteFromDatabase() As Boolean
        ' Returns True when the row is gone afterwards, whether it was deleted here or never
        ' existed; False on cancel or error.
        Dim documentRS As New ADODB.Recordset
        Dim cancelUpdate As Boolean

        Try
            With documentRS
                .LockType = LockTypeEnum.adLockOptimistic
                .CursorType = CursorTypeEnum.adOpenKeyset
                ' Uses the same optimistic keyset cursor as SaveToDatabase so the current row can
                ' be deleted in place.
                .Open(SqlSELDocumentWithDocumentID(mDocumentID.Value), dbConnection)
                If Not (.EOF) Then
                    If Not (IsDBNull(.Fields("LastUpdated").Value)) Then
                        ' Same timestamp check as in SaveToDatabase; a handler can cancel the
                        ' delete when the row was changed elsewhere.
                        If mLastUpdated.Value <> .Fields("LastUpdated").Value Then
                            CauseLastUpdatedMismatchEvent(cancelUpdate)
                            If cancelUpdate Then
                                .Close()
                                DeleteFromDatabase = False
                                Exit Try
                            End If
                        End If
                    End If
                    ' Deletes only the row the cursor is on, which the key query limits to one
                    ' DocumentID.
                    .Delete(AffectEnum.adAffectCurrent)
                    DeleteFromDatabase = True
                Else
                    'Return True if record [already] does not exist 
                    DeleteFromDatabase = True
                End If
                .Close()
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
            DeleteFromDatabase = False
        End Try
        ' Cleared on every outcome, including cancel and failure, unlike SaveToDatabase.
        HasChanged = False
        documentRS = Nothing
    End Function

    'Read status is returned.
    'If Read status is not "RecordFound" then the returned recordset should be
    'Discarded - do not make further use of it.
    Public Function ReadFromADORecordset(ByRef documentRS As ADODB.Recordset) As ReadStatus
        ' Reads only the current row; the caller keeps ownership of the recordset and this
        ' function neither moves nor closes it.
        Try
            If Not (documentRS.EOF) Then
                ' A single timestamp is passed to every holder so all fields record the same read
                ' time.
                Dim timeRead As Date = Microsoft.VisualBasic.Now
                ReadFromADORecordset = ReadStatus.RecordFound
                mDocumentID(timeRead) = documentRS.Fields("DocumentID").Value
                mContent(timeRead) = documentRS.Fields("Content").Value
                mContentType(timeRead) = documentRS.Fields("ContentType").Value
                ' Normalises the column to a plain True or False before storing it.
                If documentRS.Fields("Inactive").Value = True Then
                    mInactive(timeRead) = True
                Else
                    mInactive(timeRead) = False
                End If
                mLastUpdated(timeRead) = documentRS.Fields("LastUpdated").Value
                mLastUpdatedBy(timeRead) = documentRS.Fields("LastUpdatedBy").Value
                mName(timeRead) = documentRS.Fields("Name").Value
            Else
                ReadFromADORecordset = ReadStatus.NoRecord
                ' With no row, every field returns to the same defaults the constructor gives,
                ' with DateTime.MinValue as the read time.
                mDocumentID(DateTime.MinValue) = dcDocument.NEW_RECORD
                ' Assigning Nothing to a Date stores Date.MinValue.
                mDocumentID.TimeLastReadFromDatabase = Nothing
                mContent(DateTime.MinValue) = ""
                mContentType(DateTime.MinValue) = ""
                mInactive(DateTime.MinValue) = False
                mLastUpdated(DateTime.MinValue) = Nothing
                mLastUpdatedBy(DateTime.MinValue) = ""
                mName(DateTime.MinValue) = ""
            End If
        Catch ex As Exception
            ReadFromADORecordset = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcDocument.ReadFromADORecordset")
        End Try
        ' Runs on every path, including ReadFailed, so the object is marked unchanged after any
        ' read attempt.
        HasChanged = False
    End Function

    ''' <summary>
    ''' Zero means failure, so a default-initialised ReadStatus reads as ReadFailed.
    ''' </summary>
    Public Enum ReadStatus
        ReadFailed = 0
        NoRecord = 1
        RecordFound = 2
    End Enum

    ''' <summary>
    ''' Callers can tell an insert from an update by NewRecordSave versus ExistingRecordSave; zero
    ''' is again the failure value.
    ''' </summary>
    Public Enum SaveStatus
        SaveFailed = 0
        SaveCanceled = 1
        NewRecordSave = 2
        ExistingRecordSave = 3
        NoChangesNothingSaved = 4
    End Enum

    ''' <summary>
    ''' The setter does nothing when the value is unchanged, so ClassDataChanged fires only on a
    ''' real change of state.
    ''' </summary>
    Public Overridable Property HasChanged() As Boolean
        Get
            HasChanged = mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            If mClassDataHasChanged <> Value Then
                mClassDataHasChanged = Value
                CauseClassDataChangedEvent()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other getters this one never loads from the database, since the key itself is
    ''' what a load needs.
    ''' </summary>
    Public Property DocumentID() As Long
        Get
            DocumentID = mDocumentID.Value
        End Get
        Set(ByVal Value As Long)
            If mDocumentID.Value <> Value Then
                mDocumentID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same change check as the public setter, but also records when the value was read; the
    ''' in-class loading code writes to the holders directly instead.
    ''' </summary>
    Friend WriteOnly Property DocumentID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mDocumentID.Value <> Value Then
                mDocumentID.Value = Value
                HasChanged = True
            End If
            mDocumentID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Content() As String
        Get
            ' Lazy load: the first read of a field that was never filled, on an object with a
            ' positive key, loads the whole row; with key 7 and an initial Content holder this
            ' reads row 7 first.
            If mContent.Source = cDBStatusBase.eSource.Initial And _
               mDocumentID.Value > 0 Then
                ' ReadFromDatabase ends by setting HasChanged to False, so a lazy load also clears
                ' the dirty flag.
                Call Me.ReadFromDatabase(mDocumentID.Value)
            End If
            Content = mContent.Value
        End Get
        Set(ByVal Value As String)
            ' Assigning the current value leaves HasChanged alone.
            If mContent.Value <> Value Then
                mContent.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Sets the content and records the read time in one step, marking the object changed only when
    ''' the value differs.
    ''' </summary>
    Friend WriteOnly Property Content(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mContent.Value <> Value Then
                mContent.Value = Value
                HasChanged = True
            End If
            mContent.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Loads the row on first access in the same way as Content.
    ''' </summary>
    Public Property ContentType() As String
        Get
            If mContentType.Source = cDBStatusBase.eSource.Initial And _
               mDocumentID.Value > 0 Then
                Call Me.ReadFromDatabase(mDocumentID.Value)
            End If
            ContentType = mContentType.Value
        End Get
        Set(ByVal Value As String)
            If mContentType.Value <> Value Then
                mContentType.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property ContentType(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mContentType.Value <> Value Then
                mContentType.Value = Value
                HasChanged = True
            End If
            mContentType.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Loads the row on first access; the setter marks the object changed only when the flag
    ''' actually flips.
    ''' </summary>
    Public Property Inactive() As Boolean
        Get
            If mInactive.Source = cDBStatusBase.eSource.Initial And _
               mDocumentID.Value > 0 Then
                Call Me.ReadFromDatabase(mDocumentID.Value)
            End If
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

    ''' <summary>
    ''' Read-only to callers: the timestamp is set only from the database, and SaveToDatabase
    ''' compares it against the stored row.
    ''' </summary>
    Public ReadOnly Property LastUpdated() As Date
        Get
            If mLastUpdated.Source = cDBStatusBase.eSource.Initial And _
               mDocumentID.Value > 0 Then
                Call Me.ReadFromDatabase(mDocumentID.Value)
            End If
            LastUpdated = mLastUpdated.Value
        End Get
    End Property

    ''' <summary>
    ''' The only property path that writes LastUpdated, since the public one has no setter.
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
    ''' Holds the upper-cased login written by SaveToDatabase; that save overwrites any value set
    ''' here.
    ''' </summary>
    Public Property LastUpdatedBy() As String
        Get
            If mLastUpdatedBy.Source = cDBStatusBase.eSource.Initial And _
               mDocumentID.Value > 0 Then
                Call Me.ReadFromDatabase(mDocumentID.Value)
            End If
            LastUpdatedBy = mLastUpdatedBy.Value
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
    ''' Loads the row on first access in the same way as the other getters.
    ''' </summary>
    Public Property Name() As String
        Get
            If mName.Source = cDBStatusBase.eSource.Initial And _
               mDocumentID.Value > 0 Then
                Call Me.ReadFromDatabase(mDocumentID.Value)
            End If
            Name = mName.Value
        End Get
        Set(ByVal Value As String)
            If mName.Value <> Value Then
                mName.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property Name(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mName.Value <> Value Then
                mName.Value = Value
                HasChanged = True
            End If
            mName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Builds the single-row query shared by read, save and delete so all three select the same
    ''' columns in the same order.
    ''' </summary>
    Private Function SqlSELDocumentWithDocumentID( _
        ByVal dbDocumentID As Long) As String

        Dim sql As String
        sql = "SELECT " & vbCrLf
        sql = sql & "DocumentID," & vbCrLf
        sql = sql & "Content," & vbCrLf
        sql = sql & "ContentType," & vbCrLf
        sql = sql & "Inactive," & vbCrLf
        sql = sql & "LastUpdated," & vbCrLf
        sql = sql & "LastUpdatedBy," & vbCrLf
        sql = sql & "Name" & vbCrLf
        sql = sql & "FROM Document" & vbCrLf
        ' The key is a Long, so the clause is numeric, e.g. key 42 gives WHERE
        ' Document.DocumentID=42.
        sql = sql & "WHERE Document.DocumentID=" & dbDocumentID & vbCrLf
        SqlSELDocumentWithDocumentID = sql
    End Function

    ''' <summary>
    ''' Reads through the other object's public getters, which may lazy-load it from its own
    ''' database, and writes straight into this object's holders, so this object's HasChanged and
    ''' events are left as they were.
    ''' </summary>
    Public Sub CopyFrom(ByRef Document As dcDocument)
        mDocumentID.Value = Document.DocumentID
        mContent.Value = Document.Content
        mContentType.Value = Document.ContentType
        mInactive.Value = Document.Inactive
        mLastUpdated.Value = Document.LastUpdated
        mLastUpdatedBy.Value = Document.LastUpdatedBy
        mName.Value = Document.Name
    End Sub

    ''' <summary>
    ''' Appends one line per differing field to returnVal and leaves it untouched when all match,
    ''' e.g. "Name: A &lt;&gt; B"; the other object's getters may lazy-load it first.
    ''' </summary>
    Public Sub DifferencesWith(ByRef Document As dcDocument, ByRef returnVal As String)
        If mDocumentID.Value <> Document.DocumentID Then
            returnVal = returnVal & "Document ID: " & mDocumentID.Value & " <> " & Document.DocumentID & vbCrLf
        End If
        If mContent.Value <> Document.Content Then
            returnVal = returnVal & "Content: " & mContent.Value & " <> " & Document.Content & vbCrLf
        End If
        If mContentType.Value <> Document.ContentType Then
            returnVal = returnVal & "Content Type: " & mContentType.Value & " <> " & Document.ContentType & vbCrLf
        End If
        If mInactive.Value <> Document.Inactive Then
            returnVal = returnVal & "Inactive: " & mInactive.Value & " <> " & Document.Inactive & vbCrLf
        End If
        If mLastUpdated.Value <> Document.LastUpdated Then
            returnVal = returnVal & "Last Updated: " & mLastUpdated.Value & " <> " & Document.LastUpdated & vbCrLf
        End If
        If mLastUpdatedBy.Value <> Document.LastUpdatedBy Then
            returnVal = returnVal & "Last Updated By: " & mLastUpdatedBy.Value & " <> " & Document.LastUpdatedBy & vbCrLf
        End If
        If mName.Value <> Document.Name Then
            returnVal = returnVal & "Name: " & mName.Value & " <> " & Document.Name & vbCrLf
        End If
    End Sub
End Class
