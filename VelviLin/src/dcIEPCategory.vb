' Holds one IEPCategory row (ID, Detail, Inactive, Name) in memory and moves it to and from the
' database through ADO recordsets opened on the shared connection. ReadFromDatabase opens a
' single-row SELECT and hands it to ReadFromADORecordset. SaveToDatabase and DeleteFromDatabase
' open the same SELECT with an optimistic lock and then insert, update or delete. Every setter
' that alters a value sets HasChanged, which raises ClassDataChanged on each transition, and
' saving is skipped while the flag is False. On a saved record, the getters reload the whole row
' the first time a field still at its initial source is read.
Imports ADODB
Public Class dcIEPCategory
    ''' <summary>
    ''' Marks an unsaved record. Because it is not above zero, the property getters never try to
    ''' reload a record that carries it.
    ''' </summary>
    Public Const NEW_RECORD As Int32 = -1
    Friend dbConnection As Connection
    ''' <summary>
    ''' Dirty flag checked by SaveToDatabase. Change it through HasChanged so that ClassDataChanged
    ''' fires.
    ''' </summary>
    Private mClassDataHasChanged As Boolean
    Private mIEPCategoryID As New cDBStatusLong
    Private mDetail As New cDBStatusString
    Private mInactive As New cDBStatusBoolean
    Private mName As New cDBStatusString


    ''' <summary>
    ''' Raised with the new flag value only when HasChanged actually flips, not on every edit.
    ''' </summary>
    Public Event ClassDataChanged(ByVal status As Boolean)
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    ''' <summary>
    ''' The connection is stored as given, not opened here, and every database method uses it. The
    ''' ID starts at NEW_RECORD, so the first save inserts a row.
    ''' </summary>
    Public Sub New(ByRef dbCn As Connection)
        dbConnection = dbCn
        mIEPCategoryID.Value(Nothing) = NEW_RECORD
    End Sub
    Public Enum ReadStatus
        ReadFailed = 0
        NoRecord = 1
        RecordFound = 2
    End Enum

    ''' <summary>
    ''' NoChangesNothingSaved is returned without touching the database when HasChanged is False.
    ''' </summary>
    Public Enum SaveStatus
        SaveFailed = 0
        SaveCanceled = 1
        NewRecordSave = 2
        ExistingRecordSave = 3
        NoChangesNothingSaved = 4
    End Enum

    ''' <summary>
    ''' Loads the row with the given ID into this object and resets the fields to a blank new record
    ''' when nothing matches. Errors are shown in a message box instead of being thrown, and
    ''' HasChanged ends False even after a failed read.
    ''' </summary>
    Public Function ReadFromDatabase(ByVal dbIEPCategoryID As Int64) As ReadStatus
        Dim NowDateTime As Date
        Dim RS As New ADODB.Recordset
        Dim rtnVal As ReadStatus
        Try
            ' A read-only lock is enough because the row is only copied from.
            RS.LockType = LockTypeEnum.adLockReadOnly
            NowDateTime = Now
            RS.Open(SqlSELIEPCategoryWithIEPCategoryID(dbIEPCategoryID), dbConnection)
            rtnVal = ReadFromADORecordset(RS)
            RS.Close()
        Catch ex As Exception
            rtnVal = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcIEPCategory.ReadFromDatabase")
        End Try
        RS = Nothing
        HasChanged = False
        ReadFromDatabase = rtnVal
    End Function

    ''' <summary>
    ''' Writes the fields to the row whose ID matches, inserting a row when none does. Example: a
    ''' new object has ID -1, so the SELECT for -1 returns EOF, AddNew runs and the result is
    ''' NewRecordSave.
    ''' </summary>
    Public Function SaveToDatabase() As SaveStatus
        Dim myNow As Date
        Dim rs As New ADODB.Recordset
        Dim rtnVal As SaveStatus = SaveStatus.NoChangesNothingSaved
        If Not mClassDataHasChanged Then
            rtnVal = SaveStatus.NoChangesNothingSaved
            SaveToDatabase = rtnVal
            Exit Function
        End If

        Try
            rs.LockType = LockTypeEnum.adLockOptimistic
            rs.CursorType = CursorTypeEnum.adOpenDynamic
            rs.Open(SqlSELIEPCategoryWithIEPCategoryID(mIEPCategoryID.Value), dbConnection)
            If rs.EOF Then
                rs.AddNew()
                rtnVal = SaveStatus.NewRecordSave
            Else
                rtnVal = SaveStatus.ExistingRecordSave
            End If
            ' A blank or all-space Detail is stored as NULL, and ReadFromADORecordset turns a NULL
            ' or empty Detail back into an empty string.
            If Trim(mDetail.Value) = "" Then
                rs.Fields("Detail").Value = DBNull.Value
            Else
                rs.Fields("Detail").Value = mDetail.Value
            End If
            rs.Fields("Inactive").Value = mInactive.Value
            rs.Fields("Name").Value = mName.Value
            rs.Update()
            myNow = Now
            mDetail.LastReadFromDatabase = myNow
            mInactive.LastReadFromDatabase = myNow
            mName.LastReadFromDatabase = myNow
            ' The ID column is never assigned here, so the value read after Update is the row's
            ' own key. For an inserted row it replaces NEW_RECORD.
            mIEPCategoryID.Value(myNow) = rs.Fields("IEPCategoryID").Value
            rs.Close()
        Catch ex As Exception
            ' Closes the recordset before reporting the error, then falls through with SaveFailed.
            CloseRecordset(rs)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcIEPCategory.SaveToDatabase")
            rtnVal = SaveStatus.SaveFailed
        End Try
        ' A failed save keeps HasChanged, so a retry saves the same edits again.
        If rtnVal <> SaveStatus.SaveFailed Then HasChanged = False
        rs = Nothing
        SaveToDatabase = rtnVal
    End Function

    ''' <summary>
    ''' Deletes the row with the current ID. It returns True also when no such row exists and False
    ''' only on an error. The in-memory fields, ID included, are left as they were, and HasChanged
    ''' is cleared either way.
    ''' </summary>
    Public Function DeleteFromDatabase() As Boolean
        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset
        Try
            rs.LockType = LockTypeEnum.adLockOptimistic
            rs.CursorType = CursorTypeEnum.adOpenDynamic
            rs.Open(SqlSELIEPCategoryWithIEPCategoryID(mIEPCategoryID.Value), dbConnection)
            If Not rs.EOF Then
                rs.Delete(AffectEnum.adAffectCurrent)
                DeleteFromDatabase = True
            Else
                DeleteFromDatabase = True
            End If
            rs.Close()
        Catch ex As Exception
            CloseRecordset(rs)
            MsgBox(ex.Message)
            DeleteFromDatabase = False
        End Try
        HasChanged = False
        rs = Nothing
    End Function

    ''' <summary>
    ''' Copies the current row of a recordset the caller opened, without moving or closing it. On
    ''' EOF the fields reset to a blank record with ID NEW_RECORD.
    ''' </summary>
    Public Function ReadFromADORecordset( _
            ByRef iEPCategoryRS As ADODB.Recordset) As ReadStatus
        Dim myNow As Date
        Dim rtnVal As ReadStatus
        Try
            If Not iEPCategoryRS.EOF Then
                myNow = Now
                rtnVal = ReadStatus.RecordFound
                mIEPCategoryID.Value(myNow) = iEPCategoryRS.Fields("IEPCategoryID").Value
                ' A zero ActualSize, meaning NULL or empty, becomes an empty string instead of the
                ' raw field value.
                If iEPCategoryRS.Fields("Detail").ActualSize > 0 Then
                    mDetail.Value(myNow) = iEPCategoryRS.Fields("Detail").Value
                Else
                    mDetail.Value(myNow) = ""
                End If
                ' Normalises the stored field to a plain Boolean.
                If iEPCategoryRS.Fields("Inactive").Value = True Then
                    mInactive.Value(myNow) = True
                Else
                    mInactive.Value(myNow) = False
                End If

                mName.Value(myNow) = iEPCategoryRS.Fields("Name").Value
            Else
                rtnVal = ReadStatus.NoRecord
                mIEPCategoryID.Value(Nothing) = NEW_RECORD
                mIEPCategoryID.TimeLastReadFromDatabase = Nothing

                mDetail.Value(Nothing) = ""

                mInactive.Value(Nothing) = False

                mName.Value(Nothing) = ""

            End If
        Catch ex As Exception
            rtnVal = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcIEPCategory.ReadFromADORecordset")
        End Try
        ' Any edits that were pending are replaced by the load, so the flag is cleared.
        HasChanged = False
        ReadFromADORecordset = rtnVal
    End Function

    ''' <summary>
    ''' Setting the same value does nothing. Only a real change raises ClassDataChanged.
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
    ''' A new ID points later saves, deletes and lazy reloads at that row. It does not reload the
    ''' other fields.
    ''' </summary>
    Public Property IEPCategoryID() As Int64
        Get
            IEPCategoryID = mIEPCategoryID.Value
        End Get
        Set(ByVal Value As Int64)
            If mIEPCategoryID.Value <> Value Then
                mIEPCategoryID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' This overload also records when the value was read, and it still sets HasChanged if the
    ''' value differs.
    ''' </summary>
    Friend WriteOnly Property IEPCategoryID(ByVal TimeReadFromDB As Date) As Int64
        Set(ByVal Value As Int64)
            If mIEPCategoryID.Value <> Value Then
                mIEPCategoryID.Value = Value
                HasChanged = True
            End If
            mIEPCategoryID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property


    Public Property Detail() As String
        Get
            ' The first read of a field still at its initial source, on a saved record, reloads
            ' all fields. Fields that were already set are kept and still count as changes.
            If mDetail.Source = cDBStatusBase.eSource.Initial And mIEPCategoryID.Value > 0 Then
                ' Example: with ID 5, Name set to X and Detail never read, reading Detail keeps X.
                ' The reload restores the stored name and clears HasChanged, and then Name is set
                ' back to X.
                Dim pendingName As String = mName.Value, pendingInactive As Boolean = mInactive.Value
                Dim keepName As Boolean = mName.Source <> cDBStatusBase.eSource.Initial, keepInactive As Boolean = mInactive.Source <> cDBStatusBase.eSource.Initial
                ReadFromDatabase(mIEPCategoryID.Value)
                If keepName Then Me.Name = pendingName
                If keepInactive Then Me.Inactive = pendingInactive
            End If
            Detail = mDetail.Value
        End Get
        Set(ByVal Value As String)
            ' Only a differing value marks the record changed, so assigning the same string twice
            ' leaves HasChanged alone.
            If mDetail.Value <> Value Then
                mDetail.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Detail(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mDetail.Value <> Value Then
                mDetail.Value = Value
                HasChanged = True
            End If
            mDetail.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Inactive() As Boolean
        Get
            ' Same lazy reload as Detail, keeping pending Name and Detail edits across it.
            If mInactive.Source = cDBStatusBase.eSource.Initial And mIEPCategoryID.Value > 0 Then
                Dim pendingName As String = mName.Value, pendingDetail As String = mDetail.Value
                Dim keepName As Boolean = mName.Source <> cDBStatusBase.eSource.Initial, keepDetail As Boolean = mDetail.Source <> cDBStatusBase.eSource.Initial
                ReadFromDatabase(mIEPCategoryID.Value)
                If keepName Then Me.Name = pendingName
                If keepDetail Then Me.Detail = pendingDetail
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

    Public Property Name() As String
        Get
            ' Same lazy reload, keeping pending Detail and Inactive edits across it.
            If mName.Source = cDBStatusBase.eSource.Initial And mIEPCategoryID.Value > 0 Then
                Dim pendingDetail As String = mDetail.Value, pendingInactive As Boolean = mInactive.Value
                Dim keepDetail As Boolean = mDetail.Source <> cDBStatusBase.eSource.Initial, keepInactive As Boolean = mInactive.Source <> cDBStatusBase.eSource.Initial
                ReadFromDatabase(mIEPCategoryID.Value)
                If keepDetail Then Me.Detail = pendingDetail
                If keepInactive Then Me.Inactive = pendingInactive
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
    ''' Builds the single-row SELECT shared by reading, saving and deleting. The ID is written into
    ''' the text as a number.
    ''' </summary>
    Private Function SqlSELIEPCategoryWithIEPCategoryID(ByVal dbIEPCategoryID As Int64) As String
        Dim rtnVal As String
        rtnVal = "SELECT " & vbNewLine
        rtnVal += "IEPCategoryID," & vbNewLine
        rtnVal += "Detail," & vbNewLine
        rtnVal += "Inactive," & vbNewLine
        rtnVal += "Name" & vbNewLine
        rtnVal += "FROM IEPCategory" & vbNewLine
        rtnVal += "WHERE IEPCategory.IEPCategoryID=" & dbIEPCategoryID & vbNewLine
        SqlSELIEPCategoryWithIEPCategoryID = rtnVal
    End Function

    ''' <summary>
    ''' Reads through the other object's public getters, which can trigger its lazy reload. It
    ''' writes this object's fields directly, so HasChanged here is not set.
    ''' </summary>
    Public Sub CopyFrom(ByRef IEPCategory As dcIEPCategory)
        mIEPCategoryID.Value = IEPCategory.IEPCategoryID
        mDetail.Value = IEPCategory.Detail
        mInactive.Value = IEPCategory.Inactive
        mName.Value = IEPCategory.Name
    End Sub

    ''' <summary>
    ''' Appends one line per differing field to returnVal in the form Field: this &lt;&gt; other,
    ''' and appends nothing when all fields match. The other object's getters can trigger its lazy
    ''' reload, while this object's values are read without one.
    ''' </summary>
    Public Sub DifferencesWith(ByRef IEPCategory As dcIEPCategory, ByRef returnVal As String)
        If mIEPCategoryID.Value <> IEPCategory.IEPCategoryID Then
            returnVal += "IEPCategory ID: " & mIEPCategoryID.Value & " <> " & IEPCategory.IEPCategoryID & vbNewLine
        End If
        If mDetail.Value <> IEPCategory.Detail Then
            returnVal += "Detail: " & mDetail.Value & " <> " & IEPCategory.Detail & vbNewLine
        End If
        If mInactive.Value <> IEPCategory.Inactive Then
            returnVal += "Inactive: " & mInactive.Value & " <> " & IEPCategory.Inactive & vbNewLine
        End If
        If mName.Value <> IEPCategory.Name Then
            returnVal += "Name: " & mName.Value & " <> " & IEPCategory.Name & vbNewLine
        End If
    End Sub

End Class
