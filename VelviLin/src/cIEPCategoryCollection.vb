Option Explicit On

Imports ADODB
Imports VelviLin.modUtilites
Imports System.String
Imports System.Math

''' <summary>
''' Lookups scan the list in order, so when two categories share an id the first one added is
''' returned.
''' </summary>
Public Class cIEPCategoryCollection
    Inherits CollectionBase

    'The Category Collection
    '=======================

    '
    'Class variables
    '---------------
    'Database connection (set by creator)
    Friend dbConnection As ADODB.Connection
    'Variable to hold state of HasChanged property
    Private mClassDataHasChanged As Boolean
    'Variable to hold temporary value
    Private WithEvents mTmp As cIEPCategory
    '
    'Events
    '------
    'Declare events to enable trapping them in clients of this object.
    Public Event ClassDataChanged(ByVal status As Boolean)

    'Constructor - creates collection object
    '---------------------------------------
    Public Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.New()
        dbConnection = dbCn
    End Sub

    'Add a new category to the collection
    '------------------------------------
    Public Sub Add(ByRef value As cIEPCategory)
        'Add the object to the collection
        If IsNothing(value.Parent) Then value.Parent = Me
        ' WithEvents only follows the object in mTmp, so AddHandler keeps each earlier category
        ' wired after mTmp moves on.
        mTmp = value
        AddHandler mTmp.ClassDataChanged, AddressOf mTmp_ClassDataChanged
        List.Add(value)
    End Sub

    'Add a new category to collection (but only if category id is unique)
    '-------------------------------------------------------------------
    'Returns True if the value was added; False otherwise.
    Public Function AddUnique(ByRef value As cIEPCategory) As Boolean
        ' Parent is set before the duplicate check, so a rejected object still points at this
        ' collection.
        If IsNothing(value.Parent) Then value.Parent = Me
        For Each tObj As cIEPCategory In List
            If tObj.IEPCategoryID = value.IEPCategoryID Then
                ' On a duplicate id the caller's variable is swapped for the category already
                ' held.
                value = tObj
                Return False
            End If
        Next
        Add(value)
        Return True
    End Function

    'Get a category with a specified id
    '----------------------------------
    Default Public ReadOnly Property Item(ByVal dbIEPCategoryID As Long) As cIEPCategory
        Get
            ' Returns Nothing when no category has this id. Pass a Long; an Integer argument
            ' selects the index overload instead.
            For Each tObj As cIEPCategory In List
                If tObj.IEPCategoryID = dbIEPCategoryID Then Return tObj
            Next
            Return Nothing
        End Get
    End Property

    'Return a specific entry -- idempotent version of Default Item
    '--------------------------
    Default Public ReadOnly Property Item(ByVal index As Integer) As cIEPCategory
        Get
            Return CType(List.Item(index), cIEPCategory)
        End Get
    End Property

    'Event catching and causing (for ClassDataChanged events)
    '--------------------------------------------------------
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    Private Sub mTmp_ClassDataChanged(ByVal Status As Boolean) Handles mTmp.ClassDataChanged
        ' A child can only raise the flag; only saving or reading clears it.
        If HasChanged = False Then HasChanged = Status
    End Sub

    'Save this object to the database
    '--------------------------------
    Public Function SaveToDatabase() As Boolean
        'On error, we just error out (there's really nothing else that can be done).
        Dim anError As Boolean = True
        Try
            'Save each category in the collection
            For Each tObj As cIEPCategory In List
                ' anError is a success flag; And still saves every category after one returns
                ' False.
                anError = anError And tObj.SaveToDatabase
            Next
        Catch excpt As Exception
            MsgBox(excpt.Message)
            ' An exception ends the loop, so categories after the failing one are not saved.
            anError = False
        End Try

        'Everything has been saved (only cleared when it worked)
        If anError Then HasChanged = False
        Return anError
    End Function

    'Read all objects from the database
    '----------------------------------
    Public Function ReadFromDatabase() As Boolean
        Dim recSet As New ADODB.Recordset
        Try
            'Clear out the old stuff
            Clear()
            'Read new from database
            recSet.LockType = LockTypeEnum.adLockReadOnly
            recSet.Open(SqlSELIEPCategory, dbConnection)
            Dim entryTime As Date = Now
            Do While Not recSet.EOF
                Dim newObj As New cIEPCategory(dbConnection)
                newObj.ReadFromADORecordset(recSet)
                Add(newObj)
                recSet.MoveNext()
            Loop
            ' Stays False if any step throws, leaving only the rows read before the failure.
            ReadFromDatabase = True
            recSet.Close()
        Catch excpt As Exception
            MsgBox(excpt.Message)
        End Try
        recSet = Nothing
        HasChanged = False
    End Function

    'Read objects of an area from the database
    '-----------------------------------------
    Public Function ReadFromDatabaseWithArea(ByVal AreaID As Long) As Boolean
        Dim recSet As New ADODB.Recordset
        Try
            'Clear out the old stuff
            Clear()
            'Read new from database
            recSet.LockType = LockTypeEnum.adLockReadOnly
            ' AreaID is a Long, so only a number reaches the SQL text; AreaID 7 gives "AND
            ' IEPAreaCategoryXref.IEPAreaID=7".
            recSet.Open(SqlSELIEPCategoryWithAreaID(AreaID), dbConnection)
            Dim entryTime As Date = Now
            Do While Not recSet.EOF
                Dim newObj As New cIEPCategory(dbConnection)
                newObj.ReadFromADORecordset(recSet)
                ' Add does not check ids, so a category linked to the area by more than one
                ' cross-reference row appears once per row.
                Add(newObj)
                recSet.MoveNext()
            Loop
            ReadFromDatabaseWithArea = True
            recSet.Close()
        Catch excpt As Exception
            MsgBox(excpt.Message)
        End Try
        recSet = Nothing
        ' Reset after loading so the new contents do not count as a change.
        HasChanged = False
    End Function

    'Verify and update state of this object
    '--------------------------------------
    Public Overridable Property HasChanged() As Boolean
        Get
            Return mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            If mClassDataHasChanged <> Value Then
                mClassDataHasChanged = Value
                CauseClassDataChangedEvent()
            End If
        End Set
    End Property

    'Expose the Database SQL REALLY IMPORTANT OPERATION
    '--------------------------------------------------
    Private Function SqlSELIEPCategory() As String
        Dim strSql As String = "SELECT " & vbCrLf
        strSql &= "IEPCategoryID," & vbCrLf
        strSql &= "Detail," & vbCrLf
        strSql &= "Inactive," & vbCrLf
        strSql &= "Name" & vbCrLf
        strSql &= "FROM IEPCategory" & vbCrLf
        ' Rows come back sorted by Name, and the collection keeps that order.
        strSql &= "ORDER BY Name" & vbCr
        Return strSql
    End Function

    'Expose the Database SQL REALLY IMPORTANT OPERATION
    '--------------------------------------------------
    Private Function SqlSELIEPCategoryWithAreaID(ByVal AreaID As Long) As String
        Dim strSql As String = "SELECT " & vbCrLf
        strSql &= "IEPCategory.IEPCategoryID," & vbCrLf
        strSql &= "IEPCategory.Detail," & vbCrLf
        strSql &= "IEPCategory.Inactive," & vbCrLf
        strSql &= "IEPCategory.Name" & vbCrLf
        strSql &= "FROM IEPCategory, IEPAreaCategoryXRef" & vbCrLf
        strSql &= "WHERE IEPCategory.IEPCategoryID=IEPAreaCategoryXRef.IEPCategoryID" & vbCr
        strSql &= "AND IEPAreaCategoryXref.IEPAreaID=" & AreaID & vbCr
        strSql &= "ORDER BY Name" & vbCr
        Return strSql
    End Function

End Class
