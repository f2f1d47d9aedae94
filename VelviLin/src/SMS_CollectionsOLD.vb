Imports ADODB

''' <summary>
''' Adds enum views of Likelihood and Severity and lazily loaded area and category objects on
''' top of dcSafetyEvent.
''' </summary>
Public Class cSafetyEventOLD
    Inherits dcSafetyEvent

    Private mParentContainer As Object 'Object - to store class object that contains this class

    Private mSafetyArea As cSafetyArea
    Private mSafetyCategory As cSafetyCategory
#Region "New, Read & Save Class Data From/To Database"
    Public Sub New(ByRef dbCn As Connection)
        MyBase.New(dbCn)
    End Sub
    Public Overloads Function ReadFromDatabase(ByVal dbSafetyEventID As Long) As ReadStatus
        Return MyBase.ReadFromDatabase(dbSafetyEventID)
    End Function
#End Region

    ''' <summary>
    ''' The numbers rise with likelihood, from VeryRare = 1 to High = 5, and equal the stored
    ''' codes. 0 means not rated.
    ''' </summary>
    Public Enum eEventLikelihood
        Unknown = 0
        High = 5
        Medium = 4
        Low = 3
        Rare = 2
        VeryRare = 1
    End Enum
    ''' <summary>
    ''' CategoryA = 1 through CategoryD = 4 equal the stored codes. 0 means not rated.
    ''' </summary>
    Public Enum eEventSeverity
        CategoryA = 1
        CategoryB = 2
        CategoryC = 3
        CategoryD = 4
        Unknown = 0
    End Enum

#Region "Class Properties (not mapped to table fields)"

    'Property added "Parent" Used to store class object that contains this class
    '   safekey value="Property Extension (* Only change value when extending or overriding Super Class)"
    Public Property Parent() As Object
        'Used to store class object that contains this class
        Get
            Return mParentContainer
        End Get
        Set(ByVal value As Object)
            mParentContainer = value
        End Set
    End Property

#End Region

#Region "Class Properties (also mapped to table fields)"

    '   Enumerated property added to access related tables through select list.  e.g. SafetyEvent.SafetyArea["<read from db flag (optional) [Default True]>"]
    '   safekey value="Enumerated Table Property"
    Public ReadOnly Property SafetyArea(Optional ByVal AutoLoadFromDb As Boolean = True) As cSafetyArea
        'Read data from database when enumerated table is needed
        Get
            ' The related area is created and loaded only on the first get. If that first get
            ' passes AutoLoadFromDb = False, the empty object stays cached, and later gets
            ' with True do not load it.
            If IsNothing(mSafetyArea) Then
                mSafetyArea = New cSafetyArea(Me.dbConnection)

                If AutoLoadFromDb Then
                    mSafetyArea.ReadFromDatabase(Me.SafetyAreaID)
                End If
            End If

            Return mSafetyArea
        End Get
    End Property
    '   safekey value="Enumerated Table Property"
    Public ReadOnly Property SafetyCategory(Optional ByVal AutoLoadFromDb As Boolean = True) As cSafetyCategory
        'Read data from database when enumerated table is needed
        Get
            ' Same caching rule as SafetyArea: only the first get decides whether the category
            ' is read from the database.
            If IsNothing(mSafetyCategory) Then
                mSafetyCategory = New cSafetyCategory(Me.dbConnection)

                If AutoLoadFromDb Then
                    mSafetyCategory.ReadFromDatabase(Me.SafetyCategoryID)
                End If
            End If

            Return mSafetyCategory
        End Get
    End Property

    ''' <summary>
    ''' The stored codes 0 to 5 map one to one onto eEventLikelihood. Any other base value
    ''' reaches no Return, so the getter yields the enum default, 0 (Unknown). Because this is
    ''' Shadows, code typed as dcSafetyEvent still sees the raw base value.
    ''' </summary>
    Public Shadows Property Likelihood() As eEventLikelihood
        Get
            If MyBase.Likelihood = 0 Then
                Return eEventLikelihood.Unknown
            ElseIf MyBase.Likelihood = 1 Then
                Return eEventLikelihood.VeryRare
            ElseIf MyBase.Likelihood = 2 Then
                Return eEventLikelihood.Rare
            ElseIf MyBase.Likelihood = 3 Then
                Return eEventLikelihood.Low
            ElseIf MyBase.Likelihood = 4 Then
                Return eEventLikelihood.Medium
            ElseIf MyBase.Likelihood = 5 Then
                Return eEventLikelihood.High
            Else
                '   The field is NULL
            End If
        End Get
        Set(ByVal value As eEventLikelihood)
            ' Stores the enum's numeric value, for example High is stored as 5, so the getter
            ' reads it back as the same member.
            MyBase.Likelihood = Int(value)
        End Set
    End Property

    ''' <summary>
    ''' The stored codes 0 to 4 map onto eEventSeverity. Any other base value falls through with
    ''' no Return and comes back as 0 (Unknown). Access through dcSafetyEvent bypasses this
    ''' mapping.
    ''' </summary>
    Public Shadows Property Severity() As eEventSeverity
        Get
            If MyBase.Severity = 0 Then
                Return eEventSeverity.Unknown
            ElseIf MyBase.Severity = 1 Then
                Return eEventSeverity.CategoryA
            ElseIf MyBase.Severity = 2 Then
                Return eEventSeverity.CategoryB
            ElseIf MyBase.Severity = 3 Then
                Return eEventSeverity.CategoryC
            ElseIf MyBase.Severity = 4 Then
                Return eEventSeverity.CategoryD
            Else
                '   The field is NULL
            End If
        End Get
        Set(ByVal value As eEventSeverity)
            MyBase.Severity = Int(value)
        End Set
    End Property

#End Region
End Class


Public Class cSecurityFeature
    Inherits dcSecurityFeature

    'Parent - to store class object that contains this class
    Private mParentContainer As Object

    ''' <summary>
    ''' Each member has an explicit number, so inserting a member does not shift the values of
    ''' the others.
    ''' </summary>
    Public Enum Feature
        Configuration = 1
        UserManagement = 2

        'FlightRisk - Feature Access
        FlightRiskConfiguration = 3
        FlightRiskArea = 4
        FlightRiskAssessment = 5
        FlightRiskCategory = 6
        FlightRiskCriteria = 7

        'MaintRisk - Feature Access
        MaintRiskConfiguration = 8
        MaintRiskArea = 9
        MaintRiskAssessment = 10
        MaintRiskCategory = 11
        MaintRiskCriteria = 12

        'SafetyEvent
        SafetyEvent = 13

        'diScometer - Feature Access
        SafetyArea = 14
        SafetyCategory = 15
        SafetyAreaCategoryLink = 16

        'IEP - Feature Access
        IEPAudit = 17
        IEPArea = 18
        IEPCategory = 19
        IEPAreaCategoryLink = 20

        'MISC
        RiskAssessmentReportFooter = 21
    End Enum

#Region "New, Read & Save Class Data From/To Database"
    Public Sub New(ByRef dbCn As Connection)
        MyBase.New(dbCn)
    End Sub
    Public Overloads Function ReadFromDatabase(ByVal dbSecurityFeatureID As Long) As ReadStatus
        Return MyBase.ReadFromDatabase(dbSecurityFeatureID)
    End Function
    Public Overloads Function ReadFromDatabase(ByVal SecurityFeatureName As String) As ReadStatus
        Return MyBase.ReadFromDatabase(SecurityFeatureName)
    End Function
#End Region

#Region "Class Properties (not mapped to table fields)"

    'Property added "Parent" Used to store class object that contains this class
    '   safekey value="Property Extension (* Only change value when extending or overriding Super Class)"
    Public Property Parent() As Object
        'Used to store class object that contains this class
        Get
            Return mParentContainer
        End Get
        Set(ByVal value As Object)
            mParentContainer = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Lists and string conversion show the feature by Name.
    ''' </summary>
    Public Overrides Function toString() As String
        Return Name
    End Function
End Class

''' <summary>
''' Holds cSecurityFeature items that share one connection, and tracks whether any of them
''' changed since the last read or save.
''' </summary>
Public Class cSecurityFeatureCollection
    Inherits CollectionBase

    Friend dbConnection As Connection

    Private mClassDataHasChanged As Boolean 'Set flag whether Collection Data has changed (since last save)

#Region "New, add, read & save class data to/from database (except save which is in interface class cXXXXXX)"

    '   The connection to the database must be saved to save without asking each time
    '   safekey value="Created by Collection Extension"
    Public Sub New(ByRef dbCn As Connection)
        dbConnection = dbCn
    End Sub

    ''' <summary>
    ''' Parent is set only when empty, so an item already owned elsewhere keeps its first owner.
    ''' </summary>
    Public Sub Add(ByRef value As cSecurityFeature)
        If IsNothing(value.Parent) Then value.Parent = Me

        mTmp = value
        ' AddHandler keeps every added item wired after mTmp moves on to the next one. The
        ' Handles clause follows only the item currently in mTmp, so that item may report
        ' twice. This is harmless because the handler only ever raises the flag.
        AddHandler mTmp.ClassDataChanged, AddressOf mTmp_ClassDataChanged
        List.Add(value)
    End Sub

    '   safekey value="Created by Collection Extension"
    Public Function AddUnique(ByRef value As cSecurityFeature) As Boolean
        If IsNothing(value.Parent) Then value.Parent = Me


        '   If unique record is found return false
        '   Assumes Object: value has been read in from the database so primary key is present.
        Dim tmp As cSecurityFeature
        For Each tmp In List
            If tmp.SecurityFeatureID = value.SecurityFeatureID Then
                value = tmp
                Return False
            End If
        Next tmp

        '   If code gets this far then add record
        Add(value)
        Return True
    End Function

    '   Function added to pass back a reference to an object in the collection based on a request (of the primary key)
    '   If the primary key passed is invalid then Nothing is returned
    '   safekey value="Modified Collection Extension"
    Default Public ReadOnly Property Item(ByVal dbSecurityFeatureID As Long) As cSecurityFeature
        Get
            ' Picked only when the argument is a Long. Item(2) with an Integer literal binds
            ' to the index overload below and returns the third item, not the feature whose ID
            ' is 2.
            Dim tmp As cSecurityFeature
            For Each tmp In List
                If tmp.SecurityFeatureID = dbSecurityFeatureID Then Return tmp
            Next tmp

            '   If code gets this far then the SecurityFeatureID wasn't found
            Return Nothing
        End Get
    End Property

    '   Original Default Item (Collection Item)
    Default Public ReadOnly Property Item(ByVal index As Integer) As cSecurityFeature
        Get
            ' Positional access. An index outside 0 to Count-1 throws from the underlying list
            ' instead of returning Nothing.
            Return CType(List.Item(index), cSecurityFeature)
        End Get
    End Property

#End Region

#Region "Class Level Data Change Event"
    'Declare class level variable to track if the Class Data has changed
    'mClassDataHasChanged was declared for this collection in declarations section

    '   Class level procedure which will fire the ClassDataChanged event
    '   safekey value="Class Level Data Change Event"
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    '   Procedure fires every time the data changed flag of an item in the collection changes
    '   safekey value="Trap Class Level Data Change Event"
    Private Sub mTmp_ClassDataChanged(ByVal Status As Boolean) Handles mTmp.ClassDataChanged
        'Catch data changed event and set Change flag if changed
        If Not HasChanged Then HasChanged = Status
    End Sub

    '   Link Incoming class change events to local ClassDataChanged event
    '   safekey value="Incoming Link Event Variable"
    Private WithEvents mTmp As cSecurityFeature

    ' Pass on event from security feature to calling code to warn of changed data
    Public Event ClassDataChanged(ByVal status As Boolean)

    Public Function SaveToDatabase() As Boolean
        Dim stat As Boolean = True

        Dim value As cSecurityFeature     'Used to save each record in the collection
        Try
            For Each value In List
                ' And does not short-circuit, so every record is still saved after an earlier
                ' one returns False. An exception stops the loop and leaves the remaining
                ' records unsaved.
                stat = stat And value.SaveToDatabase
            Next value
        Catch exp As Exception
            ' After the message the loop does not resume, and the result is False. HasChanged
            ' below is cleared only when every save succeeded.
            MsgBox(exp.Message)
            stat = False
        End Try

        '   Set Change status values
        If stat Then HasChanged = False

        'Return status of save
        Return stat
    End Function
    '   safekey value="Read from Database Function"
    Public Function ReadFromDatabase() As Boolean
        Dim dbRS As New Recordset
        Dim value As cSecurityFeature
        Dim dtStart As Date

        '   In this module each record is added to the collection uniquely
        Try
            ' Emptying the list first stops a repeated read from appending a second copy of
            ' every row.
            Clear() 'Added just in case a new ADORecord::ReadFromDatabase calls this procedure

            dbRS.LockType = LockTypeEnum.adLockReadOnly
            dbRS.Open(SqlSELSecurityFeature, dbConnection)

            dtStart = Now()
            While Not dbRS.EOF
                value = New cSecurityFeature(dbConnection)
                value.ReadFromADORecordset(dbRS)
                ' Rows are added with Add, not AddUnique, so duplicate rows from the query are
                ' all kept.
                Add(value)
                dbRS.MoveNext()
            End While

            ' Left False if opening or reading throws. In that case the message is shown and
            ' whatever rows were read before the error stay in the collection.
            ReadFromDatabase = True
            dbRS.Close()
        Catch exp As Exception
            MsgBox(exp.Message)
            If (dbRS.State And ObjectStateEnum.adStateOpen) <> 0 Then dbRS.Close()
        End Try

        dbRS = Nothing

        'Class Data has not changed
        HasChanged = False
    End Function

#End Region

    'Declare class level variable to track if the Class Data has changed
    Public Overridable Property HasChanged() As Boolean
        Get
            Return mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            ' The event fires only on a real change of value, so repeated sets to the same
            ' value stay silent.
            If mClassDataHasChanged <> Value Then
                mClassDataHasChanged = Value
                '   Cause class value changed event if necessary
                CauseClassDataChangedEvent()
            End If
        End Set
    End Property

#Region "SafeKey added - Utilitiy Functions"
    '   Utility Functions to simplify Reading and Writing Data from/to the database

    Private Function SqlSELSecurityFeature() As String
        SqlSELSecurityFeature = "SELECT " & vbCrLf
        SqlSELSecurityFeature = SqlSELSecurityFeature & "SecurityFeatureID," & vbCrLf
        SqlSELSecurityFeature = SqlSELSecurityFeature & "Name," & vbCrLf
        SqlSELSecurityFeature = SqlSELSecurityFeature & "Description" & vbCrLf
        SqlSELSecurityFeature = SqlSELSecurityFeature & "FROM SecurityFeature" & vbCrLf
        ' Collection order, and therefore Item(index), follows Description, not
        ' SecurityFeatureID.
        SqlSELSecurityFeature = SqlSELSecurityFeature & "ORDER BY Description" & vbCrLf
    End Function
#End Region
End Class

Public Class cSecurityGroup
    Inherits dcSecurityGroup

    'Parent - to store class object that contains this class
    Private mParentContainer As Object

#Region "New, Read & Save Class Data From/To Database"
    Public Sub New(ByRef dbCn As Connection)
        MyBase.New(dbCn)
    End Sub
    Public Overloads Function ReadFromDatabase(ByVal dbSecurityGroupID As Long) As ReadStatus
        Return MyBase.ReadFromDatabase(dbSecurityGroupID)
    End Function
#End Region

#Region "Class Properties (not mapped to table fields)"

    'Property added "Parent" Used to store class object that contains this class
    '   safekey value="Property Extension (* Only change value when extending or overriding Super Class)"
    Public Property Parent() As Object
        'Used to store class object that contains this class
        Get
            Return mParentContainer
        End Get
        Set(ByVal value As Object)
            mParentContainer = value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Lists and string conversion show the group by Name.
    ''' </summary>
    Public Overrides Function toString() As String
        Return Name
    End Function
End Class

''' <summary>
''' One link between a security feature and a security group. The related feature and group
''' objects are cached and kept in step with the two ID properties.
''' </summary>
Public Class cSecurityGroupAccess
    Inherits dcSecurityGroupAccess

    'Parent - to store class object that contains this class
    Private mParentContainer As Object

#Region "New, Read & Save Class Data From/To Database"

    Public Sub New(ByRef dbCn As Connection)
        MyBase.New(dbCn)
    End Sub
    Public Overloads Function ReadFromDatabase(ByVal dbSecurityFeatureID As Long, ByVal dbSecurityGroupID As Long) As ReadStatus
        Return MyBase.ReadFromDatabase(dbSecurityFeatureID, dbSecurityGroupID)
    End Function

    ''' <summary>
    ''' Saves the linked feature and group before the link row, so that a newly inserted feature
    ''' or group has its new ID copied into SecurityFeatureID and SecurityGroupID first. Only
    ''' the link row's status is returned; the other two statuses are used only to decide
    ''' whether to copy the ID. mSecurityFeature and mSecurityGroup are filled only by the
    ''' SecurityFeature and SecurityGroup property getters; a feature or group that was never
    ''' read is not saved here.
    ''' </summary>
    Public Overloads Function SaveToDatabase() As SaveStatus
        Dim status As SaveStatus

        '   Save Security Feature Record
        If Not IsNothing(mSecurityFeature) Then
            status = mSecurityFeature.SaveToDatabase
            If status = SaveStatus.NewRecordSave Then
                SecurityFeatureID = mSecurityFeature.SecurityFeatureID
            End If
        End If

        '   Save Security Group Record
        If Not IsNothing(mSecurityGroup) Then
            status = mSecurityGroup.SaveToDatabase
            If status = SaveStatus.NewRecordSave Then
                SecurityGroupID = mSecurityGroup.SecurityGroupID
            End If
        End If

        '   Save Security Group Access Record
        status = MyBase.SaveToDatabase

        Return status
    End Function

    Public Overloads Function DeleteFromDatabase() As Boolean
        Return MyBase.DeleteFromDatabase
    End Function

#End Region

#Region "Class Properties (not mapped to table fields)"

    'Property added "Parent" Used to store class object that contains this class
    '   safekey value="Property Extension (* Only change value when extending or overriding Super Class)"
    Public Property Parent() As Object
        'Used to store class object that contains this class
        Get
            Return mParentContainer
        End Get
        Set(ByVal value As Object)
            mParentContainer = value
        End Set
    End Property

#End Region

#Region "Class Properties (also mapped to table fields)"
    '   Enumerated property added to access related tables through select list.  e.g. SecurityGroupAccess.SecurityFeature["<read from db flag (optional) [Default True]>"]
    '   safekey value="Enumerated Table Property"
    Dim mSecurityFeature As cSecurityFeature
    Public ReadOnly Property SecurityFeature(Optional ByVal AutoLoadFromDb As Boolean = True) As cSecurityFeature
        'Read data from database when enumerated table is needed
        Get
            ' Lazily created and loaded once. The SecurityFeatureID setter clears this cache
            ' when the ID changes, so a later get reloads the matching feature.
            If IsNothing(mSecurityFeature) Then
                mSecurityFeature = New cSecurityFeature(Me.dbConnection)

                If AutoLoadFromDb Then
                    mSecurityFeature.ReadFromDatabase(Me.SecurityFeatureID)
                End If
            End If

            Return mSecurityFeature
        End Get
    End Property
    '   Add a check to the property set to ensure the enumerated class is removed (by setting it to nothing), if the enumerated table ID has a different value
    '   This ensures that the remote table variable is reloaded with the correct data when requested by the property get SecurityFeature()
    Public Shadows Property SecurityFeatureID() As Long
        Get
            Return MyBase.SecurityFeatureID
        End Get
        Set(ByVal value As Long)
            ' The base value is set first. Then the cached feature is dropped only when its ID
            ' differs. For example, with feature 3 cached, setting 7 clears the cache and
            ' setting 3 keeps it. Because this is Shadows, not Overrides, code that sets the
            ' ID through dcSecurityGroupAccess never reaches this setter and leaves the cache
            ' alone.
            MyBase.SecurityFeatureID = value
            If Not IsNothing(mSecurityFeature) Then
                If Not mSecurityFeature.SecurityFeatureID = value Then
                    mSecurityFeature = Nothing
                End If
            End If
        End Set
    End Property

    '   Enumerated property added to access related tables through select list.  e.g. SecurityGroupAccess.SecurityGroup["<read from db flag (optional) [Default True]>"]
    '   safekey value="Enumerated Table Property"
    Dim mSecurityGroup As cSecurityGroup
    Public ReadOnly Property SecurityGroup(Optional ByVal AutoLoadFromDb As Boolean = True) As cSecurityGroup
        'Read data from database when enumerated table is needed
        Get
            If IsNothing(mSecurityGroup) Then
                mSecurityGroup = New cSecurityGroup(Me.dbConnection)

                If AutoLoadFromDb Then
                    mSecurityGroup.ReadFromDatabase(Me.SecurityGroupID)
                End If
            End If

            Return mSecurityGroup
        End Get
    End Property
    '   Add a check to the property set to ensure the enumerated class is removed (by setting it to nothing), if the enumerated table ID has a different value
    '   This ensures that the remote table variable is reloaded with the correct data when requested by the property get SecurityGroup()
    Public Shadows Property SecurityGroupID() As Long
        Get
            Return MyBase.SecurityGroupID
        End Get
        Set(ByVal value As Long)
            ' Same rule as SecurityFeatureID: a cached group whose ID no longer matches is
            ' dropped, so the next SecurityGroup get reloads it. Only calls typed as
            ' cSecurityGroupAccess come through here.
            MyBase.SecurityGroupID = value
            If Not IsNothing(mSecurityGroup) Then
                If Not mSecurityGroup.SecurityGroupID = value Then
                    mSecurityGroup = Nothing
                End If
            End If
        End Set
    End Property


#End Region

End Class

''' <summary>
''' Holds the access links for one group or one feature, depending on which read function filled
''' it. It tracks unsaved changes the same way as the feature collection.
''' </summary>
Public Class cSecurityGroupAccessCollection
    Inherits CollectionBase
    Friend dbConnection As Connection
    Private mClassDataHasChanged As Boolean

#Region "New, add, read & save class data to/from database (except save which is in interface class cXXXXXX)"

    Public Sub New(ByRef dbCn As Connection)
        dbConnection = dbCn
    End Sub

    ''' <summary>
    ''' Parent is set only when empty. Every added item is wired to the collection's change
    ''' flag.
    ''' </summary>
    Public Sub Add(ByRef value As cSecurityGroupAccess)
        If IsNothing(value.Parent) Then value.Parent = Me
        mTmp = value
        AddHandler mTmp.ClassDataChanged, AddressOf mTmp_ClassDataChanged
        List.Add(value)
    End Sub

    ''' <summary>
    ''' Uniqueness is by SecurityGroupID alone. A second record for the same group but a
    ''' different feature counts as a duplicate and is not added.
    ''' </summary>
    Public Function AddUnique(ByRef value As cSecurityGroupAccess) As Boolean
        If IsNothing(value.Parent) Then value.Parent = Me

        '   If unique record is found return false
        Dim tmp As cSecurityGroupAccess
        For Each tmp In List
            If tmp.SecurityGroupID = value.SecurityGroupID Then
                ' On a duplicate, the caller's ByRef variable is replaced by the instance
                ' already in the list, and False is returned. Parent was set above before this
                ' check, so a rejected item may still point at this collection.
                value = tmp
                Return False
            End If
        Next tmp

        Add(value)
        Return True
    End Function

    ''' <summary>
    ''' The Long overload looks up by SecurityGroupID and returns the first match, or Nothing.
    ''' Item(5) binds to the Integer index overload, so pass a Long (5L or a Long variable) to
    ''' search by ID.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal dbSecurityGroupID As Long) As cSecurityGroupAccess
        Get
            Dim tmp As cSecurityGroupAccess
            For Each tmp In List
                If tmp.SecurityGroupID = dbSecurityGroupID Then Return tmp
            Next tmp

            Return Nothing
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As cSecurityGroupAccess
        Get
            Return CType(List.Item(index), cSecurityGroupAccess)
        End Get
    End Property

#End Region

#Region "Class Level Data Change Event"
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    ''' <summary>
    ''' Item events can only turn the flag on. Once it is True, nothing here resets it; only
    ''' SaveToDatabase and the read functions clear it.
    ''' </summary>
    Private Sub mTmp_ClassDataChanged(ByVal Status As Boolean) Handles mTmp.ClassDataChanged
        If Not HasChanged Then HasChanged = Status
    End Sub

    Private WithEvents mTmp As cSecurityGroupAccess

    Public Event ClassDataChanged(ByVal status As Boolean)

    Public Function SaveToDatabase() As Boolean
        Dim stat As Boolean = True

        Dim value As cSecurityGroupAccess     'Used to save each record in the collection
        Try
            For Each value In List
                ' Every record is attempted even after one fails, unless an exception ends the
                ' loop.
                stat = stat And value.SaveToDatabase
            Next value
        Catch exp As Exception
            MsgBox(exp.Message)
            stat = False
        End Try

        '   Set Change status values
        If stat Then HasChanged = False

        'Return status of save
        Return stat
    End Function

    ''' <summary>
    ''' Replaces the contents with every access row for one group. On error the function returns
    ''' False and keeps the rows read so far.
    ''' </summary>
    Public Function ReadFromDatabaseWithGroupID(ByVal GroupID As Long) As Boolean
        Dim dbRS As New Recordset
        Dim value As cSecurityGroupAccess
        Dim dtStart As Date

        '   In this module each record is added to the collection uniquely
        Try
            ' Emptying the list first keeps repeated reads for different groups from mixing
            ' their rows.
            Clear() 'Added just in case a new ADORecord::ReadFromDatabase calls this procedure

            dbRS.LockType = LockTypeEnum.adLockReadOnly
            dbRS.Open(SqlSELSecurityGroupAccessWithGroupID(GroupID), dbConnection)

            dtStart = Now()
            While Not dbRS.EOF
                value = New cSecurityGroupAccess(dbConnection)
                value.ReadFromADORecordset(dbRS)
                Add(value)
                dbRS.MoveNext()
            End While

            ReadFromDatabaseWithGroupID = True
            dbRS.Close()
        Catch exp As Exception
            MsgBox(exp.Message)
            If (dbRS.State And ObjectStateEnum.adStateOpen) <> 0 Then dbRS.Close()
        End Try

        dbRS = Nothing

        'Class Data has not changed
        HasChanged = False
    End Function

    ''' <summary>
    ''' Replaces the contents with every access row for one feature. The result, error handling
    ''' and change-flag reset are the same as the group variant.
    ''' </summary>
    Public Function ReadFromDatabaseWithFeatureID(ByVal FeatureID As Long) As Boolean
        Dim dbRS As New Recordset
        Dim value As cSecurityGroupAccess
        Dim dtStart As Date

        '   In this module each record is added to the collection uniquely
        Try
            Clear() 'Added just in case a new ADORecord::ReadFromDatabase calls this procedure

            dbRS.LockType = LockTypeEnum.adLockReadOnly
            dbRS.Open(SqlSELSecurityGroupAccessWithFeatureID(FeatureID), dbConnection)

            dtStart = Now()
            While Not dbRS.EOF
                value = New cSecurityGroupAccess(dbConnection)
                value.ReadFromADORecordset(dbRS)
                Add(value)
                dbRS.MoveNext()
            End While

            ReadFromDatabaseWithFeatureID = True
            dbRS.Close()
        Catch exp As Exception
            MsgBox(exp.Message)
            If (dbRS.State And ObjectStateEnum.adStateOpen) <> 0 Then dbRS.Close()
        End Try

        dbRS = Nothing

        'Class Data has not changed
        HasChanged = False
    End Function

#End Region

    Public Overridable Property HasChanged() As Boolean
        Get
            Return mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            If mClassDataHasChanged <> Value Then
                mClassDataHasChanged = Value
                '   Cause class value changed event if necessary
                CauseClassDataChangedEvent()
            End If
        End Set
    End Property

    Private Function SqlSELSecurityGroupAccessWithGroupID(ByVal GroupID As Long) As String
        SqlSELSecurityGroupAccessWithGroupID = "SELECT " & vbCrLf
        SqlSELSecurityGroupAccessWithGroupID = SqlSELSecurityGroupAccessWithGroupID & "SecurityFeatureID," & vbCrLf
        SqlSELSecurityGroupAccessWithGroupID = SqlSELSecurityGroupAccessWithGroupID & "SecurityGroupID," & vbCrLf
        SqlSELSecurityGroupAccessWithGroupID = SqlSELSecurityGroupAccessWithGroupID & "AccessRights" & vbCrLf
        SqlSELSecurityGroupAccessWithGroupID = SqlSELSecurityGroupAccessWithGroupID & "FROM SecurityGroupAccess" & vbCrLf
        ' GroupID is a Long, so only its numeric text is placed in the WHERE clause. There is
        ' no ORDER BY, so row order is whatever the database returns.
        SqlSELSecurityGroupAccessWithGroupID = SqlSELSecurityGroupAccessWithGroupID & "WHERE SecurityGroupID=" & GroupID & vbCrLf
    End Function

    Private Function SqlSELSecurityGroupAccessWithFeatureID(ByVal FeatureID As Long) As String
        SqlSELSecurityGroupAccessWithFeatureID = "SELECT " & vbCrLf
        SqlSELSecurityGroupAccessWithFeatureID = SqlSELSecurityGroupAccessWithFeatureID & "SecurityFeatureID," & vbCrLf
        SqlSELSecurityGroupAccessWithFeatureID = SqlSELSecurityGroupAccessWithFeatureID & "SecurityGroupID," & vbCrLf
        SqlSELSecurityGroupAccessWithFeatureID = SqlSELSecurityGroupAccessWithFeatureID & "AccessRights" & vbCrLf
        SqlSELSecurityGroupAccessWithFeatureID = SqlSELSecurityGroupAccessWithFeatureID & "FROM SecurityGroupAccess" & vbCrLf
        SqlSELSecurityGroupAccessWithFeatureID = SqlSELSecurityGroupAccessWithFeatureID & "WHERE SecurityFeatureID=" & FeatureID & vbCrLf
    End Function

End Class
