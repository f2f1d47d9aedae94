' Holds the database-backed system settings record and the collection of system users.
' cSystemInformation adds section and key name constants to its base class and forwards reads by
' section and key. cSystemUserCollection loads every user row into cSystemUser objects and relays
' each member's change and update-conflict events. It keeps one unsaved-changes flag for the whole
' set and saves members one by one.
Imports ADODB
Public Class cSystemInformation
    Inherits dcSystemInformation

    'dbcontext..
    Private mParentContainer As Object

    ''' <summary>
    ''' Section names group the keys below. ReadFromDatabase takes one section and one key, e.g.
    ''' SECTION_SECURITY with KEY_SECURITY_MODE, whose values cSystemUser.SecurityType names.
    ''' </summary>
    Friend Const SECTION_LICENSEE As String = "LICENSEE"
    Friend Const SECTION_CONFIGURATION As String = "CONFIGURATION"
    Friend Const SECTION_SECURITY As String = "SECURITY"
    Friend Const KEY_SECURITY_MODE As String = "SECURITY_MODE"
    Friend Const KEY_DATABASE_ID As String = "DatabaseID"
    Friend Const KEY_DB_VERSION As String = "DB_Version"
    Friend Const KEY_RISK_MATRIX_CHART As String = "RISK_MATRIX_CHART"
    Friend Const KEY_RISK_HAZARD_CHART As String = "RISK_HAZARD_CHART"
    Friend Const KEY_VERSION_CHECK_DATE As String = "VERSION_CHECK_DATE"
    Friend Const KEY_LIC As String = "LIC"
    Friend Const KEY_COMPANY_NAME As String = "COMPANY_NAME"
    Friend Const KEY_FIRST_NAME As String = "FIRST_NAME"
    Friend Const KEY_LAST_NAME As String = "LAST_NAME"
    Friend Const KEY_ADDRESS_1 As String = "ADDRESS_1"
    Friend Const KEY_ADDRESS_2 As String = "ADDRESS_2"
    Friend Const KEY_ADDRESS_3 As String = "ADDRESS_3"
    Friend Const KEY_CITY As String = "CITY"
    Friend Const KEY_STATE As String = "STATE"
    Friend Const KEY_POSTAL_CODE As String = "POSTAL_CODE"
    Friend Const KEY_COUNTRY As String = "COUNTRY"
    Friend Const KEY_E_MAIL As String = "E_MAIL"
    Friend Const KEY_PHONE_NUMBER As String = "PHONE_NUMBER"
    Friend Const KEY_NEW_USER_DEFAULT_GROUP As String = "NEW_USER_DEFAULT_GRP"

    Public Sub New(ByRef dbCn As ADODB.Connection)

        MyBase.New(dbCn)
    End Sub
    Public Function ReadFromDatabase(ByVal dbSection As String, ByVal dbKey As String) As ReadStatus

        Return MyBase.ReadFromDatabase(dbSection, dbKey)

    End Function
    Public Property Parent() As Object
        Get
            Return mParentContainer
        End Get
        Set(ByVal Value As Object)
            mParentContainer = Value

        End Set
    End Property

#Region "Internal varibles and functions"

#End Region
End Class


#Region "Collection object for User"

''' <summary>
''' Members are cSystemUser objects held in the CollectionBase list and found by linear search.
''' </summary>
Public Class cSystemUserCollection

    Inherits System.Collections.CollectionBase

#Region "Public variables, procedures and functions"


#End Region

#Region "class level varibales "
    ''' <summary>
    ''' Passed to every cSystemUser created in ReadFromDatabase.
    ''' </summary>
    Friend dbConnection As ADODB.Connection

#End Region

    Public Sub New(ByRef dbCn As ADODB.Connection)
        dbConnection = dbCn
    End Sub

#Region "Interface to the list of classes"

    '------------------------------------------------------------
    'code pertaining to responding to class events
    '------------------------------------------------------------

    Public Event LastUpdatedMismatch(ByRef cancel As Boolean)

    'respond to last updated mistmatch
    Private Sub CauseLastUpdatedMismatchEvent(ByRef cancelUpdate As Boolean)
        ' The event passes cancel by reference, so a handler that sets it True is seen by the
        ' member that raised the original event.
        RaiseEvent LastUpdatedMismatch(cancelUpdate)
    End Sub

    ''' <summary>
    ''' Both handlers are attached to value itself; mTmp only ever refers to the most recently added
    ''' member.
    ''' </summary>
    Public Shadows Sub Add(ByRef value As cSystemUser)

        If IsNothing(value.Parent) Then value.Parent = Me

        mTmp = value
        AddHandler mTmp.ClassDataChanged, New cSystemUser.ClassDataChangedEventHandler(AddressOf mTmp_ClassDataChanged)
        AddHandler mTmp.LastUpdatedMismatch, New cSystemUser.LastUpdatedMismatchEventHandler(AddressOf CauseLastUpdatedMismatchEvent)


        List.Add(value)

    End Sub

    ''' <summary>
    ''' Duplicates are detected by UserID. On a duplicate, the caller's reference is replaced with
    ''' the member already in the list and False is returned. Even then, value's Parent has already
    ''' been set to this collection.
    ''' </summary>
    Public Function AddUnique(ByRef value As cSystemUser) As Boolean
        'allows on unique members to be entered to the list

        Dim aSystemUser As Object
        If IsNothing(value.Parent) Then value.Parent = Me
        For Each aSystemUser In List
            If CType(aSystemUser, cSystemUser).UserID = value.UserID Then
                value = CType(aSystemUser, cSystemUser)
                Return False
            End If
        Next
        Me.Add(value)
        Return True
    End Function

    ''' <summary>
    ''' Called with a Long, this overload matches by UserID and returns Nothing if absent. An
    ''' Integer argument selects the index overload below instead: Item(5) is the sixth member,
    ''' while Item(5L) is the user with ID 5.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal dbUserID As Long) As cSystemUser
        Get
            Dim mTmp As Object

            For Each mTmp In List
                If CType(mTmp, cSystemUser).UserID = dbUserID Then
                    Return CType(mTmp, cSystemUser)
                End If
            Next

            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Zero-based position; an index outside the list throws.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As cSystemUser
        Get
            Return CType(List(index), cSystemUser)
        End Get
    End Property

    '------------------------------------------------------------
    'code pertaining to tracking changes to the class population 
    'and updating parent form for unsaved changes
    '------------------------------------------------------------
    Private mClassDataHasChanged As Boolean
    Public Event ClassDataChanged(ByVal status As Boolean)

    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    Private WithEvents mTmp As cSystemUser

    ''' <summary>
    ''' A member reporting False does not clear the flag. Once True, it stays set until a full save
    ''' succeeds or the list is reloaded.
    ''' </summary>
    Private Sub mTmp_ClassDataChanged(ByVal Status As Boolean) Handles mTmp.ClassDataChanged
        If HasChanged = False Then HasChanged = Status
    End Sub


#End Region

#Region "database table access"

    Public Function SaveToDatabase() As Boolean
        'Saves each member of the collection individually

        Dim stat As Boolean
        stat = True

        Try

            Dim ct As cSystemUser
            For Each ct In List
                ' And does not short-circuit, so every member is still saved after one fails, and
                ' the result is True only if all succeeded.
                stat = stat And (ct.SaveToDatabase())
            Next
        Catch ex As Exception
            ' An exception stops the loop, leaving later members unsaved.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
            stat = False
        End Try

        ' The flag is reset only when every save succeeded.
        If stat Then Me.HasChanged = False
        Return (stat)

    End Function

    ''' <summary>
    ''' Replaces the contents with every SystemUser row. On an exception the error is shown and the
    ''' result stays False, and any members read before the failure stay in the list.
    ''' </summary>
    Public Function ReadFromDatabase() As Boolean

        Dim rs As New Recordset

        Try

            Dim vault As cSystemUser
            Call Me.Clear()
            rs.LockType = LockTypeEnum.adLockReadOnly
            rs.Open(SqlSELSystemUser, dbConnection, , , -1)
            Dim MyCollectionReadTime As DateTime = Now

            Do Until (rs.EOF)

                vault = New cSystemUser(Me.dbConnection)
                vault.ReadFromADORecordset(rs)
                Call Me.Add(vault)

                rs.MoveNext()

            Loop
            ReadFromDatabase = True

            rs.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
            If (rs.State And ObjectStateEnum.adStateOpen) <> 0 Then rs.Close()
        End Try

        rs = Nothing
        ' Reset after a failed read as well, so a partial load is reported as unchanged.
        Me.HasChanged = False

    End Function

#End Region

    Public Overridable Property HasChanged() As Boolean

        Get
            Return mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)

            ' Raises ClassDataChanged only when the value actually changes, so setting the same
            ' value again stays silent.
            If Not (mClassDataHasChanged = Value) Then
                mClassDataHasChanged = Value
                Call CauseClassDataChangedEvent()
            End If
        End Set
    End Property

    ''' <summary>
    ''' There is no WHERE clause, so every user row is loaded. The columns listed are the ones each
    ''' row offers to cSystemUser.ReadFromADORecordset.
    ''' </summary>
    Private Function SqlSELSystemUser() As String

        Dim strSql As String

        strSql = "SELECT " & vbCrLf
        strSql = strSql & "UserID," & vbCrLf
        strSql = strSql & "ContactID," & vbCrLf
        strSql = strSql & "Domain," & vbCrLf
        strSql = strSql & "Name," & vbCrLf
        strSql = strSql & "LastLogin," & vbCrLf
        strSql = strSql & "AccountDisabled," & vbCrLf
        strSql = strSql & "Fullname," & vbCrLf
        strSql = strSql & "LastUpdated," & vbCrLf
        strSql = strSql & "LastUpdatedBy," & vbCrLf
        strSql = strSql & "Password" & vbCrLf
        strSql = strSql & "FROM SystemUser" & vbCrLf

        SqlSELSystemUser = strSql

    End Function

End Class
#End Region
