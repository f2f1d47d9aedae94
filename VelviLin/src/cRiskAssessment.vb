Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
''' <summary>
''' Provides managed access to RiskAssessment records.
''' </summary>
''' <remarks></remarks>
Partial Public Class cRiskAssessment
    Inherits dcRiskAssessment


#Region " Class Level Declarations "

    ''' <summary>
    ''' Holds whatever object owns this record. The collection's Add sets it only when it is still
    ''' Nothing.
    ''' </summary>
    Private mParentContainer As Object
    ''' <summary>
    ''' Cached linked area, created on first use by RiskArea. It is dropped when RiskAreaID changes
    ''' so that the next access reads the matching area.
    ''' </summary>
    Private mRiskArea As cRiskArea
    ''' <summary>
    ''' WithEvents lets the detail collection's ClassDataChanged mark this record as changed through
    ''' the handler below.
    ''' </summary>
    Private WithEvents mRiskAssessmentDetailCollection As cRiskAssessmentDetailCollection
    Private mSystemConfiguration As cSystemConfiguration

#End Region

#Region " Class Level Methods and Functions "

    ''' <summary>
    ''' A new assessment on the configuration's connection; saves stamp it with the configuration's
    ''' DatabaseID.
    ''' </summary>
    Public Sub New(ByRef systemConfiguration As cSystemConfiguration)
        MyBase.New(systemConfiguration.DatabaseConnection)
        mSystemConfiguration = systemConfiguration
    End Sub

    ''' <summary>
    ''' Try to read record using specified ID.  Override's base class 
    ''' to check if RiskArea has changed
    ''' </summary>
    ''' <param name="dbRiskAssessmentID">ID of the record to look for. ID is an Auto Increment Number field (MS/Access)</param>
    ''' <returns>dcRiskAssessment.ReadStatus enumeration.  
    ''' <list type="bullet">
    '''   <item>Success - Record was read;</item>
    '''   <item>NoRecord - No record with specified ID exists;</item>
    '''   <item>ReadFailed - Read process encountered errors and was aborted.  Error message is supplied through In-Line MsgBox</item>
    ''' </list>
    ''' </returns>
    ''' <remarks>The record read is based on the dbRiskAssessmentID parameter.  After successfull ReadFromDatabase, 
    ''' the inherited property ID (not used in this class, but exposed on the interface) will be set to the value 
    ''' of the dbRiskAssessmentID parameter.</remarks>
    Public Shadows Function ReadFromDatabase(ByVal dbRiskAssessmentID As Long) As ReadStatus

        Dim readReturn As ReadStatus = MyBase.ReadFromDatabase(dbRiskAssessmentID)

        ' When the record is not found, the new assessment takes its score brackets from the
        ' area's defaults. The first RiskArea(True) call creates and reads the area, and the later
        ' calls on these lines reuse that cached object.
        If readReturn = ReadStatus.NoRecord And Not VB.IsNothing(Me.RiskArea(True)) Then
            Me.Bracket1ScoreEnd = Me.RiskArea(True).Bracket1ScoreEnd
            Me.Bracket1Value = Me.RiskArea(True).Bracket1Value
            Me.Bracket2ScoreEnd = Me.RiskArea(True).Bracket2ScoreEnd
            Me.Bracket2Value = Me.RiskArea(True).Bracket2Value
            Me.Bracket3ScoreEnd = Me.RiskArea(True).Bracket3ScoreEnd
            Me.Bracket3Value = Me.RiskArea(True).Bracket3Value
            Me.Bracket4Value = Me.RiskArea(True).Bracket4Value
        End If

        ' Drops a cached area that belongs to a different RiskAreaID than the record just read, so
        ' the next RiskArea access reloads it.
        If Not VB.IsNothing(mRiskArea) Then
            If mRiskArea.RiskAreaID <> MyBase.RiskAreaID Then
                'risk area has changed - set mRiskArea nothing
                mRiskArea = Nothing
                'load risk assessment detail colection from DB, when one is loaded
                If Not VB.IsNothing(mRiskAssessmentDetailCollection) Then mRiskAssessmentDetailCollection.ReadFromDatabase(Me)
            End If
        End If
        'Reset collection
        mRiskAssessmentDetailCollection = Nothing
        ' Because the detail collection was cleared above, the next Detail access reads the lines
        ' of the record now loaded.
        Return readReturn
    End Function

    ''' <summary>
    ''' Attempts to read an existing record based on CreatedInRiskAssessmentID and CreatedInDatabaseID fields.
    ''' </summary>
    ''' <returns>ReadStatus enumeration.  
    ''' <list>
    '''   <item>Success - Record was read;</item>
    '''   <item>NoRecord - No record with specified criteria exists;</item>
    '''   <item>ReadFailed - Read process encountered errors and was aborted.  Error message is supplied through In-Line MsgBox</item>
    ''' </list>
    ''' </returns>
    ''' <remarks>This overloaded version of ReadFromDatabase reads the record 
    ''' for the property values assigned at the time of the call.  If the record 
    ''' does not exist the ID property will be set to 0 (Zero)</remarks>
    Public Function CheckForExisting(ByVal dbCreatedInRiskAssessmentID As Long, ByVal dbCreatedInDatabaseID As String) As ReadStatus
        Dim rst As New Recordset()
        Dim readReturn As ReadStatus
        Dim start As Date

        Try
            rst.LockType = LockTypeEnum.adLockReadOnly
            start = Now
            ' Looks up the record by the pair of CreatedInRiskAssessmentID and CreatedInDatabaseID
            ' rather than by RiskAssessmentID.
            rst.Open(SqlSELRiskAssessmentWithdbCreatedInRiskAssessmentIDAndCreatedInDatabaseID(dbCreatedInRiskAssessmentID, dbCreatedInDatabaseID), _
                dbConnection, CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)

            ' The returned status tells whether a row matched.
            readReturn = ReadFromADORecordset(rst)

            rst.Close()
        Catch ex As Exception
            ' The caller gets ReadFailed and the user sees the message. The object keeps whatever
            ' values it had before the call.
            readReturn = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcRiskAssessment.ReadFromDatabase")
        End Try
        rst = Nothing

        ' This runs on success, on no record and on failure alike, so freshly loaded values are
        ' never reported as unsaved edits.
        HasChanged = False

        Return readReturn

    End Function

    Public Shadows Function ReadFromDatabase(ByVal dbRiskAssessmentID As Long, ByVal dbRiskAreaID As Long) As ReadStatus
        Dim readReturn As ReadStatus = MyBase.ReadFromDatabase(dbRiskAssessmentID)

        If Not readReturn = ReadStatus.ReadFailed Then
            ' The cached area reads the given area first. That way the RiskAreaID setter on the
            ' next line finds a match and keeps the cached object instead of clearing it.
            Me.RiskArea(True).ReadFromDatabase(dbRiskAreaID)
            Me.RiskAreaID = dbRiskAreaID
            ' A missing record becomes a new assessment in the given area, seeded with the cached
            ' area's bracket values.
            If readReturn = ReadStatus.NoRecord Then
                'assign the previous one 
                Me.Bracket1ScoreEnd = Me.RiskArea(True).Bracket1ScoreEnd
                Me.Bracket1Value = Me.RiskArea(True).Bracket1Value
                Me.Bracket2ScoreEnd = Me.RiskArea(True).Bracket2ScoreEnd
                Me.Bracket2Value = Me.RiskArea(True).Bracket2Value
                Me.Bracket3ScoreEnd = Me.RiskArea(True).Bracket3ScoreEnd
                Me.Bracket3Value = Me.RiskArea(True).Bracket3Value
                Me.Bracket4Value = Me.RiskArea(True).Bracket4Value
            End If
        End If

        'Reset collection
        mRiskAssessmentDetailCollection = Nothing
        Return readReturn
    End Function

    ''' <summary>
    ''' Saves the current state of the object to the database.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shadows Function SaveToDatabase() As SaveStatus
        ' Only an empty origin is stamped with this database's ID. A record that already carries
        ' an origin keeps it on every save.
        If CreatedInDataBaseID = "" Then
            CreatedInDataBaseID = mSystemConfiguration.DatabaseID
        End If
        Dim saveReturn As SaveStatus = MyBase.SaveToDatabase
        If saveReturn <> SaveStatus.SaveFailed Then
            ' Details are saved only when the parent save did not fail. The parent's ID is read
            ' after the base save, so the details get the ID as it stands after saving.
            Detail.SaveToDatabase(MyBase.RiskAssessmentID)
        End If
        ' The flag is cleared only when the save did not return SaveFailed.
        If saveReturn <> SaveStatus.SaveFailed Then HasChanged = False
        Return saveReturn
    End Function

    ''' <summary>
    ''' Deletes the current record from the database.
    ''' </summary>
    ''' <remarks>We set the ID Property to 0 to indicate that the record has been 
    ''' deleted from the database.  Setting property to 0 (Zero) and checking for 0 when updating data may
    ''' afford some protection against deleting a record in the database 
    ''' twice, code was not implemented to prevent second attempted delete - ie. must check record's ID property 
    ''' after delete to see if record 
    ''' has actually been deleted.</remarks>
    Public Function DeleteFromDatabase() As Boolean

        'Delete detail records
        If Detail.DeleteFromDatabase Then
            'No errors - delete the parent record
            DeleteFromDatabase = MyBase.DeleteFromDatabase()
        End If
    End Function

    ''' <summary>
    ''' Specifies the object that logically contains this cRiskAssessment.
    ''' </summary>
    Public Property Parent() As Object
        Get
            Parent = mParentContainer
        End Get
        Set(ByVal value As Object)
            mParentContainer = value
        End Set
    End Property


    ''' <summary>
    ''' Gets a cRiskArea used to link to the RiskArea record for this object
    ''' </summary>
    ''' <param name="AutoLoadFromDb">Indicates if the class should automaticaly read the corresponding RiskArea record into memory when the cRiskArea is constructed</param>
    ''' <returns>A cRiskArea that represents the RiskArea for this object</returns>
    ''' <remarks>Use the ID property of the parent object to load the appropriate record from the 
    ''' database for the linked cRiskArea
    ''' </remarks>
    Public ReadOnly Property RiskArea(Optional ByVal AutoLoadFromDb As Boolean = True) As cRiskArea
        Get
            ' Once cached, the object is reused whatever AutoLoadFromDb says. A first call with
            ' False caches an unread area, and later calls with True return that same unread
            ' object until the cache is cleared.
            If VB.IsNothing(mRiskArea) Then
                mRiskArea = New cRiskArea(dbConnection)
                If AutoLoadFromDb Then
                    mRiskArea.ReadFromDatabase(MyBase.RiskAreaID)
                End If
            End If
            RiskArea = mRiskArea
        End Get
    End Property
    ''' <summary>
    ''' The area names the type of the assessment, e.g. "Flight" or "Maintenance".
    ''' </summary>
    Public ReadOnly Property RiskAssessmentType(Optional ByVal AutoLoadFromDb As Boolean = True) As cRiskArea
        Get
            Return RiskArea(AutoLoadFromDb)
        End Get
    End Property
    ''' <summary>
    ''' Gets or set the ID property of the associated RiskArea using which the SaveToDatabase 
    ''' method can populate the RiskAreaID reference column.
    ''' </summary>
    ''' <value>Long</value>
    ''' <remarks>When seting this property, the RiskArea linked to this record is checked, if the RiskArea linked is not for the RiskAreaID of this Property
    ''' it is set to Nothing.  Upon reading the RiskAreaID the next time it will force a read of the correct RiskArea record based off the RiskAreaID.
    ''' </remarks>
    Public Shadows Property RiskAreaID() As Long
        Get
            RiskAreaID = MyBase.RiskAreaID
        End Get
        Set(ByVal Value As Long)
            ' The cached area is cleared only when the new ID differs. Setting the same ID keeps
            ' the loaded object.
            MyBase.RiskAreaID = Value
            '1 - see if have object ready
            If Not VB.IsNothing(mRiskArea) Then
                If mRiskArea.RiskAreaID <> Value Then
                    'different - reset
                    mRiskArea = Nothing
                End If 'same - no action
            End If
            '2 - if nothing the Get will handle the ReadFromDatabase
        End Set
    End Property


    ''' <summary>
    ''' Returns the cRiskAssessmentDetailCollection associated with this cRiskAssessment.
    ''' </summary>
    ''' <value>cRiskAssessmentDetailCollection</value>
    ''' <returns>cRiskAssessmentDetailCollection</returns>
    ''' <remarks>
    ''' </remarks>
    Public ReadOnly Property Detail() As cRiskAssessmentDetailCollection
        Get
            'return the collection of RiskAssessmentDetail items
            If VB.IsNothing(mRiskAssessmentDetailCollection) Then
                ' The collection is created and filled on first access. Assigning the WithEvents
                ' field also hooks up the ClassDataChanged handler below.
                mRiskAssessmentDetailCollection = New cRiskAssessmentDetailCollection(dbConnection)
                mRiskAssessmentDetailCollection.ReadFromDatabase(Me)
            End If
            Detail = mRiskAssessmentDetailCollection
        End Get
    End Property

    ''' <summary>
    ''' Private event method to propagate DataChangedEvent from cRiskAssessmentDetailCollection to cRiskAssessment
    ''' </summary>
    ''' <param name="status"></param>
    ''' <remarks></remarks>
    Private Sub mRiskAssessmentDetailCollection_ClassDataChanged(ByVal status As Boolean) Handles mRiskAssessmentDetailCollection.ClassDataChanged
        ' Only True is passed on. A detail that reports False never clears this record's changed
        ' flag.
        If status Then
            'If HasChanged was true, don't do anything - sub handled for us already
            HasChanged = status
        End If
    End Sub

#End Region

#Region " Functions to produce SQL statements "


    Private Function SqlSELRiskAssessmentWithdbCreatedInRiskAssessmentIDAndCreatedInDatabaseID(ByVal dbCreatedInRiskAssessmentID As Long, ByVal dbCreatedInDatabaseID As String) As String
        Dim strSQL As New System.Text.StringBuilder()
        strSQL.Append("SELECT " + vbNewLine)

        strSQL.Append("RiskAssessmentID," + vbNewLine)
        strSQL.Append("RiskAreaID," + vbNewLine)
        strSQL.Append("Bracket1ScoreEnd," + vbNewLine)
        strSQL.Append("Bracket1Value," + vbNewLine)
        strSQL.Append("Bracket2ScoreEnd," + vbNewLine)
        strSQL.Append("Bracket2Value," + vbNewLine)
        strSQL.Append("Bracket3ScoreEnd," + vbNewLine)
        strSQL.Append("Bracket3Value," + vbNewLine)
        strSQL.Append("Bracket4Value," + vbNewLine)
        strSQL.Append("BracketNumber," + vbNewLine)
        strSQL.Append("CreatedInDataBaseID," + vbNewLine)
        strSQL.Append("Description," + vbNewLine)
        strSQL.Append("LastUpdated," + vbNewLine)
        strSQL.Append("LastUpdatedBy," + vbNewLine)
        strSQL.Append("Score," + vbNewLine)
        strSQL.Append("ScoreBracket," + vbNewLine)
        strSQL.Append("TotalOfHazards," + vbNewLine)
        strSQL.Append("TotalOfHazardsRemoved," + vbNewLine)
        strSQL.Append("UserDate1," + vbNewLine)
        strSQL.Append("CreatedInRiskAssessmentID," + vbNewLine)
        strSQL.Append("DeviationAuthorization," + vbNewLine)
        strSQL.Append("UserText1," + vbNewLine)
        strSQL.Append("UserText2," + vbNewLine)
        strSQL.Append("UserText3," + vbNewLine)
        strSQL.Append("UserText4" + vbNewLine)

        strSQL.Append("FROM RiskAssessment" + vbNewLine)
        ' The ID is a Long, so it goes into the SQL text without quotes.
        strSQL.Append("WHERE RiskAssessment.CreatedInRiskAssessmentID=" & dbCreatedInRiskAssessmentID & vbNewLine)
        ' Single quotes are doubled so the database ID stays inside the string literal.
        strSQL.Append("AND RiskAssessment.CreatedInDatabaseID='" & Replace(dbCreatedInDatabaseID, "'", "''") & "'" + vbNewLine)

        SqlSELRiskAssessmentWithdbCreatedInRiskAssessmentIDAndCreatedInDatabaseID = strSQL.ToString
    End Function

#End Region

End Class
