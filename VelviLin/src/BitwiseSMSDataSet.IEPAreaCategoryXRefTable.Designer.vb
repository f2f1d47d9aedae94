Partial Public Class BitwiseSMSDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class IEPAreaCategoryXRefDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnIEPCategoryID As Global.System.Data.DataColumn
        
        Private columnIEPAreaID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "IEPAreaCategoryXRef"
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
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IEPCategoryIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIEPCategoryID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IEPAreaIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIEPAreaID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As IEPAreaCategoryXRefRow
            Get
                Return CType(Me.Rows(index),IEPAreaCategoryXRefRow)
            End Get
        End Property
        
        Public Event IEPAreaCategoryXRefRowChanging As IEPAreaCategoryXRefRowChangeEventHandler
        
        Public Event IEPAreaCategoryXRefRowChanged As IEPAreaCategoryXRefRowChangeEventHandler
        
        Public Event IEPAreaCategoryXRefRowDeleting As IEPAreaCategoryXRefRowChangeEventHandler
        
        Public Event IEPAreaCategoryXRefRowDeleted As IEPAreaCategoryXRefRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddIEPAreaCategoryXRefRow(ByVal row As IEPAreaCategoryXRefRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddIEPAreaCategoryXRefRow(ByVal parentIEPCategoryRowByRel_E0AB890A_DB76_43B4 As IEPCategoryRow, ByVal parentIEPAreaRowByAreaCategoryXRef21 As IEPAreaRow) As IEPAreaCategoryXRefRow
            Dim rowIEPAreaCategoryXRefRow As IEPAreaCategoryXRefRow = CType(Me.NewRow,IEPAreaCategoryXRefRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing}
            If (Not (parentIEPCategoryRowByRel_E0AB890A_DB76_43B4) Is Nothing) Then
                columnValuesArray(0) = parentIEPCategoryRowByRel_E0AB890A_DB76_43B4(0)
            End If
            If (Not (parentIEPAreaRowByAreaCategoryXRef21) Is Nothing) Then
                columnValuesArray(1) = parentIEPAreaRowByAreaCategoryXRef21(0)
            End If
            rowIEPAreaCategoryXRefRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowIEPAreaCategoryXRefRow)
            Return rowIEPAreaCategoryXRefRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByIEPCategoryIDIEPAreaID(ByVal IEPCategoryID As Integer, ByVal IEPAreaID As Integer) As IEPAreaCategoryXRefRow
            Return CType(Me.Rows.Find(New Object() {IEPCategoryID, IEPAreaID}),IEPAreaCategoryXRefRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As IEPAreaCategoryXRefDataTable = CType(MyBase.Clone,IEPAreaCategoryXRefDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New IEPAreaCategoryXRefDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIEPCategoryID = MyBase.Columns("IEPCategoryID")
            Me.columnIEPAreaID = MyBase.Columns("IEPAreaID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIEPCategoryID = New Global.System.Data.DataColumn("IEPCategoryID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIEPCategoryID)
            Me.columnIEPAreaID = New Global.System.Data.DataColumn("IEPAreaID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIEPAreaID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIEPCategoryID, Me.columnIEPAreaID}, true))
            Me.columnIEPCategoryID.AllowDBNull = false
            Me.columnIEPAreaID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewIEPAreaCategoryXRefRow() As IEPAreaCategoryXRefRow
            Return CType(Me.NewRow,IEPAreaCategoryXRefRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New IEPAreaCategoryXRefRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(IEPAreaCategoryXRefRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent IEPAreaCategoryXRefRowChanged(Me, New IEPAreaCategoryXRefRowChangeEvent(CType(e.Row,IEPAreaCategoryXRefRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent IEPAreaCategoryXRefRowChanging(Me, New IEPAreaCategoryXRefRowChangeEvent(CType(e.Row,IEPAreaCategoryXRefRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent IEPAreaCategoryXRefRowDeleted(Me, New IEPAreaCategoryXRefRowChangeEvent(CType(e.Row,IEPAreaCategoryXRefRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent IEPAreaCategoryXRefRowDeleting(Me, New IEPAreaCategoryXRefRowChangeEvent(CType(e.Row,IEPAreaCategoryXRefRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveIEPAreaCategoryXRefRow(ByVal row As IEPAreaCategoryXRefRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As BitwiseSMSDataSet = New BitwiseSMSDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "IEPAreaCategoryXRefDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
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
    
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class IEPAuditDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnIEPAuditID As Global.System.Data.DataColumn
        
        Private columnIEPAreaID As Global.System.Data.DataColumn
        
        Private columnIEPCategoryID As Global.System.Data.DataColumn
        
        Private columnDateOfAudit As Global.System.Data.DataColumn
        
        Private columnAuditLeaderName As Global.System.Data.DataColumn
        
        Private columnAuditLeaderTitle As Global.System.Data.DataColumn
        
        Private columnAuditLeaderPhoneNumber As Global.System.Data.DataColumn
        
        Private columnAuditLeaderEMail As Global.System.Data.DataColumn
        
        Private columnInvestigatorName As Global.System.Data.DataColumn
        
        Private columnInvestigatorTitle As Global.System.Data.DataColumn
        
        Private columnInvestigatorPhoneNumber As Global.System.Data.DataColumn
        
        Private columnInvestigatorEMail As Global.System.Data.DataColumn
        
        Private columnAuditDescription As Global.System.Data.DataColumn
        
        Private columnPartiesInvolved As Global.System.Data.DataColumn
        
        Private columnOtherWitnesses As Global.System.Data.DataColumn
        
        Private columnAuditFindings As Global.System.Data.DataColumn
        
        Private columnResolutionAction As Global.System.Data.DataColumn
        
        Private columnResolutionActionByName As Global.System.Data.DataColumn
        
        Private columnResolutionActionByTitle As Global.System.Data.DataColumn
        
        Private columnResolutionActionByPhoneNumber As Global.System.Data.DataColumn
        
        Private columnResolutionActionByEMail As Global.System.Data.DataColumn
        
        Private columnTrainingRequired As Global.System.Data.DataColumn
        
        Private columnTrainingRequiredFor As Global.System.Data.DataColumn
        
        Private columnTrainingCompleted As Global.System.Data.DataColumn
        
        Private columnTrainingByName As Global.System.Data.DataColumn
        
        Private columnTrainingByTitle As Global.System.Data.DataColumn
        
        Private columnTrainingByPhoneNumber As Global.System.Data.DataColumn
        
        Private columnTrainingByEMail As Global.System.Data.DataColumn
        
        Private columnProcedureChange As Global.System.Data.DataColumn
        
        Private columnProcedureAddedTo As Global.System.Data.DataColumn
        
        Private columnProcedureRevisedBy As Global.System.Data.DataColumn
        
        Private columnManualRevisions As Global.System.Data.DataColumn
        
        Private columnManualDate As Global.System.Data.DataColumn
        
        Private columnAuditReviewedByName As Global.System.Data.DataColumn
        
        Private columnAuditReviewedByTitle As Global.System.Data.DataColumn
        
        Private columnAuditReviewedByPhoneNumber As Global.System.Data.DataColumn
        
        Private columnAuditReviewedByEMail As Global.System.Data.DataColumn
        
        Private columnAuditReviewedDate As Global.System.Data.DataColumn
        
        Private columnAuditClosed As Global.System.Data.DataColumn
        
        Private columnAuditClosedBy As Global.System.Data.DataColumn
        
        Private columnLikelihood As Global.System.Data.DataColumn
        
        Private columnSeverity As Global.System.Data.DataColumn
        
        Private columnDay As Global.System.Data.DataColumn
        
        Private columnNight As Global.System.Data.DataColumn
        
        Private columnWinter As Global.System.Data.DataColumn
        
        Private columnSpring As Global.System.Data.DataColumn
        
        Private columnSummer As Global.System.Data.DataColumn
        
        Private columnFall As Global.System.Data.DataColumn
        
        Private columnLastUpdated As Global.System.Data.DataColumn
        
        Private columnLastUpdatedBy As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "IEPAudit"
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
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IEPAuditIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIEPAuditID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IEPAreaIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIEPAreaID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IEPCategoryIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIEPCategoryID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DateOfAuditColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateOfAudit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AuditLeaderNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuditLeaderName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AuditLeaderTitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuditLeaderTitle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AuditLeaderPhoneNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuditLeaderPhoneNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AuditLeaderEMailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuditLeaderEMail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property InvestigatorNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInvestigatorName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property InvestigatorTitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInvestigatorTitle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property InvestigatorPhoneNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInvestigatorPhoneNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property InvestigatorEMailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInvestigatorEMail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AuditDescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuditDescription
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PartiesInvolvedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPartiesInvolved
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OtherWitnessesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOtherWitnesses
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AuditFindingsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuditFindings
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ResolutionActionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnResolutionAction
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ResolutionActionByNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnResolutionActionByName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ResolutionActionByTitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnResolutionActionByTitle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ResolutionActionByPhoneNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnResolutionActionByPhoneNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ResolutionActionByEMailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnResolutionActionByEMail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrainingRequiredColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrainingRequired
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrainingRequiredForColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrainingRequiredFor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrainingCompletedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrainingCompleted
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrainingByNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrainingByName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrainingByTitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrainingByTitle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrainingByPhoneNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrainingByPhoneNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrainingByEMailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrainingByEMail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProcedureChangeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProcedureChange
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProcedureAddedToColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProcedureAddedTo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProcedureRevisedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProcedureRevisedBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ManualRevisionsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnManualRevisions
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ManualDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnManualDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AuditReviewedByNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuditReviewedByName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AuditReviewedByTitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuditReviewedByTitle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AuditReviewedByPhoneNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuditReviewedByPhoneNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AuditReviewedByEMailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuditReviewedByEMail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AuditReviewedDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuditReviewedDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AuditClosedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuditClosed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AuditClosedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuditClosedBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LikelihoodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLikelihood
            End Get
        End Property
        
        Public Event IEPAuditRowChanging As IEPAuditRowChangeEventHandler
        
        Public Event IEPAuditRowChanged As IEPAuditRowChangeEventHandler
        
        Public Event IEPAuditRowDeleting As IEPAuditRowChangeEventHandler
        
        Public Event IEPAuditRowDeleted As IEPAuditRowChangeEventHandler
        
    End Class
    
End Class
