''' <summary>
''' Records that one user belongs to one security group. The row is keyed by the pair
''' SecurityGroupID and UserID and holds nothing else, so saving an existing row rewrites the same
''' two values.
''' </summary>
Public Class dcSecurityGroupMembership

    'Class used to hold group to user relationship

    Public Event ClassDataChanged(ByVal status As Boolean)

    Public Enum ReadStatus
        ReadFailed          '   An errror in the Read from DB function
        NoRecord            '   Read successful, but no record found
        RecordFound         '   Record read successfully
    End Enum

    Public Enum SaveStatus
        SaveFailed              'Error in save to DB function
        SaveCanceled            'Save was canceled by user
        NewRecordSave           'Save of a new record was completed successfully
        ExistingRecordSave      'Update to existing record was successful
        NoChangesNothingSaved   'No changes to the data, no save was called for
    End Enum

#Region "Private Properties"

    Public Const NEW_RECORD As Integer = -1     '   Used to create a new record (new security group)

    '   Public database connection for access from other classes
    Friend dbConnection As ADODB.Connection

    Private mClassDataHasChanged As Boolean
    Private mSecurityGroupID As New cDBStatusLong
    Private mUserID As New cDBStatusLong

    ''' <summary>
    ''' Both IDs start at NEW_RECORD with Date.MinValue as their read time.
    ''' </summary>
    Public Sub New(ByRef dbCn As ADODB.Connection)
        '   Save the connection
        dbConnection = dbCn

        '   Preset the ID fields to -1 (new record)
        mSecurityGroupID(Date.MinValue) = NEW_RECORD
        mUserID(Date.MinValue) = NEW_RECORD

    End Sub

    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    ''' <summary>
    ''' Returns the ReadFromADORecordset result for the first matching row. The read-only lock suits
    ''' a recordset that is never written back.
    ''' </summary>
    Public Function ReadFromDatabase(ByVal dbSecurityGroupID As Long, ByVal dbUserID As Long) As ReadStatus


        '   Open up a recordset
        Dim securityGroupMembershipRS As ADODB.Recordset
        securityGroupMembershipRS = New ADODB.Recordset
        Try

            With securityGroupMembershipRS
                .LockType = ADODB.LockTypeEnum.adLockReadOnly
                Dim dbNow As Date = Now
                .Open(SqlSELSecurityGroupMembershipWithSecurityGroupIDUserID(dbSecurityGroupID, dbUserID), _
                    dbConnection)
            End With

            '   Read the data
            ReadFromDatabase = ReadFromADORecordset(securityGroupMembershipRS)

            '   close the recordset
            securityGroupMembershipRS.Close()

        Catch ex As Exception

            '   Couldn't read the records
            ReadFromDatabase = ReadStatus.ReadFailed

            '   Let the user know what the error was
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcSecurityGroupMembership.ReadFromDatabase")
        End Try

        '   destroy the ADO recordset
        securityGroupMembershipRS = Nothing

        '   data has can not have been changed, yet
        HasChanged = False
    End Function

    ''' <summary>
    ''' Returns NoChangesNothingSaved at once when nothing has changed. Past that point HasChanged
    ''' is cleared on every path except SaveFailed.
    ''' </summary>
    Public Function SaveToDatabase() As SaveStatus

        '   Open up a recordset
        Dim securityGroupMembershipRS As New ADODB.Recordset

        '   Set up default save status
        SaveToDatabase = SaveStatus.NoChangesNothingSaved

        If mClassDataHasChanged = False Then

            '   Nothing changed, nothing to save
            SaveToDatabase = SaveStatus.NoChangesNothingSaved
            Exit Function

        Else

            '   Data has changed.  Save to DB
            Try

                With securityGroupMembershipRS
                    ' AddNew and Update need an updatable recordset, which this lock and cursor
                    ' pair gives.
                    .LockType = ADODB.LockTypeEnum.adLockOptimistic
                    .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
                    .Open(SqlSELSecurityGroupMembershipWithSecurityGroupIDUserID(mSecurityGroupID.Value, mUserID.Value), _
                        dbConnection)
                    If .EOF Then
                        '   No record found, so add a new one
                        .AddNew()
                        ' Set before Update runs, so a throwing Update leaves SaveFailed from the
                        ' catch.
                        SaveToDatabase = SaveStatus.NewRecordSave
                    Else
                        SaveToDatabase = SaveStatus.ExistingRecordSave
                    End If

                    '   Write out the new values
                    .Fields("SecurityGroupID").Value = mSecurityGroupID.Value
                    .Fields("UserID").Value = mUserID.Value

                    '   Write the record to disk
                    .Update()

                    '   Update the database read time for each property.  Use the same time for all for 
                    '   consistancy.
                    Dim dbNow As Date = Now()

                    ' Reading the IDs back through the timed setters gives both the same save
                    ' time.
                    mSecurityGroupID(dbNow) = .Fields("SecurityGroupID").Value
                    mUserID(dbNow) = .Fields("UserID").Value

                    .Close()

                End With

            Catch ex As Exception
                '   Couldn't update the records
                MsgBox(ex.Message, MsgBoxStyle.Critical, "dcSecurityGroupMembership.SaveToDatabase")
                SaveToDatabase = SaveStatus.SaveFailed
                CloseRecordset(securityGroupMembershipRS)
            End Try

        End If

        '   The data no longer has changes against the database
        If SaveToDatabase <> SaveStatus.SaveFailed Then HasChanged = False

        '   Destroy the ADO recordset
        securityGroupMembershipRS = Nothing

    End Function

    '   Delete the record from the database
    Public Function DeleteFromDatabase() As Boolean

        '   Open up a recordset
        Dim securityGroupMembershipRS As New ADODB.Recordset
        ' Returns True also when no row matched, so True means the pair is absent afterwards.
        ' HasChanged is cleared whether or not the delete succeeded.
        Try

            With securityGroupMembershipRS
                .LockType = ADODB.LockTypeEnum.adLockOptimistic
                .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
                .Open(SqlSELSecurityGroupMembershipWithSecurityGroupIDUserID(mSecurityGroupID.Value, mUserID.Value), _
                    dbConnection)
                If .EOF Then
                    '   No record found, so nothing to delete
                    DeleteFromDatabase = True
                Else
                    .Delete(ADODB.AffectEnum.adAffectCurrent)
                    DeleteFromDatabase = True
                End If
                .Close()

            End With

        Catch ex As Exception
            '   Couldn't update the records
            MsgBox(ex.Message)
            DeleteFromDatabase = False
        End Try

        '   The data no longer has changes against the database
        HasChanged = False

        '   Destroy the ADO recordset
        securityGroupMembershipRS = Nothing

    End Function

#End Region

    ''' <summary>
    ''' Reads only the current row and does not close the recordset, which stays with the caller.
    ''' The HasChanged reset at the end must follow the field assignments, because the timed setters
    ''' mark differing values as changes.
    ''' </summary>
    Public Function ReadFromADORecordset(ByRef securityGroupMembershipRS As ADODB.Recordset) As ReadStatus

        '   Read the information from the given recordset

        Try

            With securityGroupMembershipRS
                If .EOF = False Then
                    '   Record found.  Read the data
                    Dim dbNow As Date = Now
                    ReadFromADORecordset = ReadStatus.RecordFound
                    mSecurityGroupID(dbNow) = .Fields("SecurityGroupID").Value
                    mUserID(dbNow) = .Fields("UserID").Value
                Else

                    '   No Records
                    ReadFromADORecordset = ReadStatus.NoRecord

                    '   Preset the ID fields to -1 (no record)
                    mSecurityGroupID(Date.MinValue) = NEW_RECORD
                    ' With no row, both IDs return to NEW_RECORD and their read time is cleared. A
                    ' save without new IDs would then add a row with -1 and -1.
                    mSecurityGroupID.TimeLastReadFromDatabase = Nothing

                    mUserID(Date.MinValue) = NEW_RECORD
                    mUserID.TimeLastReadFromDatabase = Nothing

                End If

            End With

        Catch ex As Exception
            '   Couldn't read the records
            ReadFromADORecordset = ReadStatus.ReadFailed

            '   Let the user know what the error was
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcSecurityGroupMembership.ReadFromADORecordset")
        End Try

        '   The data no longer has changes against the database
        HasChanged = False

    End Function

    ''' <summary>
    ''' ClassDataChanged fires only when the flag flips, not on every set.
    ''' </summary>
    Public Overridable Property HasChanged() As Boolean
        Get
            Return mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            If mClassDataHasChanged <> Value Then
                '   The class data has changed, set the state and inform the owner
                '   of the class
                mClassDataHasChanged = Value
                CauseClassDataChangedEvent()
            End If
        End Set
    End Property

    Public Property SecurityGroupID() As Long
        Get
            Return mSecurityGroupID.Value
        End Get
        Set(ByVal Value As Long)
            If mSecurityGroupID.Value <> Value Then
                mSecurityGroupID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setter used while loading. A differing value still sets HasChanged, so loaders must clear it
    ''' afterwards.
    ''' </summary>
    Friend WriteOnly Property SecurityGroupID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mSecurityGroupID.Value <> Value Then
                mSecurityGroupID.Value = Value
                HasChanged = True
            End If
            mSecurityGroupID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property UserID() As Long
        Get
            Return mUserID.Value
        End Get
        Set(ByVal Value As Long)
            If mUserID.Value <> Value Then
                mUserID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property UserID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mUserID.Value <> Value Then
                mUserID.Value = Value
                HasChanged = True
            End If
            mUserID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    ''' <summary>
    ''' Group 4 and user 9 give "WHERE SecurityGroupMembership.SecurityGroupID=4" then "AND
    ''' SecurityGroupMembership.UserID=9", and NEW_RECORD gives "=-1".
    ''' </summary>
    Private Function SqlSELSecurityGroupMembershipWithSecurityGroupIDUserID(ByVal dbSecurityGroupID As Long, ByVal dbUserID As Long) As String

        '   Creates SQL statement to read all fields in the SecurityGroupMembership table
        '   Based on the criteria of SecurityGroupID and UserID

        SqlSELSecurityGroupMembershipWithSecurityGroupIDUserID = "SELECT " & vbCrLf
        SqlSELSecurityGroupMembershipWithSecurityGroupIDUserID = SqlSELSecurityGroupMembershipWithSecurityGroupIDUserID & _
            "SecurityGroupID," & vbCrLf
        SqlSELSecurityGroupMembershipWithSecurityGroupIDUserID = SqlSELSecurityGroupMembershipWithSecurityGroupIDUserID & _
            "UserID" & vbCrLf

        SqlSELSecurityGroupMembershipWithSecurityGroupIDUserID = SqlSELSecurityGroupMembershipWithSecurityGroupIDUserID & _
            "FROM SecurityGroupMembership" & vbCrLf
        SqlSELSecurityGroupMembershipWithSecurityGroupIDUserID = SqlSELSecurityGroupMembershipWithSecurityGroupIDUserID & _
            "WHERE SecurityGroupMembership.SecurityGroupID=" & dbSecurityGroupID & vbCrLf
        SqlSELSecurityGroupMembershipWithSecurityGroupIDUserID = SqlSELSecurityGroupMembershipWithSecurityGroupIDUserID & _
            "AND SecurityGroupMembership.UserID=" & dbUserID & vbCrLf

        Return SqlSELSecurityGroupMembershipWithSecurityGroupIDUserID
    End Function

    ''' <summary>
    ''' Copies values straight into the fields, bypassing the setters, so HasChanged and the event
    ''' stay untouched.
    ''' </summary>
    Public Sub CopyFrom(ByRef SecurityGroupMembership As dcSecurityGroupMembership)

        '   Copies the data from the passed class to this one.
        mSecurityGroupID.Value = SecurityGroupMembership.SecurityGroupID
        mUserID.Value = SecurityGroupMembership.UserID

    End Sub

    ''' <summary>
    ''' Appends one line per differing ID, such as "User ID: 9 &lt;&gt; 12", to the existing
    ''' returnVal without clearing it first.
    ''' </summary>
    Public Sub DifferencesWith(ByRef SecurityGroupMembership As dcSecurityGroupMembership, ByRef returnVal As String)

        '   Checks for differences between variables in classes
        '   Adds any differences to the returnVal

        If mSecurityGroupID.Value <> SecurityGroupMembership.SecurityGroupID Then
            returnVal = returnVal & "Security Group ID: " & mSecurityGroupID.Value & " <> " & _
                SecurityGroupMembership.SecurityGroupID & vbCrLf
        End If

        If mUserID.Value <> SecurityGroupMembership.UserID Then
            returnVal = returnVal & "User ID: " & mUserID.Value & " <> " & _
                SecurityGroupMembership.UserID & vbCrLf
        End If

    End Sub

End Class
