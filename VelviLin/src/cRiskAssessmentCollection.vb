Option Strict On
Option Explicit On

Imports ADODB
Imports System.Globalization
Imports VB = Microsoft.VisualBasic
''' <summary>
''' A collection of cRiskAssessment objects.
''' </summary>
''' <remarks>
''' cRiskAssessmentCollection is an endpoint primarily, that is, you will not use this class to insert or retrieve records in a normal situation.
''' You can use it to save all the cRiskAssessment objects currently in the collection to the database.
''' </remarks>
Public Class cRiskAssessmentCollection
    Inherits System.Collections.CollectionBase

#Region " Class Level Variables "

    'The database connection and cmd is set by the invoking object. 
    Friend dbConnection As ADODB.Connection
    ''' <summary>
    ''' The configuration is handed to every cRiskAssessment that ReadFromDatabase and
    ''' SearchDatabase create.
    ''' </summary>
    Private mSystemConfiguration As cSystemConfiguration
    Private mClassDataHasChanged As Boolean
    ''' <summary>
    ''' Each Add assigns the newest item here. The Handles clause therefore also attaches to that
    ''' item on top of the AddHandler in Add, so its ClassDataChanged reaches the handler twice.
    ''' This has no extra effect because the handler only sets HasChanged to True.
    ''' </summary>
    Private WithEvents mTmp As cRiskAssessment
        
#End Region

#Region " Enumerations "

    ''' <summary>
    ''' The field to search on in SearchDatabase.
    ''' </summary>
    Public Enum eSearchIn As Integer
        ''' <summary>
        ''' SqlSELRiskAssessmentSearch maps each of these values to one column. Any other value adds
        ''' no text filter.
        ''' </summary>
        Description = 0
        UserText1 = 1
        UserText2 = 2
        UserText3 = 3
        UserText4 = 4
        DeviationAuthorization = 5
    End Enum

#End Region

#Region " Events "

    ''' <summary>
    '''	Occurs when a particular cRiskAssessment has changed it's status between New,Updated, or Deleted.
    ''' </summary>
    ''' <param name="status">Boolean</param>
    ''' <remarks>May be used by interface implementors to determine when to 
    ''' enable some UI Save button.
    ''' </remarks>
    Public Event ClassDataChanged(ByVal status As Boolean)

    ''' <summary>
    ''' Occurs when a cRiskAssessment find's the original record has been modified since it was last read into memory.
    ''' </summary>
    ''' <param name="cancel">Boolean</param>
    ''' <remarks>Interface implementors may prompt the user if they wish to continue
    ''' the save, thereby over-writing the changes.</remarks>
    Public Event LastUpdatedMismatch(ByRef cancel As Boolean)

#End Region

#Region " Class Level Methods and Functions "

    ''' <summary>
	''' Initializes a new cRiskAssessmentCollection.
	''' </summary>
    ''' <param name="SystemConfiguration"></param>
    ''' <remarks>
    ''' Specifying the database connection object here allows each collection to
    ''' have a dedicated connection to the database.</remarks>
    Public Sub New(ByRef SystemConfiguration As cSystemConfiguration)
        MyBase.New()

        mSystemConfiguration = SystemConfiguration
        ' This collection and every item it reads use the connection that comes from the
        ' configuration.
        Me.dbConnection = SystemConfiguration.DatabaseConnection
    End Sub

    Private Sub CauseLastUpdatedMismatchEvent(ByRef cancelUpdate As Boolean)
        ' cancel is ByRef, so a value a listener sets flows back to the item that raised the
        ' mismatch.
        RaiseEvent LastUpdatedMismatch(cancelUpdate)
    End Sub

    ''' <summary>
    '''	Add a new cRiskAssessment to the collection.
    ''' </summary>
    ''' <param name="value">The cRiskAssessment to be added.</param>
    ''' <remarks></remarks>
    Public Sub Add(ByRef value As cRiskAssessment)
        'set the parent of the object to this collection
        If VB.IsNothing(value.Parent) Then
            ' An item that already has a parent keeps it.
            value.Parent = Me
        End If

        ' Add does not check for duplicates. Use AddUnique to skip items whose RiskAssessmentID is
        ' already present.
        mTmp = value
        AddHandler mTmp.ClassDataChanged, AddressOf mTmp_ClassDataChanged
        AddHandler mTmp.LastUpdatedMismatch, AddressOf CauseLastUpdatedMismatchEvent
        List.Add(value)
    End Sub

    ''' <summary>
    ''' Add a new cRiskAssessment to the collection, but only if the cRiskAssessment does not already exist in the collection.
    ''' </summary>
    ''' <param name="value">The cRiskAssessment to be added.</param>
    ''' <returns>true if Value was added to the collection, false if it already existed.</returns>
    ''' <remarks>
    ''' If the unique value is added, the corresponding cRiskAssessment's Parent object is set to this instance of cRiskAssessmentCollection.
    ''' The value of the parameter is altered to reference the existing cRiskAssessment in the collection.
    ''' <example>
    '''  This code shows how to add a new cRiskAssessment object to the collection only if the collection
    ''' does not already contain a cRiskAssessment with the same ID.
    '''<code>
    '''    Dim newCRiskAssessment As New cRiskAssessment(EnterpriseID)
    '''    'set props of cRiskAssessment
    '''
    '''    'now add the object
    '''    If Not myCRiskAssessmentCollection.AddUnique(newCRiskAssessment) Then
    '''        'call was not successful - probably complain or something
    '''        'at this point newCRiskAssessment has been altered to reference existing cRiskAssessment with same ID
    '''    End If
    '''    'do whatever processing needs to be done with the item added
    '''
    '''</code>
    '''</example>
    ''' </remarks>
    Public Function AddUnique(ByRef value As cRiskAssessment) As Boolean
        'set the parent of the object to this collection
        If VB.IsNothing(value.Parent) Then
            ' Parent is set before the duplicate check, so a rejected value also ends up with this
            ' collection as its parent.
            value.Parent = Me
        End If

        Dim tmp As cRiskAssessment
        For Each tmp In List
            ' Items count as duplicates only by RiskAssessmentID, whatever their other values.
            If tmp.RiskAssessmentID = value.RiskAssessmentID Then
                'this one already exists
                value = tmp
                Return False
            End If
        Next
        Me.Add(value)
        Return True
    End Function

    ''' <summary>
    '''	The cRiskAssessment with the specified ProcessID.
    ''' </summary>
    ''' <param name="dbRiskAssessmentID">ProcessID</param>
    ''' <value>not relevant</value>
    ''' <returns>cRiskAssessment</returns>
    ''' <remarks>If the cRiskAssessment is not found, Nothing is returned.</remarks>
    Default Public ReadOnly Property Item(ByVal dbRiskAssessmentID As Long) As cRiskAssessment
        Get
            ' This is a linear scan that returns the first match, or Nothing when no item matches.
            ' Passing an Integer selects the index overload below instead of this one.
            Dim itm As cRiskAssessment
            For Each itm In List
                If itm.RiskAssessmentID = dbRiskAssessmentID Then Return itm
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    '''	Returns the cRiskAssessment at the specified index.
    ''' </summary>
    ''' <param name="index">Specifies the cRiskAssessment to retrieve.</param>
    ''' <value>not relevant</value>
    ''' <returns>cRiskAssessment</returns>
    ''' <remarks></remarks>
    Default Public ReadOnly Property Item(ByVal index As Integer) As cRiskAssessment
        Get
            ' An index outside 0 to Count - 1 throws instead of returning Nothing.
            Return CType(List(index), cRiskAssessment)
        End Get
    End Property

    Private Sub CauseClassDataChangedEvent()
        ' The event carries the current flag value, not a fixed True.
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    Private Sub mTmp_ClassDataChanged(ByVal Status As Boolean) Handles mTmp.ClassDataChanged
        ' Only True is passed on. A single item reporting False does not clear the collection's
        ' flag.
        If Status Then
            'If HasChanged was true, don't do anything - sub handled for us already
            Me.HasChanged = Status
        End If
    End Sub

#End Region

#Region " Functions that move data between classes and database "

    ''' <summary>
    ''' Saves each cRiskAssessment object in the collection to the database.
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function SaveToDatabase() As Boolean
        ' The result starts at True, so an empty collection reports success.
        Dim blnAns As Boolean = True

        Dim itm As cRiskAssessment
        Try
            For Each itm In List
                ' CBool turns the SaveStatus into a Boolean, so only a status whose value is zero
                ' counts as a failure. And does not short-circuit, so the remaining items are
                ' still saved after one fails. An exception stops the loop.
                blnAns = blnAns And CBool(itm.SaveToDatabase)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
            blnAns = False
        End Try

        ' The flag is cleared only when every save succeeded.
        If blnAns Then Me.HasChanged = False
        Return blnAns
    End Function


    ''' <summary>
    ''' Reads All cRiskAssessment objects from the database.
    ''' </summary>
    ''' <param name="dbRiskAreaID">The RiskAree for which to select RiskAssessments</param>
    ''' <param name="NumberOfDaysToReturn">The days, before today, for which to select RiskAssessments.  0 (zero) = Return All</param>
    ''' <returns>boolean</returns>
    ''' <remarks>The cRiskAssessmentCollection is cleared, and then filled with the Assessments that fall within the date range specified.</remarks>
    Public Function ReadFromDatabase(ByVal dbRiskAreaID As Long, ByVal NumberOfDaysToReturn As Long) As Boolean
        Dim rst As New Recordset()

        Dim start As Date
        Try
            'Clear this collection
            Me.Clear()

            ' The collection was already cleared, so an error part way through leaves only the
            ' rows read so far. In that case the function returns False.
            rst.LockType = LockTypeEnum.adLockReadOnly
            rst.Open(SqlSELRiskAssessment(dbRiskAreaID, NumberOfDaysToReturn), _
                dbConnection, CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)
            start = Now

            Dim item As cRiskAssessment

            While Not rst.EOF
                ' Every item is built from the same configuration and so uses the same connection.
                item = New cRiskAssessment(mSystemConfiguration)
                'use the data from the recordset to set the item
                item.ReadFromADORecordset(rst)
                'add the item to the collection
                Me.Add(item)
                rst.MoveNext()
            End While

            ' True is set only after every row has been read and added.
            ReadFromDatabase = True

            rst.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If (rst.State And ObjectStateEnum.adStateOpen) <> 0 Then rst.Close()
        End Try
        rst = Nothing
        ' Loaded rows are not unsaved edits, so the flag is cleared on success and on failure.
        Me.HasChanged = False
    End Function

    ''' <summary>
    ''' Search All cRiskAssessment objects from the database.
    ''' </summary>
    ''' <param name="searchIn">The enum eSearchIn indicating which field to search on</param>
    ''' <param name="searchFor">The string value used for the search</param>
    ''' <param name="startDate">The Starting Date to look for RiskAssessments</param>
    ''' <param name="endDate">The Ending Date to look for RiskAssessments</param>
    ''' <returns>boolean</returns>
    ''' <remarks>The cRiskAssessmentCollection is cleared, and then filled with the Assessments found by the search criteria.</remarks>
    Public Function SearchDatabase(ByVal dbRiskAreaID As Long, ByRef searchIn As cRiskAssessmentCollection.eSearchIn, ByRef searchFor As String, ByVal startDate As DateTime, ByVal endDate As DateTime) As Boolean
        Dim rst As New Recordset()
        Dim start As Date

        Try
            'Clear this collection
            Me.Clear()

            rst.LockType = LockTypeEnum.adLockReadOnly
            ' searchFor is ByVal in the builder, so the escaping done there never changes the
            ' caller's string.
            rst.Open(Me.SqlSELRiskAssessmentSearch(dbRiskAreaID, searchIn, searchFor, startDate, endDate), _
                dbConnection, CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)
            start = Now

            Dim item As cRiskAssessment

            While Not rst.EOF
                item = New cRiskAssessment(mSystemConfiguration)
                'use the data from the recordset to set the item
                item.ReadFromADORecordset(rst)
                'add the item to the collection
                Me.Add(item)
                rst.MoveNext()
            End While

            ' True is set only after every matching row has been added.
            SearchDatabase = True

            rst.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If (rst.State And ObjectStateEnum.adStateOpen) <> 0 Then rst.Close()
        End Try
        rst = Nothing
        Me.HasChanged = False
    End Function

    ''' <summary>
    ''' Returns the changed status - setting this property calls cRiskAssessmentDetailCollection SetStatus method which propagates the 
    ''' status to each cRiskAssessmentDetail object in the collection.  This property is also set to False during the SaveToDatabase operation.
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <remarks>If cRiskAssessmentCollection has property set, any invoking UI will be notified by the ClassDataChangedEvent.
    ''' As individual cRiskAssessmentDetail objects have their HasChanged property changed to be different 
    ''' than existing cRiskAssessmentCollection it too will have the appropriate ClassDataChangedEvent fired.</remarks>
    Public Overridable Property HasChanged() As Boolean
        Get
            Return Me.mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            ' The event fires only on an actual change, so repeated sets to True raise it once.
            If Me.mClassDataHasChanged <> Value Then
                Me.mClassDataHasChanged = Value
                CauseClassDataChangedEvent()
            End If
        End Set
    End Property

#End Region

#Region " Functions to produce SQL statements "

    Private Function SqlSELRiskAssessment(ByVal dbRiskAreaID As Long, ByVal NumberOfDaysToReturn As Long) As String
        Dim strSQL As String

        strSQL = "SELECT " & vbNewLine

        strSQL = strSQL & "RiskAssessmentID," & vbNewLine
        strSQL = strSQL & "RiskAreaID," & vbNewLine
        strSQL = strSQL & "Bracket1ScoreEnd," & vbNewLine
        strSQL = strSQL & "Bracket1Value," & vbNewLine
        strSQL = strSQL & "Bracket2ScoreEnd," & vbNewLine
        strSQL = strSQL & "Bracket2Value," & vbNewLine
        strSQL = strSQL & "Bracket3ScoreEnd," & vbNewLine
        strSQL = strSQL & "Bracket3Value," & vbNewLine
        strSQL = strSQL & "Bracket4Value," & vbNewLine
        strSQL = strSQL & "CreatedInDataBaseID," & vbNewLine
        strSQL = strSQL & "Description," & vbNewLine
        strSQL = strSQL & "LastUpdated," & vbNewLine
        strSQL = strSQL & "LastUpdatedBy," & vbNewLine
        strSQL = strSQL & "Score," & vbNewLine
        strSQL = strSQL & "ScoreBracket," & vbNewLine
        strSQL = strSQL & "BracketNumber," & vbNewLine
        strSQL = strSQL & "TotalOfHazards," & vbNewLine
        strSQL = strSQL & "TotalOfHazardsRemoved," & vbNewLine
        strSQL = strSQL & "UserDate1," & vbNewLine
        strSQL = strSQL & "CreatedInRiskAssessmentID," & vbNewLine
        strSQL = strSQL & "DeviationAuthorization," & vbNewLine
        strSQL = strSQL & "UserText1," & vbNewLine
        strSQL = strSQL & "UserText2," & vbNewLine
        strSQL = strSQL & "UserText3," & vbNewLine
        strSQL = strSQL & "UserText4" & vbNewLine

        strSQL = strSQL & "FROM RiskAssessment" & vbNewLine
        strSQL = strSQL & "WHERE RiskAssessment.RiskAreaID=" & dbRiskAreaID & vbNewLine
        ' A value of zero or less returns every assessment of the area, whatever its date.
        If NumberOfDaysToReturn > 0 Then
            ' With 7 days, the filter keeps rows whose UserDate1 is no earlier than the current
            ' date and time minus 7 days, including the time of day.
            strSQL = strSQL & " AND RiskAssessment.UserDate1 >= DateAdd('d',-" & NumberOfDaysToReturn & ",#" & Now.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "#)" & vbNewLine
        End If
        ' Newest UserDate1 comes first, and rows with the same date are ordered by Description.
        strSQL = strSQL & "ORDER BY UserDate1 DESC, Description" & vbNewLine

        SqlSELRiskAssessment = strSQL

    End Function

    ''' <summary>
    ''' Builds the SQL statement that searches cRiskAssessment records in the database.
    ''' </summary>
    ''' <param name="searchIn">The enum eSearchIn indicating which field to search on</param>
    ''' <param name="searchFor">The string value used for the search</param>
    ''' <param name="startDate">The Starting Date to look for RiskAssessments</param>
    ''' <param name="endDate">The Ending Date to look for RiskAssessments</param>
    ''' <returns>The SQL statement</returns>
    ''' <remarks></remarks>
    Public Function SqlSELRiskAssessmentSearch(ByVal dbRiskAreaID As Long, ByRef searchIn As cRiskAssessmentCollection.eSearchIn, ByVal searchFor As String, ByRef startDate As DateTime, ByRef endDate As DateTime) As Object
        searchFor = HandleSpecialSQLChars(searchFor) 'handles the Access single quote dilemma
        Dim strSQL As String

        strSQL = "SELECT " & vbNewLine

        strSQL = strSQL & "RiskAssessmentID," & vbNewLine
        strSQL = strSQL & "RiskAreaID," & vbNewLine
        strSQL = strSQL & "Bracket1ScoreEnd," & vbNewLine
        strSQL = strSQL & "Bracket1Value," & vbNewLine
        strSQL = strSQL & "Bracket2ScoreEnd," & vbNewLine
        strSQL = strSQL & "Bracket2Value," & vbNewLine
        strSQL = strSQL & "Bracket3ScoreEnd," & vbNewLine
        strSQL = strSQL & "Bracket3Value," & vbNewLine
        strSQL = strSQL & "Bracket4Value," & vbNewLine
        strSQL = strSQL & "CreatedInDataBaseID," & vbNewLine
        strSQL = strSQL & "Description," & vbNewLine
        strSQL = strSQL & "LastUpdated," & vbNewLine
        strSQL = strSQL & "LastUpdatedBy," & vbNewLine
        strSQL = strSQL & "Score," & vbNewLine
        strSQL = strSQL & "ScoreBracket," & vbNewLine
        strSQL = strSQL & "BracketNumber," & vbNewLine
        strSQL = strSQL & "TotalOfHazards," & vbNewLine
        strSQL = strSQL & "TotalOfHazardsRemoved," & vbNewLine
        strSQL = strSQL & "UserDate1," & vbNewLine
        strSQL = strSQL & "CreatedInRiskAssessmentID," & vbNewLine
        strSQL = strSQL & "DeviationAuthorization," & vbNewLine
        strSQL = strSQL & "UserText1," & vbNewLine
        strSQL = strSQL & "UserText2," & vbNewLine
        strSQL = strSQL & "UserText3," & vbNewLine
        strSQL = strSQL & "UserText4" & vbNewLine

        strSQL = strSQL & "FROM RiskAssessment" & vbNewLine
        strSQL = strSQL & "WHERE RiskAssessment.RiskAreaID=" & dbRiskAreaID & vbNewLine
        ' Blank or all-space search text skips the text filter. The date range below still
        ' applies.
        If VB.Trim(searchFor) <> "" Then
            If searchIn = eSearchIn.Description Then
                ' The % on both sides make this a contains match anywhere in the column.
                strSQL = strSQL & "AND (RiskAssessment.Description Like '%" & searchFor & "%')" & vbNewLine
            ElseIf searchIn = eSearchIn.DeviationAuthorization Then
                strSQL = strSQL & "AND (RiskAssessment.DeviationAuthorization Like '%" & searchFor & "%')" & vbNewLine
            ElseIf searchIn = eSearchIn.UserText1 Then
                strSQL = strSQL & "AND (RiskAssessment.UserText1 Like '%" & searchFor & "%')" & vbNewLine
            ElseIf searchIn = eSearchIn.UserText2 Then
                strSQL = strSQL & "AND (RiskAssessment.UserText2 Like '%" & searchFor & "%')" & vbNewLine
            ElseIf searchIn = eSearchIn.UserText3 Then
                strSQL = strSQL & "AND (RiskAssessment.UserText3 Like '%" & searchFor & "%')" & vbNewLine
            ElseIf searchIn = eSearchIn.UserText4 Then
                strSQL = strSQL & "AND (RiskAssessment.UserText4 Like '%" & searchFor & "%')" & vbNewLine
            End If
        End If
        ' Both bounds are inclusive. An endDate at midnight excludes rows later on that same day,
        ' so a row at 10:00 that day is left out.
        strSQL = strSQL & "AND (RiskAssessment.UserDate1 >= #" & startDate.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "#)" & vbNewLine
        strSQL = strSQL & "AND (RiskAssessment.UserDate1 <= #" & endDate.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "#)" & vbNewLine
        strSQL = strSQL & "ORDER BY UserDate1 DESC, Description" & vbNewLine

        SqlSELRiskAssessmentSearch = strSQL

    End Function

#End Region

End Class
