Option Strict Off
Option Explicit On

Partial Public Class BitwiseSMSDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SafetyCategoryDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SafetyCategory"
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
        Public ReadOnly Property SafetyCategoryIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSafetyCategoryID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SafetyCategoryRow
            Get
                Return CType(Me.Rows(index),SafetyCategoryRow)
            End Get
        End Property
        
        Public Event SafetyCategoryRowChanging As SafetyCategoryRowChangeEventHandler
        
        Public Event SafetyCategoryRowChanged As SafetyCategoryRowChangeEventHandler
        
        Public Event SafetyCategoryRowDeleting As SafetyCategoryRowChangeEventHandler
        
        Public Event SafetyCategoryRowDeleted As SafetyCategoryRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSafetyCategoryRow(ByVal row As SafetyCategoryRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSafetyCategoryRow(ByVal Name As String, ByVal Inactive As Boolean) As SafetyCategoryRow
            Dim rowSafetyCategoryRow As SafetyCategoryRow = CType(Me.NewRow,SafetyCategoryRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Name, Inactive}
            rowSafetyCategoryRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSafetyCategoryRow)
            Return rowSafetyCategoryRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindBySafetyCategoryID(ByVal SafetyCategoryID As Integer) As SafetyCategoryRow
            Return CType(Me.Rows.Find(New Object() {SafetyCategoryID}),SafetyCategoryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SafetyCategoryDataTable = CType(MyBase.Clone,SafetyCategoryDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SafetyCategoryDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSafetyCategoryID = MyBase.Columns("SafetyCategoryID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnInactive = MyBase.Columns("Inactive")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSafetyCategoryID = New Global.System.Data.DataColumn("SafetyCategoryID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSafetyCategoryID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnInactive = New Global.System.Data.DataColumn("Inactive", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInactive)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnSafetyCategoryID}, true))
            Me.columnSafetyCategoryID.AutoIncrement = true
            Me.columnSafetyCategoryID.AllowDBNull = false
            Me.columnSafetyCategoryID.Unique = true
            Me.columnName.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSafetyCategoryRow() As SafetyCategoryRow
            Return CType(Me.NewRow,SafetyCategoryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SafetyCategoryRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SafetyCategoryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SafetyCategoryRowChanged(Me, New SafetyCategoryRowChangeEvent(CType(e.Row,SafetyCategoryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SafetyCategoryRowChanging(Me, New SafetyCategoryRowChangeEvent(CType(e.Row,SafetyCategoryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SafetyCategoryRowDeleted(Me, New SafetyCategoryRowChangeEvent(CType(e.Row,SafetyCategoryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SafetyCategoryRowDeleting(Me, New SafetyCategoryRowChangeEvent(CType(e.Row,SafetyCategoryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSafetyCategoryRow(ByVal row As SafetyCategoryRow)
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
            attribute2.FixedValue = "SafetyCategoryDataTable"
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SafetyEventDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSafetyEventID As Global.System.Data.DataColumn
        
        Private columnSafetyAreaID As Global.System.Data.DataColumn
        
        Private columnSafetyCategoryID As Global.System.Data.DataColumn
        
        Private columnDateOfEvent As Global.System.Data.DataColumn
        
        Private columnReportedByName As Global.System.Data.DataColumn
        
        Private columnReportedByTitle As Global.System.Data.DataColumn
        
        Private columnReportedByPhoneNumber As Global.System.Data.DataColumn
        
        Private columnReportedByEMail As Global.System.Data.DataColumn
        
        Private columnInvestigatorName As Global.System.Data.DataColumn
        
        Private columnInvestigatorTitle As Global.System.Data.DataColumn
        
        Private columnInvestigatorPhoneNumber As Global.System.Data.DataColumn
        
        Private columnInvestigatorEMail As Global.System.Data.DataColumn
        
        Private columnWhatHappened As Global.System.Data.DataColumn
        
        Private columnPartiesInvolved As Global.System.Data.DataColumn
        
        Private columnOtherWitnesses As Global.System.Data.DataColumn
        
        Private columnProbableCause As Global.System.Data.DataColumn
        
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
        
        Private columnProcedure As Global.System.Data.DataColumn
        
        Private columnNewProcedure As Global.System.Data.DataColumn
        
        Private columnProcedureAddedTo As Global.System.Data.DataColumn
        
        Private columnManualRevisions As Global.System.Data.DataColumn
        
        Private columnManualDate As Global.System.Data.DataColumn
        
        Private columnEventReviewedByName As Global.System.Data.DataColumn
        
        Private columnEventReviewedByTitle As Global.System.Data.DataColumn
        
        Private columnEventReviewedDate As Global.System.Data.DataColumn
        
        Private columnEventClosed As Global.System.Data.DataColumn
        
        Private columnEventClosedBy As Global.System.Data.DataColumn
        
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
            Me.TableName = "SafetyEvent"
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
        Public ReadOnly Property SafetyEventIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSafetyEventID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SafetyAreaIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSafetyAreaID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SafetyCategoryIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSafetyCategoryID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DateOfEventColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateOfEvent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReportedByNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReportedByName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReportedByTitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReportedByTitle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReportedByPhoneNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReportedByPhoneNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReportedByEMailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReportedByEMail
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
        Public ReadOnly Property WhatHappenedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWhatHappened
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
        Public ReadOnly Property ProbableCauseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProbableCause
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
        Public ReadOnly Property ProcedureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProcedure
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NewProcedureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNewProcedure
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProcedureAddedToColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProcedureAddedTo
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
        Public ReadOnly Property EventReviewedByNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEventReviewedByName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EventReviewedByTitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEventReviewedByTitle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EventReviewedDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEventReviewedDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EventClosedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEventClosed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EventClosedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEventClosedBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LikelihoodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLikelihood
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeverityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeverity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDay
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNight
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WinterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWinter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SpringColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSpring
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SummerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSummer
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FallColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFall
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LastUpdatedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastUpdated
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LastUpdatedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastUpdatedBy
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SafetyEventRow
            Get
                Return CType(Me.Rows(index),SafetyEventRow)
            End Get
        End Property
        
        Public Event SafetyEventRowChanging As SafetyEventRowChangeEventHandler
        
    End Class
    
End Class
