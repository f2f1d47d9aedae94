''' <summary>
''' Holds the access rights of one security group for one security feature. The row is keyed by the
''' pair SecurityFeatureID and SecurityGroupID, and every read, save and delete looks it up by that
''' pair.
''' </summary>
Public Class dcSecurityGroupAccess

    'Class used to hold access rights for a specific SecurityFeature and SecurityGroup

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
    Private mSecurityFeatureID As New cDBStatusLong
    Private mSecurityGroupID As New cDBStatusLong
    Private mAccessRights As New cDBStatusLong

    ''' <summary>
    ''' Both IDs start at NEW_RECORD with Date.MinValue as their read time.
    ''' </summary>
    Public Sub New(ByRef dbCn As ADODB.Connection)
        '   Save the connection
        dbConnection = dbCn

        '   Preset the ID fields to -1 (new record)
        mSecurityFeatureID(Date.MinValue) = NEW_RECORD
        mSecurityGroupID(Date.MinValue) = NEW_RECORD

    End Sub

    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    ''' <summary>
    ''' Returns whatever ReadFromADORecordset reports for the first matching row. A read-only lock
    ''' is enough because nothing is written back through this recordset.
    ''' </summary>
    Public Function ReadFromDatabase(ByVal dbSecurityFeatureID As Long, ByVal dbSecurityGroupID As Long) As ReadStatus


        '   Open up a recordset
        Dim securityGroupAccessRS As ADODB.Recordset
        securityGroupAccessRS = New ADODB.Recordset
        Try

            With securityGroupAccessRS
                .LockType = ADODB.LockTypeEnum.adLockReadOnly
                Dim dbNow As Date = Now
                .Open(SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID(dbSecurityFeatureID, dbSecurityGroupID), _
                    dbConnection)
            End With

            '   Read the data
            ReadFromDatabase = ReadFromADORecordset(securityGroupAccessRS)

            '   close the recordset
            securityGroupAccessRS.Close()

        Catch ex As Exception

            '   Couldn't read the records
            ReadFromDatabase = ReadStatus.ReadFailed

            '   Let the user know what the error was
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcSecurityGroupAccess.ReadFromDatabase")
        End Try

        '   destroy the ADO recordset
        securityGroupAccessRS = Nothing

        '   data has can not have been changed, yet
        HasChanged = False
    End Function

    ''' <summary>
    ''' Returns NoChangesNothingSaved at once when nothing has changed. Past that point HasChanged
    ''' is cleared unless the result is SaveFailed.
    ''' </summary>
    Public Function SaveToDatabase() As SaveStatus

        '   Open up a recordset
        Dim securityGroupAccessRS As New ADODB.Recordset

        '   Set up default save status
        SaveToDatabase = SaveStatus.NoChangesNothingSaved

        If mClassDataHasChanged = False Then

            '   Nothing changed, nothing to save
            SaveToDatabase = SaveStatus.NoChangesNothingSaved
            Exit Function

        Else

            '   Data has changed.  Save to DB
            Try

            With securityGroupAccessRS
                ' AddNew and Update need an updatable recordset, which an optimistic lock with a
                ' keyset cursor gives.
                .LockType = ADODB.LockTypeEnum.adLockOptimistic
                .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
                .Open(SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID(mSecurityFeatureID.Value, mSecurityGroupID.Value), _
                    dbConnection)
                ' No row for this feature and group pair means a new row is added; otherwise the
                ' first matching row is overwritten.
                If .EOF Then
                    '   No record found, so add a new one
                    .AddNew()
                    ' The status is set before Update runs, so if Update throws, the catch
                    ' replaces it with SaveFailed.
                    SaveToDatabase = SaveStatus.NewRecordSave
                Else
                    SaveToDatabase = SaveStatus.ExistingRecordSave
                End If

                '   Write out the new values
                .Fields("SecurityFeatureID").Value = mSecurityFeatureID.Value
                .Fields("SecurityGroupID").Value = mSecurityGroupID.Value
                .Fields("AccessRights").Value = mAccessRights.Value

                '   Write the record to disk
                .Update()

                '   Update the database read time for each property.  Use the same time for all for 
                '   consistancy.
                Dim dbNow As Date = Now()

                '   The access rights
                mAccessRights.LastReadFromDatabase = dbNow
                ' Reading the IDs back through the timed setters stamps them with the same save
                ' time. mAccessRights only gets the time, as its value was just written.
                mSecurityFeatureID(dbNow) = .Fields("SecurityFeatureID").Value
                mSecurityGroupID(dbNow) = .Fields("SecurityGroupID").Value

                .Close()

            End With

            Catch ex As Exception
                '   Couldn't update the records
                MsgBox(ex.Message, MsgBoxStyle.Critical, "dcSecurityGroupAccess.SaveToDatabase")
                SaveToDatabase = SaveStatus.SaveFailed
                CloseRecordset(securityGroupAccessRS)
            End Try

        End If

        '   The data no longer has changes against the database
        If SaveToDatabase <> SaveStatus.SaveFailed Then HasChanged = False

        '   Destroy the ADO recordset
        securityGroupAccessRS = Nothing

    End Function

    '   Delete the record from the database
    Public Function DeleteFromDatabase() As Boolean

        '   Open up a recordset
        Dim securityGroupAccessRS As New ADODB.Recordset
        ' A missing row also returns True, so True means the pair is absent afterwards, not that a
        ' row was removed. HasChanged is cleared whether or not the delete succeeded.
        Try

            With securityGroupAccessRS
                .LockType = ADODB.LockTypeEnum.adLockOptimistic
                .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
                .Open(SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID(mSecurityFeatureID.Value, mSecurityGroupID.Value), _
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
        securityGroupAccessRS = Nothing

    End Function

#End Region

    ''' <summary>
    ''' Reads only the current row and leaves the recordset open, since the caller owns it and
    ''' closes it. The HasChanged reset at the end must stay after the field assignments, because
    ''' the timed setters mark differing values as changes.
    ''' </summary>
    Public Function ReadFromADORecordset(ByRef securityGroupAccessRS As ADODB.Recordset) As ReadStatus

        '   Read the information from the given recordset

        Try

            With securityGroupAccessRS
                If .EOF = False Then

                    '   Record found.  Read the data
                    Dim dbNow As Date = Now
                    ReadFromADORecordset = ReadStatus.RecordFound
                    mSecurityFeatureID(dbNow) = .Fields("SecurityFeatureID").Value
                    mSecurityGroupID(dbNow) = .Fields("SecurityGroupID").Value
                    mAccessRights(dbNow) = .Fields("AccessRights").Value
                Else

                    '   No Records
                    ReadFromADORecordset = ReadStatus.NoRecord

                    '   Preset the ID fields to -1 (new record)
                    mSecurityFeatureID(Date.MinValue) = NEW_RECORD
                    ' With no row, the IDs go back to NEW_RECORD and the rights to 0. A later save
                    ' then inserts under -1 unless the IDs are set first.
                    mSecurityFeatureID.TimeLastReadFromDatabase = Nothing

                    mSecurityGroupID(Date.MinValue) = NEW_RECORD
                    mSecurityGroupID.TimeLastReadFromDatabase = Nothing

                    '   Clear the permission values (no permissions)
                    mAccessRights(Date.MinValue) = 0
                    '   If the record isn't saved, any reference to the security group will
                    '   be -1.
                End If

            End With

        Catch ex As Exception
            '   Couldn't read the records
            ReadFromADORecordset = ReadStatus.ReadFailed

            '   Let the user know what the error was
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcSecurityGroupAccess.ReadFromADORecordset")
        End Try

        '   The data no longer has changes against the database
        HasChanged = False

    End Function

    ''' <summary>
    ''' ClassDataChanged is raised only when the flag actually flips, so repeated sets to the same
    ''' value raise nothing.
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

    Public Property SecurityFeatureID() As Long
        Get
            Return mSecurityFeatureID.Value
        End Get
        Set(ByVal Value As Long)
            If mSecurityFeatureID.Value <> Value Then
                mSecurityFeatureID.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setter used while loading. A differing value still sets HasChanged, so loaders must clear it
    ''' afterwards.
    ''' </summary>
    Friend WriteOnly Property SecurityFeatureID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mSecurityFeatureID.Value <> Value Then
                mSecurityFeatureID.Value = Value
                HasChanged = True
            End If
            mSecurityFeatureID.TimeLastReadFromDatabase = TimeReadFromDB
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

    Friend WriteOnly Property SecurityGroupID(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mSecurityGroupID.Value <> Value Then
                mSecurityGroupID.Value = Value
                HasChanged = True
            End If
            mSecurityGroupID.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property

    Public Property AccessRights() As Long
        Get
            ' The first read of a value never loaded pulls the row from the database, but only
            ' when the feature ID is above zero, so NEW_RECORD never triggers a read. That read
            ' clears HasChanged. If no row matches, it also resets both IDs to NEW_RECORD and the
            ' rights to 0.
            If mAccessRights.Source = cDBStatusBase.eSource.Initial And mSecurityFeatureID.Value > 0 Then
                '   This is the first time the data has been accessed. Pull from the database
                ReadFromDatabase(mSecurityFeatureID.Value, mSecurityGroupID.Value)
            End If
            Return mAccessRights.Value
        End Get
        Set(ByVal Value As Long)
            If mAccessRights.Value <> Value Then
                mAccessRights.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Friend WriteOnly Property AccessRights(ByVal TimeReadFromDB As Date) As Long
        Set(ByVal Value As Long)
            If mAccessRights.Value <> Value Then
                mAccessRights.Value = Value
                HasChanged = True
            End If
            mAccessRights.TimeLastReadFromDatabase = TimeReadFromDB
        End Set
    End Property


    ''' <summary>
    ''' The IDs are Long, so they join as plain digits. Feature 5 and group 2 give "WHERE
    ''' SecurityGroupAccess.SecurityFeatureID=5" then "AND SecurityGroupAccess.SecurityGroupID=2",
    ''' and NEW_RECORD gives "=-1".
    ''' </summary>
    Private Function SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID(ByVal dbSecurityFeatureID As Long, ByVal dbSecurityGroupID As Long) As String

        '   Creates SQL statement to read all fields in the SecurityGroupAccess table
        '   Based on the criteria of SecurityFeatureID and SecurityGroupID

        SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID = "SELECT " & vbCrLf
        SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID = SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID & _
            "SecurityFeatureID," & vbCrLf
        SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID = SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID & _
            "SecurityGroupID," & vbCrLf
        SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID = SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID & _
            "AccessRights" & vbCrLf

        SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID = SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID & _
            "FROM SecurityGroupAccess" & vbCrLf
        SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID = SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID & _
            "WHERE SecurityGroupAccess.SecurityFeatureID=" & dbSecurityFeatureID & vbCrLf
        SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID = SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID & _
            "AND SecurityGroupAccess.SecurityGroupID=" & dbSecurityGroupID & vbCrLf


        Return SqlSELSecurityGroupAccessWithSecurityFeatureIDSecurityGroupID
    End Function

    ''' <summary>
    ''' Assigns the stored values directly, bypassing the property setters, so HasChanged stays as
    ''' it was and no event is raised. Reading the source's AccessRights may make the source load
    ''' from the database.
    ''' </summary>
    Public Sub CopyFrom(ByRef SecurityGroupAccess As dcSecurityGroupAccess)

        '   Copies the data from the passed class to this one.
        mSecurityFeatureID.Value = SecurityGroupAccess.SecurityFeatureID
        mSecurityGroupID.Value = SecurityGroupAccess.SecurityGroupID
        mAccessRights.Value = SecurityGroupAccess.AccessRights

    End Sub

    ''' <summary>
    ''' Appends one line per differing field, such as "Access Rights: 3 &lt;&gt; 7", to whatever
    ''' returnVal already holds, and never clears it. This object's rights are compared without a
    ''' load, but the other object's getter may load.
    ''' </summary>
    Public Sub DifferencesWith(ByRef SecurityGroupAccess As dcSecurityGroupAccess, ByRef returnVal As String)

        '   Checks for differences between variables in classes
        '   Adds any differences to the returnVal

        If mSecurityFeatureID.Value <> SecurityGroupAccess.SecurityFeatureID Then
            returnVal = returnVal & "Security Feature ID: " & mSecurityFeatureID.Value & " <> " & _
                SecurityGroupAccess.SecurityFeatureID & vbCrLf
        End If

        If mSecurityGroupID.Value <> SecurityGroupAccess.SecurityGroupID Then
            returnVal = returnVal & "Security Group ID: " & mSecurityGroupID.Value & " <> " & _
                SecurityGroupAccess.SecurityGroupID & vbCrLf
        End If

        If mAccessRights.Value <> SecurityGroupAccess.AccessRights Then
            returnVal = returnVal & "Access Rights: " & mAccessRights.Value & " <> " & _
                SecurityGroupAccess.AccessRights & vbCrLf
        End If

    End Sub

End Class
