' Maps one SecurityFeature table row onto an object through ADO recordsets. ReadFromDatabase
' builds a SELECT, opens it on the shared connection and hands the recordset to
' ReadFromADORecordset. That method either copies the row into three cDBStatus holders or resets
' them to new-record defaults. Public setters raise HasChanged, which fires ClassDataChanged on
' each flip, and SaveToDatabase writes only while that flag is set. Reading Name or Description
' while the id is positive and that holder is still in its initial state reloads the whole row, so
' setting SecurityFeatureID and then reading a field loads that row.
Option Explicit On

Imports ADODB
Imports VelviLin.cDBStatusBase


'------------------------------------------------------------------------------------------
' Class for accessing data for Security Feature. 
'------------------------------------------------------------------------------------------
''' <summary>
''' Holds one SecurityFeature row. Each value sits in a cDBStatus holder. A new object has id
''' NEW_RECORD until it is loaded or saved.
''' </summary>
Public Class dcSecurityFeature
    ''' <summary>
    ''' Id of an object with no stored row. ReadFromADORecordset falls back to it when nothing is
    ''' found, and the lazy loads in Name and Description only run for ids above zero, so this value
    ''' never triggers one.
    ''' </summary>
    Public Const NEW_RECORD As Int32 = -1
    ''' <summary>
    ''' Connection passed to the constructor and used by every read, save and delete here; this
    ''' class never opens or closes it.
    ''' </summary>
    Friend dbConnection As ADODB.Connection

    ''' <summary>
    ''' Dirty flag behind HasChanged; SaveToDatabase returns NoChangesNothingSaved without touching
    ''' the database while it is False.
    ''' </summary>
    Private mClassDataHasChanged As Boolean
    Private mSecurityFeatureID As cDBStatusLong ' This column is an identity column with SecurityFeatureID as primary key.
    Private mName As cDBStatusString
    Private mDescription As cDBStatusString
    Public Event ClassDataChanged(ByVal status As Boolean)
    ''' <summary>
    ''' Passes the new flag value to handlers; only the HasChanged setter calls this, and only after
    ''' the value actually flipped.
    ''' </summary>
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub
'------------------------------------------------------------------------------------------
    Public Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.new()
        mSecurityFeatureID = New cDBStatusLong()
        mName = New cDBStatusString()
        mDescription = New cDBStatusString()
        dbConnection = dbCn
        ' The timed setter with DateTime.MinValue marks the id as NEW_RECORD with no real read
        ' time, the same reset ReadFromADORecordset applies when no row is found.
        mSecurityFeatureID.Value(DateTime.MinValue) = NEW_RECORD
    End Sub

    ''' <summary>
    ''' ReadFailed is 0, so a ReadStatus that was never assigned reads as a failure.
    ''' </summary>
    Public Enum ReadStatus
        ReadFailed = 0
        NoRecord = 1
        RecordFound = 2
    End Enum

    Public Enum SaveStatus
        SaveFailed = 0
        SaveCanceled = 1
        NewRecordSave = 2 'Success
        ExistingRecordSave = 3 'Success
        NoChangesNothingSaved = 4 'Success
    End Enum

    '------------------------------------------------------------------------------------------
    Public Function ReadFromDatabase(ByVal dbSecurityFeatureID As Long) As ReadStatus
        ' Loads the row with the given id and returns NoRecord, with the fields reset to
        ' new-record defaults, when none matches. An exception shows a message box and yields
        ' ReadFailed. HasChanged is cleared on every path, including a failed read.
        Dim securityFeatureRS As ADODB.Recordset = New ADODB.Recordset
        Dim readStat As ReadStatus
        Dim currentTime As DateTime
        Try
            securityFeatureRS.LockType = 1 'Read only records LockTypeEnum.adLockReadOnly
            currentTime = Now
            securityFeatureRS.Open(SqlSELSecurityFeatureWithSecurityFeatureID(dbSecurityFeatureID), _
                        dbConnection, CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)
            ' Only the current, first row of the result is read; the id is the primary key, so at
            ' most one row matches.
            readStat = ReadFromADORecordset(securityFeatureRS)
            securityFeatureRS.Close()
        Catch ex As Exception
            readStat = ReadStatus.ReadFailed
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "dcSecurityFeature.ReadFromDatabase")
        End Try
        securityFeatureRS = Nothing
        ' ReadFromADORecordset already clears the flag; this repeat also covers an exception
        ' thrown by Open before that call ran.
        HasChanged = False
        Return readStat
    End Function

    Public Function ReadFromDatabase(ByVal SecurityFeatureName As String) As ReadStatus
        ' Same flow as the id overload but matches on Name; if several rows share a name, only the
        ' first row the query returns is loaded.
        Dim securityFeatureRS As ADODB.Recordset = New ADODB.Recordset
        Dim readStat As ReadStatus
        Dim currentTime As DateTime
        Try
            securityFeatureRS.LockType = 1 'Read only records LockTypeEnum.adLockReadOnly
            currentTime = Now
            securityFeatureRS.Open(SqlSELSecurityFeatureWithName(SecurityFeatureName), _
                        dbConnection, CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)
            readStat = ReadFromADORecordset(securityFeatureRS)
            securityFeatureRS.Close()
        Catch ex As Exception
            readStat = ReadStatus.ReadFailed
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "dcSecurityFeature.ReadFromDatabase")
        End Try
        securityFeatureRS = Nothing
        HasChanged = False
        Return readStat
    End Function
    '------------------------------------------------------------------------------------------
    Public Function SaveToDatabase() As SaveStatus
        ' Writes Name and Description back, inserting when no row has the current id and updating
        ' otherwise. The id column is never written: after Update it is read back from the
        ' recordset, so an inserted row's identity value ends up in SecurityFeatureID.
        Dim securityFeatureRS As ADODB.Recordset = New ADODB.Recordset
        Dim saveStat As SaveStatus = SaveStatus.NoChangesNothingSaved
        Dim currentTime As DateTime
        Dim ex As Exception
        If mClassDataHasChanged = False Then
            'No need to save
            saveStat = SaveStatus.NoChangesNothingSaved
        Else
            Try
                securityFeatureRS.LockType = 3 'adLockOptimistic
                securityFeatureRS.CursorType = 1 'adOpenKeyset 
                ' The optimistic lock and keyset cursor set just above keep their values because
                ' Open is given the Unspecified options, which makes the recordset updatable for
                ' AddNew and Update.
                securityFeatureRS.Open(SqlSELSecurityFeatureWithSecurityFeatureID(mSecurityFeatureID.Value), _
                         dbConnection, CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)
                ' EOF right after Open means no row has this id, so the save becomes an insert.
                If securityFeatureRS.EOF Then
                    securityFeatureRS.AddNew()
                    saveStat = SaveStatus.NewRecordSave
                Else
                    'Record exists Edit it
                    saveStat = SaveStatus.ExistingRecordSave
                End If
                securityFeatureRS.Fields("Name").Value = mName.Value
                securityFeatureRS.Fields("Description").Value = mDescription.Value
                securityFeatureRS.Update()
                currentTime = Now
                ' Stamps both string holders with the save time, treating the written values as
                ' the current database values.
                mName.LastReadFromDatabase = currentTime
                mDescription.LastReadFromDatabase = currentTime

                'If adding a new record set the record ID which is read only
                mSecurityFeatureID.Value(currentTime) = securityFeatureRS.Fields("SecurityFeatureID").Value
                securityFeatureRS.Close()
            Catch ex
                MsgBox(ex.Message(), MsgBoxStyle.Critical, "dcSecurityFeature.SaveToDatabase")
                saveStat = SaveStatus.SaveFailed
                CloseRecordset(securityFeatureRS)
            End Try
            ' Only a successful outcome clears the flag; after SaveFailed the object stays dirty
            ' and a later call repeats the write.
            If saveStat <> SaveStatus.SaveFailed Then HasChanged = False
        End If
        securityFeatureRS = Nothing
        Return saveStat
    End Function
    '------------------------------------------------------------------------------------------
    Public Function DeleteFromDatabase() As Boolean
        ' Deletes the row with the current id. Returns True both when a row was deleted and when
        ' none existed, and False only when an exception was caught. The in-memory values, id
        ' included, are kept, and HasChanged is cleared either way.
        Dim securityFeatureRS As ADODB.Recordset = New ADODB.Recordset
        Try
            securityFeatureRS.LockType = 3 'adLockOptimistic
            securityFeatureRS.CursorType = 1 'adOpenKeyset 
            securityFeatureRS.Open(SqlSELSecurityFeatureWithSecurityFeatureID(mSecurityFeatureID.Value), _
                    dbConnection, CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)
            If securityFeatureRS.EOF = False Then
                securityFeatureRS.Delete(AffectEnum.adAffectCurrent)
                DeleteFromDatabase = True
            Else
                DeleteFromDatabase = True
            End If
            securityFeatureRS.Close()
        Catch ex As Exception
            MsgBox(ex.Message())
            DeleteFromDatabase = False
        End Try
        HasChanged = False
        securityFeatureRS = Nothing
    End Function
    '------------------------------------------------------------------------------------------
    Public Function ReadFromADORecordset(ByRef securityFeatureRS As ADODB.Recordset) As ReadStatus
        ' Copies the recordset's current row into the holders, all stamped with one shared read
        ' time. The recordset is neither moved nor closed, so a caller can pass one positioned
        ' inside a larger result. On EOF the object becomes an empty new record.
        Dim currentTime As DateTime
        Dim readStat As ReadStatus

        Try
            If securityFeatureRS.EOF = False Then
                currentTime = Now
                readStat = ReadStatus.RecordFound

                mSecurityFeatureID.Value(currentTime) = securityFeatureRS.Fields("SecurityFeatureID").Value
                mName.Value(currentTime) = securityFeatureRS.Fields("Name").Value
                mDescription.Value(currentTime) = securityFeatureRS.Fields("Description").Value
            Else
                readStat = ReadStatus.NoRecord
                mSecurityFeatureID.Value(DateTime.MinValue) = NEW_RECORD
                mSecurityFeatureID.TimeLastReadFromDatabase = Nothing
                mName.Value(DateTime.MinValue) = ""
                mDescription.Value(DateTime.MinValue) = ""
            End If
        Catch ex As Exception
            readStat = ReadStatus.ReadFailed
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "dcSecurityFeature.ReadFromADORecordset")
        End Try
        HasChanged = False
        Return readStat
    End Function

    Public Overridable Property HasChanged() As Boolean
        Get
            Return mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            ' Raises ClassDataChanged only on a real transition, e.g. False to True on the first
            ' edit, not again on later edits.
            If mClassDataHasChanged <> Value Then
                mClassDataHasChanged = Value
                CauseClassDataChangedEvent()
            End If
        End Set
    End Property
    '------------------------------------------------------------------------------------------
    Public Property SecurityFeatureID() As Long
        Get
            Return mSecurityFeatureID.Value
        End Get
        'This is so the user can set the value to force a load.
        Set(ByVal Value As Long)
            ' A different id marks the object dirty. With the id above zero and a field not yet
            ' filled, the next read of Name or Description loads that row, and the load clears the
            ' flag again.
            If mSecurityFeatureID.Value <> Value Then
                mSecurityFeatureID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Friend overload that takes the read time. It still flags a change when the value differs,
    ''' then records the time on the holder.
    ''' </summary>
    Friend WriteOnly Property SecurityFeatureID(ByVal TimeReadFromDB As DateTime) As Long
        Set(ByVal Value As Long)
            If mSecurityFeatureID.Value <> Value Then
                mSecurityFeatureID.Value = Value
                HasChanged = True
            End If
            mSecurityFeatureID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    '------------------------------------------------------------------------------------------
    Public Property Name() As String
        Get
            ' The first read of an unfilled Name with a positive id reloads the whole row. That
            ' replaces Description too and clears HasChanged, so a Description set before this
            ' read is lost. If no row has the id, the id reverts to NEW_RECORD and Name comes back
            ' empty.
            If mName.Source = eSource.Initial And mSecurityFeatureID.Value > 0 Then
                ReadFromDatabase(mSecurityFeatureID.Value)
            End If
            Return mName.Value
        End Get
        Set(ByVal Value As String)
            If mName.Value <> Value Then
                mName.Value = Value
                HasChanged = True
            End If
        End Set
    End Property
    Friend WriteOnly Property Name(ByVal TimeReadFromDB As DateTime) As String
        Set(ByVal Value As String)
            If mName.Value <> Value Then
                mName.Value = Value
                HasChanged = True
            End If
            mName.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property
    '------------------------------------------------------------------------------------------
    Public Property Description() As String
        Get
            ' Same lazy reload as Name; it likewise replaces a Name set before the first read.
            If mDescription.Source = eSource.Initial And mSecurityFeatureID.Value > 0 Then
                ReadFromDatabase(mSecurityFeatureID.Value)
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
    '------------------------------------------------------------------------------------------
    Private Function SqlSELSecurityFeatureWithSecurityFeatureID(ByVal dbSecurityFeatureID As Long) As String
        ' The Long is appended as digits, e.g. 12 gives WHERE
        ' SecurityFeature.SecurityFeatureID=12.
        Dim SQL As String = ""
        SQL &= "SELECT " & vbCrLf
        SQL &= "SecurityFeatureID," & vbCrLf
        SQL &= "Name," & vbCrLf
        SQL &= "Description" & vbCrLf
        SQL &= "FROM SecurityFeature" & vbCrLf
        SQL &= "WHERE SecurityFeature.SecurityFeatureID=" & dbSecurityFeatureID & vbCrLf
        Return SQL
    End Function

    '------------------------------------------------------------------------------------------
    Private Function SqlSELSecurityFeatureWithName(ByVal SecurityFeatureName As String) As String
        Dim SQL As String = ""
        SQL &= "SELECT " & vbCrLf
        SQL &= "SecurityFeatureID," & vbCrLf
        SQL &= "Name," & vbCrLf
        SQL &= "Description" & vbCrLf
        SQL &= "FROM SecurityFeature" & vbCrLf
        ' Apostrophes are doubled inside the quoted literal, e.g. Admin's becomes 'Admin''s'.
        SQL &= "WHERE SecurityFeature.Name='" & Replace(SecurityFeatureName, "'", "''") & "'" & vbCrLf
        Return SQL
    End Function
    '------------------------------------------------------------------------------------------
    Public Sub CopyFrom(ByRef SecurityFeature As dcSecurityFeature)
        ' Reads through the other object's public getters, which can trigger that object's lazy
        ' load. The untimed holder setters used here leave HasChanged and ClassDataChanged
        ' untouched.
        mSecurityFeatureID.Value = SecurityFeature.SecurityFeatureID
        mName.Value = SecurityFeature.Name
        mDescription.Value = SecurityFeature.Description
    End Sub

    '------------------------------------------------------------------------------------------
    Public Sub DifferencesWith(ByRef SecurityFeature As dcSecurityFeature, ByRef returnVal As String)
        ' Appends one line per differing field to returnVal without clearing it, e.g. names A and
        ' B add "Name: A <> B". Equal objects leave it as it was, and reading the other object's
        ' properties may load its row first.
        If mSecurityFeatureID.Value <> SecurityFeature.SecurityFeatureID Then
            returnVal &= "Security Feature ID: " & CStr(mSecurityFeatureID.Value) & " <> " & CStr(SecurityFeature.SecurityFeatureID) & vbCrLf
        End If
        If mName.Value <> SecurityFeature.Name Then
            returnVal &= "Name: " & CStr(mName.Value) & " <> " & CStr(SecurityFeature.Name) & vbCrLf
        End If
        If mDescription.Value <> SecurityFeature.Description Then
            returnVal &= "Description: " & CStr(mDescription.Value) & " <> " & CStr(SecurityFeature.Description) & vbCrLf
        End If
    End Sub
'------------------------------------------------------------------------------------------

End Class
