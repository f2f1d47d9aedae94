Option Strict Off
Option Explicit On
''' <summary>
''' Each field has two setters. The Public one is for callers and marks the item changed. The Friend
''' one, which takes a time, is for loading and also records when the value was read. Both load
''' paths clear HasChanged at the end, because the Friend setters set it whenever a value differs.
''' </summary>
Public Class dcRiskAssessmentDetail

    ' The dcRiskAssessmentDetail is a data class holding all the data items of a
    ' RiskAssessmentDetail.  It provides lazy reading for the data items.  What this means
    ' is that when a class is initialized it will NOT automatically read and populate the
    ' data items from the database.  Only when you attempt to read an item will it
    ' actually do so.  This is useful for situations where you may wish to study other
    ' objects before you decide to read any data from the database.  The main advantage
    ' though is that if you initialize a number of objects but only read from those
    ' objects required then you will save database reads.
    Public Enum ReadStatus
        ReadFailed
        NoRecord
        RecordFound
    End Enum
    Public Enum SaveStatus
        SaveFailed
        SaveCanceled ' no longer used
        NewRecordSave ' record added
        ExistingRecordSave 'record updated
        NoChangesNothingSaved
    End Enum

    ' You can pass an existing connection if one is used already by the caller.
    Friend dbConnection As ADODB.Connection

    Private mClassDataHasChanged As Boolean
    Public Event ClassDataChanged(ByVal status As Boolean)

    ''' <summary>
    ''' Each member holds its value together with the time it was last read from the database. A
    ''' time of Date.MinValue marks a default that did not come from a row.
    ''' </summary>
    Private mRiskAssessmentDetailID As New cDBStatusLong
    Private mRiskAreaID As New cDBStatusLong
    Private mRiskAssessmentID As New cDBStatusLong
    Private mRiskCriteriaID As New cDBStatusLong
    Private mDescription As New cDBStatusString
    Private mHazardRemoved As New cDBStatusBoolean
    Private mIsChecked As New cDBStatusBoolean
    Private mWeight As New cDBStatusSingle
    Private mRemarks As New cDBStatusString

    ''' <summary>
    ''' The connection is only stored here. This class never opens or closes it, so the caller must
    ''' keep it open for every read, save or delete.
    ''' </summary>
    Public Sub New(ByRef dbCn As ADODB.Connection)
        dbConnection = dbCn
        ' A new record always will have an identifier of NewRecord.
        mRiskAssessmentDetailID(Date.MinValue) = NEW_RECORD
    End Sub

    ''' <summary>
    ''' Lazy reads run only for identifiers above zero, so this value never reaches the database on
    ''' a read. A save looks it up, finds no row and adds one.
    ''' </summary>
    Public Const NEW_RECORD As Integer = -1

    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    ''' <summary>
    ''' A failure is reported in a message box and returned as ReadFailed rather than thrown, so
    ''' callers must check the result.
    ''' </summary>
    Public Function ReadFromDatabase(ByVal dbRiskAssessmentDetailID As Long) As ReadStatus
        Dim rs As New ADODB.Recordset
        Dim timeNow As Date
        Dim ReadResult As ReadStatus

        Try
            rs.LockType = ADODB.LockTypeEnum.adLockReadOnly
            timeNow = Now()
            rs.Open(SqlSELRiskAssessmentDetailWithRiskAssessmentDetailID(dbRiskAssessmentDetailID), dbConnection)
            ReadResult = ReadFromADORecordset(rs)
            rs.Close()
        Catch ex As Exception
            ReadResult = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcRiskAssessmentDetail.ReadFromDatabase")
        End Try
        rs = Nothing
        ' The Friend setters used during the load set HasChanged whenever a value differs, so it
        ' is cleared here.
        HasChanged = False
        Return ReadResult
    End Function

    Public Function SaveToDatabase() As SaveStatus
        Dim rs As New ADODB.Recordset
        Dim timeNow As Date
        Dim status As SaveStatus = SaveStatus.NoChangesNothingSaved
        Dim ex As Exception

        ' Calling a save when the class has no changes should simply return
        If mClassDataHasChanged = False Then
            status = SaveStatus.NoChangesNothingSaved
            Return status
        End If
        Try
            ' Optimistic locking with a keyset cursor lets the same recordset add, update or
            ' delete the row. A read-only recordset would refuse those calls.
            rs.LockType = ADODB.LockTypeEnum.adLockOptimistic
            rs.CursorType = ADODB.CursorTypeEnum.adOpenKeyset

            ' Reload the record for update.
            rs.Open(SqlSELRiskAssessmentDetailWithRiskAssessmentDetailID(mRiskAssessmentDetailID.Value), dbConnection)

            ' Check whether this is a new record.
            If (rs.EOF) Then
                ' No row matches the identifier, which is always the case for NEW_RECORD. A row is
                ' added, and the save reports NewRecordSave.
                rs.AddNew()
                status = SaveStatus.NewRecordSave
            Else
                status = SaveStatus.ExistingRecordSave
            End If

            rs("RiskAreaID").Value = mRiskAreaID.Value
            rs("RiskAssessmentID").Value = mRiskAssessmentID.Value
            rs("RiskCriteriaID").Value = mRiskCriteriaID.Value
            rs("Description").Value = mDescription.Value
            rs("HazardRemoved").Value = mHazardRemoved.Value
            rs("IsChecked").Value = mIsChecked.Value
            rs("Weight").Value = mWeight.Value
            ' An empty Remarks is stored as NULL. The read path turns NULL back into "", so a
            ' round trip keeps the value the same.
            If mRemarks.Value = "" Then
                rs("Remarks").Value = System.DBNull.Value
            Else
                rs("Remarks").Value = mRemarks.Value
            End If
            rs.Update() ' finished adding new record or updating existing record
            timeNow = Now()
            ' After a successful save, every field is stamped with the same save time, as if it
            ' had just been read.
            mRiskAreaID.LastReadFromDatabase = timeNow
            mRiskAssessmentID.LastReadFromDatabase = timeNow
            mRiskCriteriaID.LastReadFromDatabase = timeNow
            mDescription.LastReadFromDatabase = timeNow
            mHazardRemoved.LastReadFromDatabase = timeNow
            mIsChecked.LastReadFromDatabase = timeNow
            mWeight.LastReadFromDatabase = timeNow
            mRemarks.LastReadFromDatabase = timeNow
            ' The identifier is taken back from the written row, so a newly added item carries its
            ' row key from now on. Later saves and deletes then find that row instead of adding
            ' another.
            mRiskAssessmentDetailID(timeNow) = rs("RiskAssessmentDetailID").Value
            rs.Close()

        Catch ex
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcRiskAssessmentDetail.SaveToDatabase")
            status = SaveStatus.SaveFailed
            CloseRecordset(rs)
        End Try
        ' changes saved to database.  Reset the has changed property.
        If status <> SaveStatus.SaveFailed Then HasChanged = False

        rs = Nothing
        Return status
    End Function

    ''' <summary>
    ''' Returns True both when the row was deleted and when no row matched. Only an error returns
    ''' False. The identifier is left as it is.
    ''' </summary>
    Public Function DeleteFromDatabase() As Boolean

        ' Returns True if the delete went successfully.
        Dim rs As New ADODB.Recordset

        Try
            rs.LockType = ADODB.LockTypeEnum.adLockOptimistic
            rs.CursorType = ADODB.CursorTypeEnum.adOpenKeyset

            ' Reload the record for editing.
            rs.Open(SqlSELRiskAssessmentDetailWithRiskAssessmentDetailID(mRiskAssessmentDetailID.Value), dbConnection)

            If Not rs.EOF Then
                rs.Delete(ADODB.AffectEnum.adAffectCurrent)
                DeleteFromDatabase = True
            Else
                ' This record does not exist.  It may have already been deleted.
                DeleteFromDatabase = True
            End If
            rs.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            DeleteFromDatabase = False
        End Try
        ' The data class has no info. in the database so we cannot have changed.
        HasChanged = False
        rs = Nothing
    End Function

    ''' <summary>
    ''' Reads only the current row. The recordset is neither advanced nor closed, so a caller can
    ''' step through a multi-row recordset and reuse this for each row. Columns are read by name,
    ''' not by position.
    ''' </summary>
    Public Function ReadFromADORecordset(ByRef riskAssessmentDetailRS As ADODB.Recordset) As ReadStatus
        Dim timeNow As Date
        Dim ReadResult As ReadStatus
        Dim ex As Exception

        Try
            ' Before we read the members, check whether the recordset is empty.
            If Not riskAssessmentDetailRS.EOF Then
                timeNow = Now()
                ReadResult = ReadStatus.RecordFound
                ' The identifier is set first, so the other members are filled under the key they
                ' belong to.
                mRiskAssessmentDetailID(timeNow) = riskAssessmentDetailRS("RiskAssessmentDetailID").Value
                mRiskAreaID(timeNow) = riskAssessmentDetailRS("RiskAreaID").Value
                mRiskAssessmentID(timeNow) = riskAssessmentDetailRS("RiskAssessmentID").Value
                mRiskCriteriaID(timeNow) = riskAssessmentDetailRS("RiskCriteriaID").Value
                mDescription(timeNow) = riskAssessmentDetailRS("Description").Value
                mHazardRemoved(timeNow) = riskAssessmentDetailRS("HazardRemoved").Value
                mIsChecked(timeNow) = riskAssessmentDetailRS("IsChecked").Value
                mWeight(timeNow) = riskAssessmentDetailRS("Weight").Value
                If IsDBNull(riskAssessmentDetailRS("Remarks").Value) Then
                    mRemarks(timeNow) = ""
                Else
                    mRemarks(timeNow) = riskAssessmentDetailRS("Remarks").Value
                End If
            Else
                ' With no row, every member is reset to a default stamped Date.MinValue. The
                ' identifier goes back to NEW_RECORD, so a later save adds a new row.
                ReadResult = ReadStatus.NoRecord
                ' Record not found so initialize
                mRiskAssessmentDetailID(Date.MinValue) = NEW_RECORD
                mRiskAssessmentDetailID.TimeLastReadFromDatabase = Nothing
                mRiskAreaID(Date.MinValue) = 0
                mRiskAssessmentID(Date.MinValue) = 0
                mRiskCriteriaID(Date.MinValue) = 0
                mDescription(Date.MinValue) = ""
                mHazardRemoved(Date.MinValue) = False
                mIsChecked(Date.MinValue) = False
                mWeight(Date.MinValue) = 0.0F
                mRemarks(Date.MinValue) = ""
            End If
        Catch ex
            ReadResult = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcRiskAssessmentDetail.ReadFromADORecordset")
        End Try

        ' The class was populated. Its data member was read. Register this.
        HasChanged = False
        Return ReadResult
    End Function

    Public Overridable Property HasChanged() As Boolean
        Get
            HasChanged = mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            ' The event fires only when the flag actually flips, so repeated sets to the same
            ' value raise nothing.
            If mClassDataHasChanged <> Value Then
                mClassDataHasChanged = Value
                ' Callers can monitor whether got dirty by watching the ClassDataChanged event.
                CauseClassDataChangedEvent()
            End If
        End Set
    End Property

    Public Property RiskAssessmentDetailID() As Long
        Get
            RiskAssessmentDetailID = mRiskAssessmentDetailID.Value
        End Get
        Set(ByVal Value As Long)
            If mRiskAssessmentDetailID.Value <> Value Then
                mRiskAssessmentDetailID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' This setter is for load paths. It stores the value and the time it was read. It still sets
    ''' HasChanged when the value differs, which is why the loaders reset the flag afterwards.
    ''' </summary>
    Friend WriteOnly Property RiskAssessmentDetailID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mRiskAssessmentDetailID.Value <> Value Then
                mRiskAssessmentDetailID.Value = Value
                HasChanged = True
            End If
            mRiskAssessmentDetailID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property RiskAreaID() As Long
        Get
            ' A read happens only while this member's Source is still Initial and the identifier
            ' is positive. A NEW_RECORD item (-1) or a zero identifier never goes to the database,
            ' and the default value is returned instead.
            If mRiskAreaID.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentDetailID.Value > 0 Then
                ' The value has not yet been read from the database so do this first.
                Call ReadFromDatabase(mRiskAssessmentDetailID.Value)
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
    Friend WriteOnly Property RiskAreaID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mRiskAreaID.Value <> Value Then
                mRiskAreaID.Value = Value
                HasChanged = True
            End If
            mRiskAreaID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property RiskAssessmentID() As Long
        Get
            If mRiskAssessmentID.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentDetailID.Value > 0 Then
                ' The value has not yet been read from the database so do this first.
                Call ReadFromDatabase(mRiskAssessmentDetailID.Value)
            End If
            RiskAssessmentID = mRiskAssessmentID.Value
        End Get
        Set(ByVal Value As Long)
            If mRiskAssessmentID.Value <> Value Then
                mRiskAssessmentID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property RiskAssessmentID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mRiskAssessmentID.Value <> Value Then
                mRiskAssessmentID.Value = Value
                HasChanged = True
            End If
            mRiskAssessmentID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property RiskCriteriaID() As Long
        Get
            If mRiskCriteriaID.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentDetailID.Value > 0 Then
                ' The value has not yet been read from the database so do this first.
                Call ReadFromDatabase(mRiskAssessmentDetailID.Value)
            End If
            RiskCriteriaID = mRiskCriteriaID.Value
        End Get
        Set(ByVal Value As Long)
            If mRiskCriteriaID.Value <> Value Then
                mRiskCriteriaID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property RiskCriteriaID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mRiskCriteriaID.Value <> Value Then
                mRiskCriteriaID.Value = Value
                HasChanged = True
            End If
            mRiskCriteriaID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Description() As String
        Get
            If mDescription.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentDetailID.Value > 0 Then
                ' The value has not yet been read from the database so do this first.
                Call ReadFromDatabase(mRiskAssessmentDetailID.Value)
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

    Public Property HazardRemoved() As Boolean
        Get
            If mHazardRemoved.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentDetailID.Value > 0 Then
                ' The value has not yet been read from the database so do this first.
                Call ReadFromDatabase(mRiskAssessmentDetailID.Value)
            End If
            HazardRemoved = mHazardRemoved.Value
        End Get
        Set(ByVal Value As Boolean)
            If mHazardRemoved.Value <> Value Then
                mHazardRemoved.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property HazardRemoved(ByVal TimeReadFromDB As Date) As Boolean
        Set(ByVal Value As Boolean)
            If mHazardRemoved.Value <> Value Then
                mHazardRemoved.Value = Value
                HasChanged = True
            End If
            mHazardRemoved.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property IsChecked() As Boolean
        Get
            If mIsChecked.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentDetailID.Value > 0 Then
                ' The value has not yet been read from the database so do this first.
                Call ReadFromDatabase(mRiskAssessmentDetailID.Value)
            End If
            IsChecked = mIsChecked.Value
        End Get
        Set(ByVal Value As Boolean)
            If mIsChecked.Value <> Value Then
                mIsChecked.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property IsChecked(ByVal TimeReadFromDB As Date) As Boolean
        Set(ByVal Value As Boolean)
            If mIsChecked.Value <> Value Then
                mIsChecked.Value = Value
                HasChanged = True
            End If
            mIsChecked.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property Weight() As Single
        Get
            If mWeight.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentDetailID.Value > 0 Then
                ' The value has not yet been read from the database so do this first.
                Call ReadFromDatabase(mRiskAssessmentDetailID.Value)
            End If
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

    Public Property Remarks() As String
        Get
            If mRemarks.Source = cDBStatusBase.eSource.Initial And mRiskAssessmentDetailID.Value > 0 Then
                ' The value has not yet been read from the database so do this first.
                Call ReadFromDatabase(mRiskAssessmentDetailID.Value)
            End If
            Remarks = mRemarks.Value
        End Get
        Set(ByVal Value As String)
            If mRemarks.Value <> Value Then
                mRemarks.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Remarks(ByVal TimeReadFromDB As Date) As String
        Set(ByVal Value As String)
            If mRemarks.Value <> Value Then
                mRemarks.Value = Value
                HasChanged = True
            End If
            mRemarks.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ' Return the SQL Statement to Read a Single record
    Private Function SqlSELRiskAssessmentDetailWithRiskAssessmentDetailID(ByVal dbRiskAssessmentDetailID As Long) As String
        ' Note: When adding fields to the recordset.  Ensure the ordinal position 
        ' does not change for existing fields.
        SqlSELRiskAssessmentDetailWithRiskAssessmentDetailID = "SELECT " & vbCrLf
        SqlSELRiskAssessmentDetailWithRiskAssessmentDetailID = SqlSELRiskAssessmentDetailWithRiskAssessmentDetailID + _
            "RiskAssessmentDetailID," & vbCrLf & _
            "RiskAreaID," & vbCrLf & _
            "RiskAssessmentID," & vbCrLf & _
            "RiskCriteriaID," & vbCrLf & _
            "Description," & vbCrLf & _
            "HazardRemoved," & vbCrLf & _
            "IsChecked," & vbCrLf & _
            "Description," & vbCrLf & _
            "Weight," & vbCrLf & _
            "Remarks" & vbCrLf
        SqlSELRiskAssessmentDetailWithRiskAssessmentDetailID = SqlSELRiskAssessmentDetailWithRiskAssessmentDetailID & _
            "FROM RiskAssessmentDetail" & vbCrLf
        SqlSELRiskAssessmentDetailWithRiskAssessmentDetailID = SqlSELRiskAssessmentDetailWithRiskAssessmentDetailID & _
           "WHERE RiskAssessmentDetail.RiskAssessmentDetailID=" & dbRiskAssessmentDetailID & vbCrLf

        Return SqlSELRiskAssessmentDetailWithRiskAssessmentDetailID
    End Function

    ''' <summary>
    ''' The source's values are read through its properties, which may first load the source from
    ''' the database. This item's members are written directly, bypassing the setters, so HasChanged
    ''' is not set and ClassDataChanged is not raised. The identifier is copied too, so a later save
    ''' on this item targets the source's row.
    ''' </summary>
    Public Sub CopyFrom(ByRef RiskAssessmentDetail As dcRiskAssessmentDetail)
        mRiskAssessmentDetailID.Value = RiskAssessmentDetail.RiskAssessmentDetailID
        mRiskAreaID.Value = RiskAssessmentDetail.RiskAreaID
        mRiskAssessmentID.Value = RiskAssessmentDetail.RiskAssessmentID
        mRiskCriteriaID.Value = RiskAssessmentDetail.RiskCriteriaID
        mDescription.Value = RiskAssessmentDetail.Description
        mHazardRemoved.Value = RiskAssessmentDetail.HazardRemoved
        mIsChecked.Value = RiskAssessmentDetail.IsChecked
        mWeight.Value = RiskAssessmentDetail.Weight
        mRemarks.Value = RiskAssessmentDetail.Remarks
    End Sub
    ''' <summary>
    ''' Appends one line to returnVal for each field that differs, in the form "Weight: 2 &lt;&gt;
    ''' 3.5". This item's values come first. When nothing differs, returnVal is left unchanged, so
    ''' the caller must start it as an empty string. This item's values are read straight from its
    ''' members, so this side is not loaded first. The other item is read through its properties and
    ''' may load itself.
    ''' </summary>
    Public Sub DifferencesWith(ByRef RiskAssessmentDetail As dcRiskAssessmentDetail, ByRef returnVal As String)
        ' NOTE: Compare Property Values and not Hidden members
        If mRiskAssessmentDetailID.Value <> RiskAssessmentDetail.RiskAssessmentDetailID Then
            returnVal = returnVal & "Risk Assessment Detail ID: " & CStr(mRiskAssessmentDetailID.Value) & " <> " & RiskAssessmentDetail.RiskAssessmentDetailID & vbCrLf
        End If
        If mRiskAreaID.Value <> RiskAssessmentDetail.RiskAreaID Then
            returnVal = returnVal & "Risk Area ID: " & CStr(mRiskAreaID.Value) & " <> " & RiskAssessmentDetail.RiskAreaID & vbCrLf
        End If
        If mRiskAssessmentID.Value <> RiskAssessmentDetail.RiskAssessmentID Then
            returnVal = returnVal & "Risk Assessment ID: " & CStr(mRiskAssessmentID.Value) & " <> " & RiskAssessmentDetail.RiskAssessmentID & vbCrLf
        End If
        If mRiskCriteriaID.Value <> RiskAssessmentDetail.RiskCriteriaID Then
            returnVal = returnVal & "Risk Criteria ID: " & CStr(mRiskCriteriaID.Value) & " <> " & RiskAssessmentDetail.RiskCriteriaID & vbCrLf
        End If
        If mDescription.Value <> RiskAssessmentDetail.Description Then
            returnVal = returnVal & "Description: " & mDescription.Value & " <> " & RiskAssessmentDetail.Description & vbCrLf
        End If
        If mHazardRemoved.Value <> RiskAssessmentDetail.HazardRemoved Then
            returnVal = returnVal & "Hazard Removed: " & CStr(mHazardRemoved.Value) & " <> " & RiskAssessmentDetail.HazardRemoved & vbCrLf
        End If
        If mIsChecked.Value <> RiskAssessmentDetail.IsChecked Then
            returnVal = returnVal & "Is Checked: " & CStr(mIsChecked.Value) & " <> " & RiskAssessmentDetail.IsChecked & vbCrLf
        End If
        If mWeight.Value <> RiskAssessmentDetail.Weight Then
            returnVal = returnVal & "Weight: " & CStr(mWeight.Value) & " <> " & RiskAssessmentDetail.Weight & vbCrLf
        End If
        If mRemarks.Value <> RiskAssessmentDetail.Remarks Then
            returnVal = returnVal & "Remarks: " & mRemarks.Value & " <> " & RiskAssessmentDetail.Remarks & vbCrLf
        End If
    End Sub

End Class
