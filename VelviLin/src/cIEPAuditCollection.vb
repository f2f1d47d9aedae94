Option Explicit On

Imports ADODB
Imports System.String
Imports System.Math
Imports VelviLin.modUtilites

''' <summary>
''' Lookups scan the list in order, so when two audits share an id the first one added is returned.
''' </summary>
Public Class cIEPAuditCollection
    Inherits CollectionBase

    'The Audit Collection
    '====================

    '
    'Class variables
    '---------------
    'Database connection (set by creator)
    Friend dbConnection As ADODB.Connection
    'Variable to hold state of HasChanged property
    Private mClassDataHasChanged As Boolean
    'Variable to hold temporary value
    Private WithEvents mTmp As cIEPAudit
    '
    'Events
    '------
    Public Event LastUpdatedMismatch(ByRef cancel As Boolean)
    'Declare events to enable trapping them in clients of this object.
    Public Event ClassDataChanged(ByVal status As Boolean)

    'Constructor - creates collection object
    '---------------------------------------
    Public Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.New()
        dbConnection = dbCn
    End Sub

    'Handle a mismatch between the Last Updated value here and in the database
    '--------------------------------------------------------------------------
    Private Sub CauseLastUpdatedMismatchEvent(ByRef cancelUpdate As Boolean)
        ' cancel is passed ByRef, so a screen handler that sets it to True hands that answer back
        ' to the audit that raised the mismatch.
        RaiseEvent LastUpdatedMismatch(cancelUpdate)
    End Sub

    'Add a new audit to the collection
    '---------------------------------
    Public Sub Add(ByRef value As cIEPAudit)
        'Add the object to the collection
        If IsNothing(value.Parent) Then value.Parent = Me
        ' WithEvents only follows whichever object is currently in mTmp, so AddHandler keeps each
        ' earlier audit wired after mTmp moves on to the next one.
        mTmp = value
        AddHandler mTmp.ClassDataChanged, AddressOf mTmp_ClassDataChanged
        AddHandler mTmp.LastUpdatedMismatch, AddressOf CauseLastUpdatedMismatchEvent
        List.Add(value)
    End Sub

    'Add a new audit to collection (but only if ID is unique)
    '--------------------------------------------------------
    'Returns True if the value was added; False otherwise.
    Public Function AddUnique(ByRef value As cIEPAudit) As Boolean
        ' Parent is set before the duplicate check, so a rejected object still points at this
        ' collection.
        If IsNothing(value.Parent) Then value.Parent = Me
        For Each tObj As cIEPAudit In List
            If tObj.IEPAuditID = value.IEPAuditID Then
                ' On a duplicate id the caller's variable is swapped for the entry already held,
                ' so the caller goes on with the stored object.
                value = tObj
                Return False
            End If
        Next
        Add(value)
        Return True
    End Function

    'Get an audit with a specified id
    '--------------------------------
    Default Public ReadOnly Property Item(ByVal dbIEPAuditID As Long) As cIEPAudit
        Get
            ' Returns Nothing when no audit has this id. Pass a Long (for example 5L); an Integer
            ' argument selects the index overload instead.
            For Each tObj As cIEPAudit In List
                If tObj.IEPAuditID = dbIEPAuditID Then Return tObj
            Next
            Return Nothing
        End Get
    End Property

    'Return a specific entry -- idempotent version of Default Item
    '--------------------------
    Default Public ReadOnly Property Item(ByVal index As Integer) As cIEPAudit
        Get
            ' The index runs from 0 to Count - 1; anything outside that throws.
            Return CType(List.Item(index), cIEPAudit)
        End Get
    End Property

    'Event catching and causing (for ClassDataChanged events)
    '--------------------------------------------------------
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    Private Sub mTmp_ClassDataChanged(ByVal Status As Boolean) Handles mTmp.ClassDataChanged
        ' A child can only raise the flag; a child reporting False never clears it. Only saving or
        ' reading resets it.
        If HasChanged = False Then HasChanged = Status
    End Sub

    'Save this object to the database
    '--------------------------------
    Public Function SaveToDatabase() As Boolean
        'On error, we just error out (there's really nothing else that can be done).
        Dim anError As Boolean = True
        Try
            'Save each IEPAudit in the collection
            For Each tObj As cIEPAudit In List
                ' Despite its name anError is a success flag. And, unlike AndAlso, still calls
                ' SaveToDatabase on every audit after one returns False, and any False makes the
                ' result False.
                anError = anError And tObj.SaveToDatabase
            Next
        Catch excpt As Exception
            MsgBox(excpt.Message)
            ' An exception ends the loop, so audits after the failing one are not saved in this
            ' call.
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
            ' ADO reads LockType only when the recordset opens, so it has to be set before this
            ' call.
            recSet.Open(SqlSELIEPAudit, dbConnection)
            Dim entryTime As Date = Now
            Do While Not recSet.EOF
                Dim newObj As New cIEPAudit(dbConnection)
                newObj.ReadFromADORecordset(recSet)
                Add(newObj)
                recSet.MoveNext()
            Loop
            ' Stays False if any step throws; the list then holds only the rows read before the
            ' failure.
            ReadFromDatabase = True
            recSet.Close()
        Catch excpt As Exception
            MsgBox(excpt.Message)
        End Try
        recSet = Nothing
        ' Reset after loading so freshly read data does not count as a change, even after a failed
        ' read.
        HasChanged = False
    End Function

    'Verify and update state of this object
    '--------------------------------------
    Public Overridable Property HasChanged() As Boolean
        Get
            Return mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            ' ClassDataChanged fires only on an actual change, so setting the same value twice
            ' raises it once.
            If mClassDataHasChanged <> Value Then
                mClassDataHasChanged = Value
                CauseClassDataChangedEvent()
            End If
        End Set
    End Property

    'Expose the Database SQL REALLY IMPORTANT OPERATION
    '--------------------------------------------------
    Private Function SqlSELIEPAudit() As String
        Dim strSql As String = "SELECT " & vbCrLf
        strSql &= "IEPAuditID," & vbCrLf
        strSql &= "IEPAreaID," & vbCrLf
        strSql &= "IEPCategoryID," & vbCrLf
        strSql &= "DateOfAudit," & vbCrLf
        strSql &= "Day," & vbCrLf
        strSql &= "Fall," & vbCrLf
        strSql &= "LastUpdated," & vbCrLf
        strSql &= "LastUpdatedBy," & vbCrLf
        strSql &= "Likelihood," & vbCrLf
        strSql &= "Night," & vbCrLf
        strSql &= "Severity," & vbCrLf
        strSql &= "Spring," & vbCrLf
        strSql &= "Summer," & vbCrLf
        strSql &= "Winter," & vbCrLf
        strSql &= "AuditClosed," & vbCrLf
        strSql &= "AuditClosedBy," & vbCrLf
        strSql &= "AuditDescription," & vbCrLf
        strSql &= "AuditFindings," & vbCrLf
        strSql &= "AuditLeaderByTitle," & vbCrLf
        strSql &= "AuditLeaderEmail," & vbCrLf
        strSql &= "AuditLeaderName," & vbCrLf
        strSql &= "AuditLeaderPhonenumber," & vbCrLf
        strSql &= "AuditReviewedByEmail," & vbCrLf
        strSql &= "AuditReviewedByName," & vbCrLf
        strSql &= "AuditReviewedByPhonenumber," & vbCrLf
        strSql &= "AuditReviewedByTitle," & vbCrLf
        strSql &= "AuditReviewedDate," & vbCrLf
        strSql &= "InvestigatorByEmail," & vbCrLf
        strSql &= "InvestigatorByName," & vbCrLf
        strSql &= "InvestigatorByPhonenumber," & vbCrLf
        strSql &= "InvestigatorByTitle," & vbCrLf
        strSql &= "ManualDate," & vbCrLf
        strSql &= "ManualRevisions," & vbCrLf
        strSql &= "OtherWitnesses," & vbCrLf
        strSql &= "PartiesInvolved," & vbCrLf
        strSql &= "ProcedureAddedTo," & vbCrLf
        strSql &= "ProcedureChange," & vbCrLf
        strSql &= "ProcedureRevisedBy," & vbCrLf
        strSql &= "ResolutionAction," & vbCrLf
        strSql &= "ResolutionActionByEmail," & vbCrLf
        strSql &= "ResolutionActionByName," & vbCrLf
        strSql &= "ResolutionActionByPhonenumber," & vbCrLf
        strSql &= "ResolutionActionByTitle," & vbCrLf
        strSql &= "TrainingByEmail," & vbCrLf
        strSql &= "TrainingByName," & vbCrLf
        strSql &= "TrainingByPhonenumber," & vbCrLf
        strSql &= "TrainingByTitle," & vbCrLf
        strSql &= "TrainingCompleted," & vbCrLf
        strSql &= "TrainingRequired," & vbCrLf
        ' The last column carries no trailing comma; add one here when appending a column.
        strSql &= "TrainingRequiredFor" & vbCrLf
        strSql &= "FROM IEPAudit" & vbCrLf
        Return strSql
    End Function

End Class
