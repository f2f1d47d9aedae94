' Holds an in-memory relational model of risk, safety and IEP tables, with the parent-child
' relations between them, and supplies XML schema for itself and its tables. InitClass creates
' every table object, adds it to the set, and then builds DataRelations from those tables'
' columns, so the tables must exist before the relations. Each typed table, such as
' RiskAreaDataTable, builds its columns in its own InitClass. It rebinds its cached column fields
' through InitVars after cloning or deserialization. GetTypedDataSetSchema and GetTypedTableSchema
' both add the set's schema to a caller's schema set unless a byte-identical copy is already
' there.
Partial Public Class BitwiseSMSDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "BitwiseSMSDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/BitwiseSMSDataSet.xsd"
        ' With EnforceConstraints on, a row change that breaks a constraint throws at once. Every
        ' relation below passes false for createConstraints, so in practice this enforces only the
        ' unique or primary-key constraints defined inside each table, such as RiskArea's
        ' Constraint1.
        Me.EnforceConstraints = true
        ' IncludeSchema makes the serialized form of the set carry its full schema along with the
        ' data, so a reader can rebuild the tables without relying on this class's definitions.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' Each table is stored in its typed field and then added to the base Tables collection.
        ' The field gives strongly typed access, and the collection is what the relations,
        ' serialization and schema export work from.
        Me.tableRiskArea = New RiskAreaDataTable()
        MyBase.Tables.Add(Me.tableRiskArea)
        Me.tableRiskAssessment = New RiskAssessmentDataTable()
        MyBase.Tables.Add(Me.tableRiskAssessment)
        Me.tableRiskAssessmentDetail = New RiskAssessmentDetailDataTable()
        MyBase.Tables.Add(Me.tableRiskAssessmentDetail)
        Me.tableRiskCriteria = New RiskCriteriaDataTable()
        MyBase.Tables.Add(Me.tableRiskCriteria)
        Me.tableSafetyArea = New SafetyAreaDataTable()
        MyBase.Tables.Add(Me.tableSafetyArea)
        Me.tableSafetyAreaCategoryXRef = New SafetyAreaCategoryXRefDataTable()
        MyBase.Tables.Add(Me.tableSafetyAreaCategoryXRef)
        Me.tableSafetyCategory = New SafetyCategoryDataTable()
        MyBase.Tables.Add(Me.tableSafetyCategory)
        Me.tableSafetyEvent = New SafetyEventDataTable()
        MyBase.Tables.Add(Me.tableSafetyEvent)
        Me.tableSystemInformation = New SystemInformationDataTable()
        MyBase.Tables.Add(Me.tableSystemInformation)
        Me.tableIEPArea = New IEPAreaDataTable()
        MyBase.Tables.Add(Me.tableIEPArea)
        Me.tableIEPAreaCategoryXRef = New IEPAreaCategoryXRefDataTable()
        MyBase.Tables.Add(Me.tableIEPAreaCategoryXRef)
        Me.tableIEPAudit = New IEPAuditDataTable()
        MyBase.Tables.Add(Me.tableIEPAudit)
        Me.tableIEPCategory = New IEPCategoryDataTable()
        MyBase.Tables.Add(Me.tableIEPCategory)
        ' Relations are built only after all tables exist, because each one reads column objects
        ' from two of the typed table fields. RiskAssessment is the parent and
        ' RiskAssessmentDetail the child, joined on RiskAssessmentID. The final false means no
        ' foreign-key constraint is created, so a detail row may hold an ID with no matching
        ' parent, and deleting a parent does not cascade.
        Me.relationRiskAssessmentDetailFK1 = New Global.System.Data.DataRelation("RiskAssessmentDetailFK1", New Global.System.Data.DataColumn() {Me.tableRiskAssessment.RiskAssessmentIDColumn}, New Global.System.Data.DataColumn() {Me.tableRiskAssessmentDetail.RiskAssessmentIDColumn}, false)
        Me.Relations.Add(Me.relationRiskAssessmentDetailFK1)
        Me.relationRiskAssessmentDetailFK2 = New Global.System.Data.DataRelation("RiskAssessmentDetailFK2", New Global.System.Data.DataColumn() {Me.tableRiskCriteria.RiskCriteriaIDColumn}, New Global.System.Data.DataColumn() {Me.tableRiskAssessmentDetail.RiskCriteriaIDColumn}, false)
        Me.Relations.Add(Me.relationRiskAssessmentDetailFK2)
        ' RiskArea is the parent of both RiskAssessmentDetail (here) and RiskCriteria (next
        ' relation). RiskCriteria in turn is the parent of RiskAssessmentDetail through FK2, so a
        ' detail row can be reached from RiskArea both directly and through its criteria.
        Me.relationRiskAssessmentDetailFK3 = New Global.System.Data.DataRelation("RiskAssessmentDetailFK3", New Global.System.Data.DataColumn() {Me.tableRiskArea.RiskAreaIDColumn}, New Global.System.Data.DataColumn() {Me.tableRiskAssessmentDetail.RiskAreaIDColumn}, false)
        Me.Relations.Add(Me.relationRiskAssessmentDetailFK3)
        Me.relationRiskCriteriaFK = New Global.System.Data.DataRelation("RiskCriteriaFK", New Global.System.Data.DataColumn() {Me.tableRiskArea.RiskAreaIDColumn}, New Global.System.Data.DataColumn() {Me.tableRiskCriteria.RiskAreaIDColumn}, false)
        Me.Relations.Add(Me.relationRiskCriteriaFK)
        ' SafetyAreaCategoryXRef is the child of both SafetyCategory and SafetyArea, so each of
        ' its rows links one area to one category. SafetyEvent is likewise a child of both parents
        ' through the EventArea and EventCategory relations.
        Me.relationAreaCategoryXRef1 = New Global.System.Data.DataRelation("AreaCategoryXRef1", New Global.System.Data.DataColumn() {Me.tableSafetyCategory.SafetyCategoryIDColumn}, New Global.System.Data.DataColumn() {Me.tableSafetyAreaCategoryXRef.SafetyCategoryIDColumn}, false)
        Me.Relations.Add(Me.relationAreaCategoryXRef1)
        Me.relationAreaCategoryXRef2 = New Global.System.Data.DataRelation("AreaCategoryXRef2", New Global.System.Data.DataColumn() {Me.tableSafetyArea.SafetyAreaIDColumn}, New Global.System.Data.DataColumn() {Me.tableSafetyAreaCategoryXRef.SafetyAreaIDColumn}, false)
        Me.Relations.Add(Me.relationAreaCategoryXRef2)
        Me.relationEventArea = New Global.System.Data.DataRelation("EventArea", New Global.System.Data.DataColumn() {Me.tableSafetyArea.SafetyAreaIDColumn}, New Global.System.Data.DataColumn() {Me.tableSafetyEvent.SafetyAreaIDColumn}, false)
        Me.Relations.Add(Me.relationEventArea)
        Me.relationEventCategory = New Global.System.Data.DataRelation("EventCategory", New Global.System.Data.DataColumn() {Me.tableSafetyCategory.SafetyCategoryIDColumn}, New Global.System.Data.DataColumn() {Me.tableSafetyEvent.SafetyCategoryIDColumn}, false)
        Me.Relations.Add(Me.relationEventCategory)
        ' The IEP tables follow the same pattern as the safety tables. IEPAreaCategoryXRef and
        ' IEPAudit are each children of both IEPArea and IEPCategory, through this relation and
        ' the three that follow.
        Me.relationAreaCategoryXRef21 = New Global.System.Data.DataRelation("AreaCategoryXRef21", New Global.System.Data.DataColumn() {Me.tableIEPArea.IEPAreaIDColumn}, New Global.System.Data.DataColumn() {Me.tableIEPAreaCategoryXRef.IEPAreaIDColumn}, false)
        Me.Relations.Add(Me.relationAreaCategoryXRef21)
        ' Relation names are used as they stand. Lookups through Relations by name must use these
        ' exact strings.
        Me.relationRel_49C93BA1_D9AA_41B2 = New Global.System.Data.DataRelation("Rel_49C93BA1_D9AA_41B2", New Global.System.Data.DataColumn() {Me.tableIEPArea.IEPAreaIDColumn}, New Global.System.Data.DataColumn() {Me.tableIEPAudit.IEPAreaIDColumn}, false)
        Me.Relations.Add(Me.relationRel_49C93BA1_D9AA_41B2)
        Me.relationRel_E0AB890A_DB76_43B4 = New Global.System.Data.DataRelation("Rel_E0AB890A_DB76_43B4", New Global.System.Data.DataColumn() {Me.tableIEPCategory.IEPCategoryIDColumn}, New Global.System.Data.DataColumn() {Me.tableIEPAreaCategoryXRef.IEPCategoryIDColumn}, false)
        Me.Relations.Add(Me.relationRel_E0AB890A_DB76_43B4)
        Me.relationRel_493F68DD_39A8_4FD6 = New Global.System.Data.DataRelation("Rel_493F68DD_39A8_4FD6", New Global.System.Data.DataColumn() {Me.tableIEPCategory.IEPCategoryIDColumn}, New Global.System.Data.DataColumn() {Me.tableIEPAudit.IEPCategoryIDColumn}, false)
        Me.Relations.Add(Me.relationRel_493F68DD_39A8_4FD6)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRiskArea() As Boolean
        ' The ShouldSerialize<Property> convention is consulted by component and designer
        ' serialization. Returning false keeps each table from being written out as a separate
        ' property, because the tables already travel inside the data set itself.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRiskAssessment() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRiskAssessmentDetail() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRiskCriteria() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSafetyArea() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSafetyAreaCategoryXRef() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSafetyCategory() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSafetyEvent() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSystemInformation() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeIEPArea() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeIEPAreaCategoryXRef() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeIEPAudit() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeIEPCategory() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals from the watched collection trigger InitVars. Additions leave the cached
        ' fields untouched.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Supplies the XML schema type for the whole set when it is serialized. The returned complex
    ''' type is a single wildcard in the set's namespace. The actual schema is placed into xs, and
    ''' is skipped if an identical copy is already present there.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A fresh instance is needed only to read its namespace and schema. Its data is never
        ' used.
        Dim ds As BitwiseSMSDataSet = New BitwiseSMSDataSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' When xs has no schema for this namespace, the comparison is skipped and the schema is
        ' added directly below.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' The set's own schema is written once into s1. Each candidate already in xs is
                ' then written into s2 so the two can be compared as bytes.
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' Clearing s2 before each write stops bytes left from a longer earlier
                    ' candidate from affecting the comparison.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Candidates whose serialized length differs are skipped without reading any
                    ' bytes. For example, 1480 bytes against 1512 goes straight to the next
                    ' schema.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Both streams are read forward in step. The loop stops at the first pair
                        ' of unequal bytes or when s1 reaches its end.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' Reaching the end of s1 is treated as a match. The type is returned
                        ' without calling xs.Add, so the same schema is not added twice under one
                        ' namespace.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' The Finally block closes both streams on every exit path, including the early
                ' Return inside the loop.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when no stored schema matched, or when the namespace was absent. In both cases
        ' the set's schema joins xs.
        xs.Add(dsSchema)
        Return type
    End Function
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class RiskAreaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' The three column fields are cached references into Columns. They must point at this
        ''' instance's own columns, which is why InitVars rebinds them after cloning or
        ''' deserialization.
        ''' </summary>
        Private columnRiskAreaID As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnInactive As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RiskArea"
            ' BeginInit and EndInit bracket InitClass, so the table treats the column and
            ' constraint setup as one initialization step.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared through their string names. Two culture objects with the same
            ' name count as equal, and the copy is skipped.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base constructor restores columns and rows from the serialized data. InitVars
            ' then rebinds the column fields by name, because InitClass does not run on this path.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RiskAreaIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRiskAreaID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property InactiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInactive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RiskAreaRow
            Get
                ' The row at the index is cast to the typed row. An index outside 0 to Count - 1
                ' throws from the Rows collection.
                Return CType(Me.Rows(index),RiskAreaRow)
            End Get
        End Property
        
        Public Event RiskAreaRowChanging As RiskAreaRowChangeEventHandler
        
        Public Event RiskAreaRowChanged As RiskAreaRowChangeEventHandler
        
        Public Event RiskAreaRowDeleting As RiskAreaRowChangeEventHandler
        
        Public Event RiskAreaRowDeleted As RiskAreaRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row that was created from this table, for example through NewRiskAreaRow. Adding
        ''' a row that belongs to another table, or adding the same row twice, throws from Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRiskAreaRow(ByVal row As RiskAreaRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRiskAreaRow(ByVal Name As String, ByVal Inactive As Boolean) As RiskAreaRow
            Dim rowRiskAreaRow As RiskAreaRow = CType(Me.NewRow,RiskAreaRow)
            ' The ID slot is Nothing, so the value produced by AutoIncrement when NewRow created
            ' the row is kept. With the default seed of 0 and step of 1, three calls on an empty
            ' table give IDs 0, 1 and 2.
            Dim columnValuesArray() As Object = New Object() {Nothing, Name, Inactive}
            rowRiskAreaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRiskAreaRow)
            Return rowRiskAreaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByRiskAreaID(ByVal RiskAreaID As Integer) As RiskAreaRow
            ' Find searches the primary key that Constraint1 sets up in InitClass. It returns
            ' Nothing when no row has that ID.
            Return CType(Me.Rows.Find(New Object() {RiskAreaID}),RiskAreaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' The enumerator walks the untyped Rows collection, so callers receive DataRow objects
            ' and must cast to RiskAreaRow.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone builds the new table through CreateInstance and copies the schema
            ' into it. InitVars then rebinds the clone's column fields, by name, to the columns it
            ' actually holds.
            Dim cln As RiskAreaDataTable = CType(MyBase.Clone,RiskAreaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Returning this type makes base operations such as Clone and Copy produce a
            ' RiskAreaDataTable rather than a plain DataTable.
            Return New RiskAreaDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Columns are looked up by name, so a renamed or missing column leaves its field set
            ' to Nothing.
            Me.columnRiskAreaID = MyBase.Columns("RiskAreaID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnInactive = MyBase.Columns("Inactive")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' Column order here sets ItemArray order: RiskAreaID, Name, Inactive. AddRiskAreaRow
            ' relies on this order.
            Me.columnRiskAreaID = New Global.System.Data.DataColumn("RiskAreaID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRiskAreaID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnInactive = New Global.System.Data.DataColumn("Inactive", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInactive)
            ' The final true makes RiskAreaID the table's primary key, which is what
            ' FindByRiskAreaID searches. Unique and AllowDBNull on the next lines state the same
            ' rule on the column itself.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnRiskAreaID}, true))
            Me.columnRiskAreaID.AutoIncrement = true
            Me.columnRiskAreaID.AllowDBNull = false
            Me.columnRiskAreaID.Unique = true
            ' Assigning a Name longer than 50 characters throws an ArgumentException. Name and
            ' Inactive have no AllowDBNull setting here, so both accept DBNull.
            Me.columnName.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRiskAreaRow() As RiskAreaRow
            Return CType(Me.NewRow,RiskAreaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Overriding this makes NewRow and every row-creation path build RiskAreaRow
            ' instances, which the casts throughout this class depend on.
            Return New RiskAreaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RiskAreaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handler runs first. The typed event is raised only when there is at least
            ' one subscriber, so no event-argument object is built otherwise.
            MyBase.OnRowChanged(e)
            If (Not (Me.RiskAreaRowChangedEvent) Is Nothing) Then
                RaiseEvent RiskAreaRowChanged(Me, New RiskAreaRowChangeEvent(CType(e.Row,RiskAreaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RiskAreaRowChangingEvent) Is Nothing) Then
                RaiseEvent RiskAreaRowChanging(Me, New RiskAreaRowChangeEvent(CType(e.Row,RiskAreaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RiskAreaRowDeletedEvent) Is Nothing) Then
                RaiseEvent RiskAreaRowDeleted(Me, New RiskAreaRowChangeEvent(CType(e.Row,RiskAreaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RiskAreaRowDeletingEvent) Is Nothing) Then
                RaiseEvent RiskAreaRowDeleting(Me, New RiskAreaRowChangeEvent(CType(e.Row,RiskAreaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRiskAreaRow(ByVal row As RiskAreaRow)
            ' Rows.Remove takes the row out completely instead of marking it Deleted. A later
            ' database update therefore sees no delete for it; marking a row Deleted is what its
            ' Delete method does.
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Describes this table as a type for XML serialization. It allows any number of XML Schema
        ''' elements followed by exactly one DiffGram element, and fixes the namespace and
        ''' table-type-name attributes. The set-level schema is then added to xs in the same way as
        ''' in GetTypedDataSetSchema.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As BitwiseSMSDataSet = New BitwiseSMSDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            ' Lax processing validates the wildcard content only where a matching schema is known,
            ' and accepts it unchecked otherwise.
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 with the default MaxOccurs of 1 requires exactly one DiffGram element.
            ' The schema elements before it may appear zero or more times.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "RiskAreaDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' This uses the same byte-for-byte comparison as GetTypedDataSetSchema. The schema is
            ' added only when xs holds no identical copy under the same namespace.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class RiskAssessmentDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' Construction follows the same order as RiskAreaDataTable: the table name is set
            ' first, and the column setup runs between BeginInit and EndInit.
            Me.TableName = "RiskAssessment"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
    End Class
    
End Class
