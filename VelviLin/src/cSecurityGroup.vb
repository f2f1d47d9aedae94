''' <summary>
''' Keeps in-memory collections of security groups and group memberships, each bound to an ADODB
''' connection, plus a membership class that lazily loads the group and user it links. The
''' collections fill themselves from a SELECT, building one object per row and adding it through
''' Add. Add hooks each item's ClassDataChanged event, so an item change marks the collection's
''' HasChanged flag and raises the collection's own event. SaveToDatabase walks the items and
''' combines their results with And; a membership saves its group and user before its own row. Reads
''' clear the list first and end with HasChanged reset to False.
''' </summary>
Public Class cSecurityGroupCollection : Inherits CollectionBase

    ''' <summary>
    ''' Handed to every cSecurityGroup the collection creates while reading.
    ''' </summary>
    Friend dbConnection As ADODB.Connection

    Public Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.New()
        dbConnection = dbCn
    End Sub

    ''' <summary>
    ''' Claims the item for this collection unless it already has a parent, and subscribes to its
    ''' change event. No duplicate check is made here.
    ''' </summary>
    Public Sub Add(ByRef value As cSecurityGroup)

        If IsNothing(value.Parent) Then value.Parent = Me

        ' mTmp only ever refers to the most recently added item. The AddHandler below is what
        ' keeps earlier items reporting to the handler after mTmp moves on.
        mTmp = value

        AddHandler mTmp.ClassDataChanged, AddressOf mTmp_ClassDataChanged

        List.Add(value)

    End Sub

    ''' <summary>
    ''' Matches on SecurityGroupID. On a match, the caller's ByRef variable is replaced by the
    ''' stored item and False is returned; otherwise the item is added and True is returned.
    ''' </summary>
    Public Function AddUnique(ByRef value As cSecurityGroup) As Boolean

        If IsNothing(value.Parent) Then value.Parent = Me

        For Each c As cSecurityGroup In List

            If c.SecurityGroupID = value.SecurityGroupID Then

                value = c

                Return False

            End If

        Next

        Add(value)

        Return True

    End Function

    ''' <summary>
    ''' Linear search that returns Nothing when the ID is absent. The Integer overload below indexes
    ''' by position instead, so the argument's type picks the overload: a Long is an ID, an Integer
    ''' is a position.
    ''' </summary>
    ReadOnly Property Item(ByVal dbSecurityGroupID As Long) As cSecurityGroup
        Get

            For Each c As cSecurityGroup In List

                If c.SecurityGroupID = dbSecurityGroupID Then Return c

            Next

            Return Nothing

        End Get
    End Property

    ReadOnly Property Item(ByVal index As Integer) As cSecurityGroup
        Get

            Return List.Item(index)

        End Get
    End Property


    Private mClassDataHasChanged As Boolean

    Public Event ClassDataChanged(ByVal status As Boolean)

    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    'class as inherits

    Private WithEvents mTmp As cSecurityGroup

    'end class as inherits    

    Private Sub mTmp_ClassDataChanged(ByVal Status As Boolean) Handles mTmp.ClassDataChanged

        ' Only a change to True propagates. Once the collection is marked changed, an item
        ' reporting False does not clear the flag.
        If HasChanged = False Then HasChanged = Status

    End Sub

    Public Function SaveToDatabase() As Boolean

        Dim Result As Boolean = True

        Try

            Dim c As cSecurityGroup

            For Each c In List

                ' And does not short-circuit, so every item's save still runs after an earlier one
                ' returns False. An exception stops the loop and the result becomes False.
                Result = Result And c.SaveToDatabase()

            Next

        Catch ex As Exception

            MsgBox(ex.Message)
            Result = False

        End Try

        ' Cleared only when every save succeeded.
        If Result Then HasChanged = False

        Return Result

    End Function

    ''' <summary>
    ''' Returns True only when every row is read and the recordset closes without an exception. On
    ''' an exception the message is shown, an open recordset is closed and the function returns its
    ''' default, False.
    ''' </summary>
    Public Function ReadFromDatabase() As Boolean

        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset

        Try

            Clear()

            rs.LockType = ADODB.LockTypeEnum.adLockReadOnly
            rs.Open(SqlSELSecurityGroup(), dbConnection, ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)

            Dim t1 As DateTime = Now

            Do Until rs.EOF

                Dim tc As New cSecurityGroup(dbConnection)
                tc.ReadFromADORecordset(rs)
                Add(tc)

                rs.MoveNext()

            Loop

            ReadFromDatabase = True

            rs.Close()

        Catch ex As Exception

            MsgBox(ex.Message)
            If (rs.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rs.Close()

        End Try

        rs = Nothing

        ' Loading is not an edit, so the flag is cleared after the read whether it succeeded or
        ' not.
        HasChanged = False

    End Function

    Public Overridable Property HasChanged() As Boolean
        Get
            Return mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            ' The event fires only on an actual transition, so repeated sets to the same value
            ' raise nothing.
            If Not mClassDataHasChanged = Value Then
                mClassDataHasChanged = Value
                CauseClassDataChangedEvent()
            End If

        End Set
    End Property

    Private Function SqlSELSecurityGroup() As String
        Dim sql As String
        ' Has no WHERE clause, so every row of SecurityGroup is loaded.
        sql = "SELECT "
        sql += vbCrLf
        sql += "SecurityGroupID,"
        sql += vbCrLf
        sql += "Name,"
        sql += vbCrLf
        sql += "Description"
        sql += vbCrLf
        sql += "FROM SecurityGroup"
        sql += vbCrLf
        Return sql
    End Function


End Class

''' <summary>
''' A membership row linking one security group to one user. It holds lazily created cSecurityGroup
''' and cSystemUser objects, which the ID setters below keep in step with the IDs.
''' </summary>
Public Class cSecurityGroupMembership : Inherits dcSecurityGroupMembership

    Private mParentContainer As Object

    ''' <summary>
    ''' After the base read, a cached group or user object is dropped so the next access reloads it
    ''' for the new IDs. When nothing was cached, the ID is set from the argument instead.
    ''' </summary>
    Public Function ReadFromDatabase(ByVal dbSecurityGroupID As Long, ByVal dbUserID As Long) As ReadStatus

        ReadFromDatabase = MyBase.ReadFromDatabase(dbSecurityGroupID, dbUserID)

        If Not IsNothing(mSecurityGroup) Then

            mSecurityGroup = Nothing

        Else

            SecurityGroupID = dbSecurityGroupID

        End If


        If Not IsNothing(mUserSystemUser) Then

            mUserSystemUser = Nothing

        Else

            UserID = dbUserID

        End If


    End Function

    ''' <summary>
    ''' Saves the linked group, then the linked user, copying a newly assigned ID into this row
    ''' after each save. It then saves the row itself and returns the base class's status. Touching
    ''' SecurityGroup and UserSystemUser here creates and loads them if they were not cached.
    ''' </summary>
    Public Function SaveToDatabase() As SaveStatus

        SaveToDatabase = CType(SecurityGroup.SaveToDatabase(), SaveStatus)

        If SaveToDatabase = SaveStatus.NewRecordSave Then
            SecurityGroupID = SecurityGroup.SecurityGroupID
        End If


        SaveToDatabase = CType(UserSystemUser.SaveToDatabase(), SaveStatus)

        If SaveToDatabase = SaveStatus.NewRecordSave Then
            UserID = UserSystemUser.UserID
        End If

        SaveToDatabase = MyBase.SaveToDatabase()
    End Function

    Public Function DeleteFromDatabase() As Boolean

        DeleteFromDatabase = MyBase.DeleteFromDatabase()

    End Function

    ''' <summary>
    ''' Shadows the base Parent with an untyped field, so any owning collection can be stored.
    ''' </summary>
    Public Shadows Property Parent() As Object
        Get
            Return mParentContainer
        End Get
        Set(ByVal Value As Object)
            mParentContainer = Value
        End Set
    End Property

    Private mSecurityGroup As cSecurityGroup
    ''' <summary>
    ''' The object is created on first access. With AutoLoadFromDb False it is left unloaded, and
    ''' later calls return that cached object whatever argument is passed.
    ''' </summary>
    Public ReadOnly Property SecurityGroup(Optional ByVal AutoLoadFromDb As Boolean = True) As cSecurityGroup
        Get
            If IsNothing(mSecurityGroup) Then
                mSecurityGroup = New cSecurityGroup(dbConnection)
                If AutoLoadFromDb Then
                    mSecurityGroup.ReadFromDatabase(SecurityGroupID)
                End If

            End If

            Return mSecurityGroup

        End Get
    End Property

    Public Shadows Property SecurityGroupID() As Long
        Get

            Return MyBase.SecurityGroupID

        End Get
        Set(ByVal Value As Long)

            MyBase.SecurityGroupID = Value

            If Not IsNothing(mSecurityGroup) Then

                ' A cached group whose ID no longer matches is discarded, so the next
                ' SecurityGroup access loads the right one. Example: with group 5 cached, setting
                ' 7 clears the cache, while setting 5 keeps it.
                If Not mSecurityGroup.SecurityGroupID = Value Then mSecurityGroup = Nothing

            End If

        End Set
    End Property


    Private mUserSystemUser As cSystemUser
    Public ReadOnly Property UserSystemUser(Optional ByVal AutoLoadFromDb As Boolean = True) As cSystemUser
        Get
            If IsNothing(mUserSystemUser) Then
                mUserSystemUser = New cSystemUser(dbConnection)
                If AutoLoadFromDb Then
                    mUserSystemUser.ReadFromDatabase(UserID)
                End If

            End If

            Return mUserSystemUser

        End Get
    End Property

    Public Shadows Property UserID() As Long
        Get

            Return MyBase.UserID

        End Get
        Set(ByVal Value As Long)

            MyBase.UserID = Value

            If Not IsNothing(mUserSystemUser) Then

                ' Applies the same cache rule as SecurityGroupID, but to the cached user.
                If Not mUserSystemUser.UserID = Value Then mUserSystemUser = Nothing

            End If

        End Set
    End Property

    Public Sub New(ByRef dbCn As ADODB.Connection)  'Subclass
        MyBase.New(dbCn)
    End Sub

End Class

''' <summary>
''' Same design as cSecurityGroupCollection, except that items are matched by UserID in AddUnique
''' and in the Long Item overload.
''' </summary>
Public Class cSecurityGroupMembershipCollection : Inherits CollectionBase

    Friend dbConnection As ADODB.Connection

    Public Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.New()
        dbConnection = dbCn
    End Sub

    Public Sub Add(ByRef value As cSecurityGroupMembership)

        If IsNothing(value.Parent) Then value.Parent = Me

        mTmp = value

        AddHandler mTmp.ClassDataChanged, AddressOf mTmp_ClassDataChanged

        List.Add(value)

    End Sub

    Public Function AddUnique(ByRef value As cSecurityGroupMembership) As Boolean

        If IsNothing(value.Parent) Then value.Parent = Me

        For Each c As cSecurityGroupMembership In List

            ' Uniqueness is by UserID only, so two memberships of one user in different groups
            ' count as duplicates here.
            If c.UserID = value.UserID Then

                value = c

                Return False

            End If

        Next

        Add(value)

        Return True

    End Function

    ReadOnly Property Item(ByVal dbUserID As Long) As cSecurityGroupMembership
        Get

            For Each c As cSecurityGroupMembership In List

                If c.UserID = dbUserID Then Return c

            Next

            Return Nothing

        End Get
    End Property

    ReadOnly Property Item(ByVal index As Integer) As cSecurityGroupMembership
        Get

            Return List.Item(index)

        End Get
    End Property


    Private mClassDataHasChanged As Boolean

    Public Event ClassDataChanged(ByVal status As Boolean)

    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    'class as inherits

    Private WithEvents mTmp As cSecurityGroupMembership

    'end class as inherits    

    Private Sub mTmp_ClassDataChanged(ByVal Status As Boolean) Handles mTmp.ClassDataChanged

        If HasChanged = False Then HasChanged = Status

    End Sub

    Public Function SaveToDatabase() As Boolean

        Dim Result As Boolean = True

        Try

            Dim c As cSecurityGroupMembership

            For Each c In List

                Result = Result And c.SaveToDatabase()

            Next

        Catch ex As Exception

            MsgBox(ex.Message)
            Result = False

        End Try

        ' Unlike the group collection, this clears the changed flag even when a save failed.
        HasChanged = False

        Return Result

    End Function

    ''' <summary>
    ''' Loads the memberships of one user. Like the group collection's read, it clears the list
    ''' first and resets HasChanged at the end.
    ''' </summary>
    Public Function ReadFromDatabaseWithUserID(ByVal UserID As Long) As Boolean

        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset

        Try

            Clear()

            rs.LockType = ADODB.LockTypeEnum.adLockReadOnly
            rs.Open(SqlSELSecurityGroupMembershipWithUserID(UserID), dbConnection, ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)

            Dim t1 As DateTime = Now

            Do Until rs.EOF

                Dim tc As New cSecurityGroupMembership(dbConnection)
                tc.ReadFromADORecordset(rs)
                Add(tc)

                rs.MoveNext()

            Loop

            ReadFromDatabaseWithUserID = True

            rs.Close()

        Catch ex As Exception

            MsgBox(ex.Message)
            If (rs.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rs.Close()

        End Try

        rs = Nothing

        HasChanged = False

    End Function

    ''' <summary>
    ''' Same as ReadFromDatabaseWithUserID, but filtered on SecurityGroupID.
    ''' </summary>
    Public Function ReadFromDatabaseWithSecurityGroupID(ByVal GroupID As Long) As Boolean

        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset

        Try

            Clear()

            rs.LockType = ADODB.LockTypeEnum.adLockReadOnly
            rs.Open(SqlSELSecurityGroupMembershipWithSecurityGroupID(GroupID), dbConnection, ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)

            Dim t1 As DateTime = Now

            Do Until rs.EOF

                Dim tc As New cSecurityGroupMembership(dbConnection)
                tc.ReadFromADORecordset(rs)
                Add(tc)

                rs.MoveNext()

            Loop

            ReadFromDatabaseWithSecurityGroupID = True

            rs.Close()

        Catch ex As Exception

            MsgBox(ex.Message)
            If (rs.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rs.Close()

        End Try

        rs = Nothing

        HasChanged = False

    End Function

    Public Overridable Property HasChanged() As Boolean
        Get
            Return mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            If Not mClassDataHasChanged = Value Then
                mClassDataHasChanged = Value
                CauseClassDataChangedEvent()
            End If

        End Set
    End Property

    Private Function SqlSELSecurityGroupMembershipWithUserID(ByVal UserID As Long) As String
        Dim sql As String
        sql = "SELECT "
        sql += vbCrLf
        sql += "SecurityGroupID,"
        sql += vbCrLf
        sql += "UserID"
        sql += vbCrLf
        sql += "FROM SecurityGroupMembership"
        sql += vbCrLf

        ' The Long is concatenated into the SQL as digits; for example, UserID 42 gives "WHERE
        ' UserID=42".
        sql += "WHERE UserID=" & UserID & vbCrLf
        Return sql
    End Function

    Private Function SqlSELSecurityGroupMembershipWithSecurityGroupID(ByVal GroupID As Long) As String
        Dim sql As String
        sql = "SELECT "
        sql += vbCrLf
        sql += "SecurityGroupID,"
        sql += vbCrLf
        sql += "UserID"
        sql += vbCrLf
        sql += "FROM SecurityGroupMembership"
        sql += vbCrLf

        sql += "WHERE SecurityGroupID=" & GroupID & vbCrLf
        Return sql
    End Function

End Class
