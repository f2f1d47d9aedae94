''' <summary>
''' Holds one RiskCategory row (ID, risk area, description, inactive flag) in status-wrapped fields
''' and moves it to and from the database over a connection handed in at construction.
''' ReadFromDatabase and the public ReadFromADORecordset fill the fields; SaveToDatabase inserts or
''' updates the row chosen by the current ID and then reads the ID back; DeleteFromDatabase removes
''' that row. A dirty flag is set by any property setter that changes a value and cleared after
''' every read, every delete and any save that did not fail. That flag decides whether a save does
''' anything, and ClassDataChanged is raised whenever it flips. Getters for the non-key fields load
''' the whole row on first use when the ID is positive.
''' </summary>
Public Class dcRiskCategory

    ''' <summary>
    ''' Dirty flag read by SaveToDatabase; change it only through HasChanged so ClassDataChanged
    ''' stays in step with it.
    ''' </summary>
    Private bClassDataHasChanged As Boolean

    Private mRiskCategoryID As cDBStatusLong
    Private mRiskAreaID As cDBStatusLong
    Private mDescription As cDBStatusString
    Private mInactive As cDBStatusBoolean

    ''' <summary>
    ''' Non-positive, so the lazy getters never query for it, and the SELECT for it finds no row,
    ''' which makes SaveToDatabase insert.
    ''' </summary>
    Public Const NEW_RECORD = -1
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

    ''' <summary>
    ''' Shared by all three database methods; this class never opens or closes it.
    ''' </summary>
    Friend dbConnection As ADODB.Connection

    Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.New()
        mRiskCategoryID = New cDBStatusLong
        mRiskAreaID = New cDBStatusLong
        mDescription = New cDBStatusString
        mInactive = New cDBStatusBoolean

        dbConnection = dbCn
        ' A fresh object starts as a new, unsaved record.
        mRiskCategoryID.Item(Date.MinValue) = NEW_RECORD
    End Sub

    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(bClassDataHasChanged)
    End Sub

    Public Function ReadFromDatabase(ByVal dbRiskCategoryID As Long) As ReadStatus
        Dim RiskCategoryRS As ADODB.Recordset
        Dim ReadTime As Date
        RiskCategoryRS = New ADODB.Recordset
        Try
            With RiskCategoryRS
                .LockType = ADODB.LockTypeEnum.adLockReadOnly
                ReadTime = Now()
                ' Reads only the current row; ReadFromADORecordset does the field copying and
                ' picks the returned status.
                .Open(SqlSELRiskAssessmentWithRiskCategoryID(dbRiskCategoryID), dbConnection)
                ReadFromDatabase = ReadFromADORecordset(RiskCategoryRS)
                .Close()
            End With
        Catch excep As Exception
            ReadFromDatabase = ReadStatus.ReadFailed
            MsgBox(excep.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "dcRiskCategory.ReadFromDatabase")
        End Try
        RiskCategoryRS = Nothing
        ' Runs on failure too, so a failed read also clears the flag.
        HasChanged = False
    End Function

    Public Function SaveToDatabase() As SaveStatus
        Dim RiskCategoryRS As ADODB.Recordset

        RiskCategoryRS = New ADODB.Recordset

        ' With no edits nothing is opened; the recordset created above is simply dropped.
        If bClassDataHasChanged = False Then
            Return SaveStatus.NoChangesNothingSaved
        End If
        Try
            With RiskCategoryRS
                .LockType = ADODB.LockTypeEnum.adLockOptimistic
                .CursorType = ADODB.CursorTypeEnum.adOpenKeyset

                .Open(SqlSELRiskAssessmentWithRiskCategoryID(mRiskCategoryID.Value), dbConnection)

                ' No row for the current ID (for example ID -1) means insert; otherwise the found
                ' row is updated in place.
                If .EOF Then
                    .AddNew()
                    SaveToDatabase = SaveStatus.NewRecordSave
                Else
                    SaveToDatabase = SaveStatus.ExistingRecordSave
                End If

                ' RiskCategoryID itself is never written, so the row key cannot be changed through
                ' a save.
                .Fields("RiskAreaID").Value = mRiskAreaID.Value
                .Fields("Description").Value = mDescription.Value
                If mInactive.Value Then
                    .Fields("Inactive").Value = True
                Else
                    .Fields("Inactive").Value = False
                End If

                .Update()

                Dim ReadTime As Date = Now
                mRiskAreaID.LastReadFromDatabase = ReadTime
                mDescription.LastReadFromDatabase = ReadTime
                mInactive.LastReadFromDatabase = ReadTime

                ' Taken from the row after Update, so an inserted record takes on the ID the row
                ' now holds instead of -1.
                mRiskCategoryID.Item(ReadTime) = CLng(.Fields("RiskCategoryID").Value)

                .Close()
            End With

        Catch excep As Exception
            MsgBox(excep.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "dcRiskCategory.SaveToDatabase")
            SaveToDatabase = SaveStatus.SaveFailed
            CloseRecordset(RiskCategoryRS)
        End Try

        ' Runs only after a successful save, so a failed save keeps the flag and the edits stay
        ' pending.
        If SaveToDatabase <> SaveStatus.SaveFailed Then HasChanged = False
        RiskCategoryRS = Nothing
    End Function

    Public Function DeleteFromDatabase() As Boolean
        Dim RiskCategoryRS As ADODB.Recordset
        RiskCategoryRS = New ADODB.Recordset
        Try
            With RiskCategoryRS
                .LockType = ADODB.LockTypeEnum.adLockOptimistic
                .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
                .Open(SqlSELRiskAssessmentWithRiskCategoryID(mRiskCategoryID.Value), dbConnection)

                ' Reports True whether or not a row existed; only an exception gives False.
                If Not .EOF Then
                    .Delete()
                    DeleteFromDatabase = True
                Else
                    DeleteFromDatabase = True
                End If
                .Close()
            End With
        Catch excep As Exception
            MsgBox(excep.Message)
            DeleteFromDatabase = False
        End Try
        ' The ID is left as it was, so a later save after fresh edits finds no row and inserts
        ' again.
        HasChanged = False
        RiskCategoryRS = Nothing
    End Function

    ''' <summary>
    ''' Public so a caller that has opened its own recordset can load the row under its cursor; the
    ''' cursor is not moved.
    ''' </summary>
    Public Function ReadFromADORecordset(ByRef RiskCategoryRS As ADODB.Recordset) As ReadStatus
        Dim ReadTime As Date

        Try
            If RiskCategoryRS.EOF = False Then
                ReadTime = Now
                ReadFromADORecordset = ReadStatus.RecordFound
                mRiskCategoryID.Item(ReadTime) = CLng(RiskCategoryRS.Fields("RiskCategoryID").Value)
                mRiskAreaID.Item(ReadTime) = CLng(RiskCategoryRS.Fields("RiskAreaID").Value)
                mDescription.Item(ReadTime) = CStr(RiskCategoryRS.Fields("Description").Value)
                ' Anything other than True in the column is stored as False.
                If RiskCategoryRS.Fields("Inactive").Value = True Then
                    mInactive.Item(ReadTime) = True
                Else
                    mInactive.Item(ReadTime) = False
                End If
            Else
                ' An empty recordset resets every field to new-record defaults stamped with
                ' Date.MinValue, so the object behaves like a freshly constructed one.
                ReadFromADORecordset = ReadStatus.NoRecord
                mRiskCategoryID.Item(Date.MinValue) = NEW_RECORD
                mRiskCategoryID.TimeLastReadFromDatabase = Nothing
                mRiskAreaID.Item(Date.MinValue) = 0
                mDescription.Item(Date.MinValue) = ""
                mInactive.Item(Date.MinValue) = False
            End If
        Catch excep As Exception
            ' Fields assigned before the exception keep their new values.
            ReadFromADORecordset = ReadStatus.ReadFailed
            MsgBox(excep.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "dcRiskCategory.ReadFromADORecordset")
        End Try

        HasChanged = False
    End Function

    Public Overridable Property HasChanged() As Boolean
        Get
            HasChanged = bClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            ' Raises the event only when the value actually flips; setting True twice raises it
            ' once.
            If bClassDataHasChanged <> Value Then
                bClassDataHasChanged = Value
                CauseClassDataChangedEvent()
            End If
        End Set
    End Property

    Public Property RiskCategoryID() As Long
        Get
            RiskCategoryID = mRiskCategoryID.Value
        End Get
        Set(ByVal Value As Long)
            ' Changing the ID marks the object dirty, and the next save then targets the row with
            ' the new ID, inserting if none exists.
            If mRiskCategoryID.Value <> Value Then
                mRiskCategoryID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same as the public setter, but also stamps the time the value was read from the database.
    ''' </summary>
    Friend WriteOnly Property RiskCategoryID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mRiskCategoryID.Value <> Value Then
                mRiskCategoryID.Value = Value
                HasChanged = True
            End If
            mRiskCategoryID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property RiskAreaID() As Long
        Get
            ' Lazy load: ID 5 with RiskAreaID still at its initial source queries row 5, and that
            ' reload replaces all four fields and clears HasChanged.
            If mRiskAreaID.Source = cDBStatusBase.eSource.Initial And mRiskCategoryID.Value > 0 Then
                ReadFromDatabase(mRiskCategoryID.Value)
            End If
            RiskAreaID = mRiskAreaID.Value
        End Get
        Set(ByVal Value As Long)
            If mRiskAreaID.Value <> Value Then
                mRiskAreaID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Still flags a change when the value differs, then records the read time.
    ''' </summary>
    Friend WriteOnly Property RiskAreaID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mRiskAreaID.Value <> Value Then
                mRiskAreaID.Value = Value
                HasChanged = True
            End If
            mRiskAreaID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Description() As String
        Get
            ' Same lazy load as RiskAreaID, so reading Description can overwrite other fields and
            ' reset the dirty flag.
            If mDescription.Source = cDBStatusBase.eSource.Initial And mRiskCategoryID.Value > 0 Then
                ReadFromDatabase(mRiskCategoryID.Value)
            End If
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
            ' Same lazy load as RiskAreaID.
            If mInactive.Source = cDBStatusBase.eSource.Initial And mRiskCategoryID.Value > 0 Then
                ReadFromDatabase(mRiskCategoryID.Value)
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
    ''' The Long is joined straight into the text, so ID 12 gives "WHERE
    ''' RiskCategory.RiskCategoryID=12"; each column sits on its own line.
    ''' </summary>
    Private Function SqlSELRiskAssessmentWithRiskCategoryID(ByVal dbRiskCategoryID As Long) As String
        Dim sSQL As String
        sSQL = "SELECT " & vbNewLine
        sSQL = sSQL & "RiskCategoryID," & vbNewLine
        sSQL = sSQL & "RiskAreaID," & vbNewLine
        sSQL = sSQL & "Description," & vbNewLine
        sSQL = sSQL & "Inactive" & vbNewLine
        sSQL = sSQL & "FROM RiskCategory" & vbNewLine
        sSQL = sSQL & "WHERE RiskCategory.RiskCategoryID=" & dbRiskCategoryID & vbNewLine
        Return sSQL
    End Function

    ''' <summary>
    ''' Carries the flag's new value.
    ''' </summary>
    Public Event ClassDataChanged(ByVal Status As Boolean)

    ''' <summary>
    ''' Reads go through the source's public getters, which can trigger its lazy load; writes go
    ''' straight to the wrappers, so this object's dirty flag is not set and no event is raised.
    ''' </summary>
    Public Sub CopyFrom(ByRef RiskCategory As dcRiskCategory)
        mRiskCategoryID.Value = RiskCategory.RiskCategoryID
        mRiskAreaID.Value = RiskCategory.RiskAreaID
        mDescription.Value = RiskCategory.Description
        mInactive.Value = RiskCategory.Inactive
    End Sub
End Class
