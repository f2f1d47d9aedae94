Option Strict Off
Option Explicit On

Partial Public Class BitwiseSMSDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SafetyEventDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public Event SafetyEventRowChanged As SafetyEventRowChangeEventHandler
        
        Public Event SafetyEventRowDeleting As SafetyEventRowChangeEventHandler
        
        Public Event SafetyEventRowDeleted As SafetyEventRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSafetyEventRow(ByVal row As SafetyEventRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSafetyEventRow( _
                    ByVal parentSafetyAreaRowByEventArea As SafetyAreaRow,  _
                    ByVal parentSafetyCategoryRowByEventCategory As SafetyCategoryRow,  _
                    ByVal DateOfEvent As Date,  _
                    ByVal ReportedByName As String,  _
                    ByVal ReportedByTitle As String,  _
                    ByVal ReportedByPhoneNumber As String,  _
                    ByVal ReportedByEMail As String,  _
                    ByVal InvestigatorName As String,  _
                    ByVal InvestigatorTitle As String,  _
                    ByVal InvestigatorPhoneNumber As String,  _
                    ByVal InvestigatorEMail As String,  _
                    ByVal WhatHappened As String,  _
                    ByVal PartiesInvolved As String,  _
                    ByVal OtherWitnesses As String,  _
                    ByVal ProbableCause As String,  _
                    ByVal ResolutionAction As String,  _
                    ByVal ResolutionActionByName As String,  _
                    ByVal ResolutionActionByTitle As String,  _
                    ByVal ResolutionActionByPhoneNumber As String,  _
                    ByVal ResolutionActionByEMail As String,  _
                    ByVal TrainingRequired As String,  _
                    ByVal TrainingRequiredFor As String,  _
                    ByVal TrainingCompleted As Date,  _
                    ByVal TrainingByName As String,  _
                    ByVal TrainingByTitle As String,  _
                    ByVal TrainingByPhoneNumber As String,  _
                    ByVal TrainingByEMail As String,  _
                    ByVal Procedure As String,  _
                    ByVal NewProcedure As Boolean,  _
                    ByVal ProcedureAddedTo As String,  _
                    ByVal ManualRevisions As String,  _
                    ByVal ManualDate As Date,  _
                    ByVal EventReviewedByName As String,  _
                    ByVal EventReviewedByTitle As String,  _
                    ByVal EventReviewedDate As Date,  _
                    ByVal EventClosed As Date,  _
                    ByVal EventClosedBy As String,  _
                    ByVal Likelihood As Short,  _
                    ByVal Severity As Short,  _
                    ByVal Day As Boolean,  _
                    ByVal Night As Boolean,  _
                    ByVal Winter As Boolean,  _
                    ByVal Spring As Boolean,  _
                    ByVal Summer As Boolean,  _
                    ByVal Fall As Boolean,  _
                    ByVal LastUpdated As Date,  _
                    ByVal LastUpdatedBy As String) As SafetyEventRow
            Dim rowSafetyEventRow As SafetyEventRow = CType(Me.NewRow,SafetyEventRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, Nothing, DateOfEvent, ReportedByName, ReportedByTitle, ReportedByPhoneNumber, ReportedByEMail, InvestigatorName, InvestigatorTitle, InvestigatorPhoneNumber, InvestigatorEMail, WhatHappened, PartiesInvolved, OtherWitnesses, ProbableCause, ResolutionAction, ResolutionActionByName, ResolutionActionByTitle, ResolutionActionByPhoneNumber, ResolutionActionByEMail, TrainingRequired, TrainingRequiredFor, TrainingCompleted, TrainingByName, TrainingByTitle, TrainingByPhoneNumber, TrainingByEMail, Procedure, NewProcedure, ProcedureAddedTo, ManualRevisions, ManualDate, EventReviewedByName, EventReviewedByTitle, EventReviewedDate, EventClosed, EventClosedBy, Likelihood, Severity, Day, Night, Winter, Spring, Summer, Fall, LastUpdated, LastUpdatedBy}
            If (Not (parentSafetyAreaRowByEventArea) Is Nothing) Then
                columnValuesArray(1) = parentSafetyAreaRowByEventArea(0)
            End If
            If (Not (parentSafetyCategoryRowByEventCategory) Is Nothing) Then
                columnValuesArray(2) = parentSafetyCategoryRowByEventCategory(0)
            End If
            rowSafetyEventRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSafetyEventRow)
            Return rowSafetyEventRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindBySafetyEventID(ByVal SafetyEventID As Integer) As SafetyEventRow
            Return CType(Me.Rows.Find(New Object() {SafetyEventID}),SafetyEventRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SafetyEventDataTable = CType(MyBase.Clone,SafetyEventDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SafetyEventDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSafetyEventID = MyBase.Columns("SafetyEventID")
            Me.columnSafetyAreaID = MyBase.Columns("SafetyAreaID")
            Me.columnSafetyCategoryID = MyBase.Columns("SafetyCategoryID")
            Me.columnDateOfEvent = MyBase.Columns("DateOfEvent")
            Me.columnReportedByName = MyBase.Columns("ReportedByName")
            Me.columnReportedByTitle = MyBase.Columns("ReportedByTitle")
            Me.columnReportedByPhoneNumber = MyBase.Columns("ReportedByPhoneNumber")
            Me.columnReportedByEMail = MyBase.Columns("ReportedByEMail")
            Me.columnInvestigatorName = MyBase.Columns("InvestigatorName")
            Me.columnInvestigatorTitle = MyBase.Columns("InvestigatorTitle")
            Me.columnInvestigatorPhoneNumber = MyBase.Columns("InvestigatorPhoneNumber")
            Me.columnInvestigatorEMail = MyBase.Columns("InvestigatorEMail")
            Me.columnWhatHappened = MyBase.Columns("WhatHappened")
            Me.columnPartiesInvolved = MyBase.Columns("PartiesInvolved")
            Me.columnOtherWitnesses = MyBase.Columns("OtherWitnesses")
            Me.columnProbableCause = MyBase.Columns("ProbableCause")
            Me.columnResolutionAction = MyBase.Columns("ResolutionAction")
            Me.columnResolutionActionByName = MyBase.Columns("ResolutionActionByName")
            Me.columnResolutionActionByTitle = MyBase.Columns("ResolutionActionByTitle")
            Me.columnResolutionActionByPhoneNumber = MyBase.Columns("ResolutionActionByPhoneNumber")
            Me.columnResolutionActionByEMail = MyBase.Columns("ResolutionActionByEMail")
            Me.columnTrainingRequired = MyBase.Columns("TrainingRequired")
            Me.columnTrainingRequiredFor = MyBase.Columns("TrainingRequiredFor")
            Me.columnTrainingCompleted = MyBase.Columns("TrainingCompleted")
            Me.columnTrainingByName = MyBase.Columns("TrainingByName")
            Me.columnTrainingByTitle = MyBase.Columns("TrainingByTitle")
            Me.columnTrainingByPhoneNumber = MyBase.Columns("TrainingByPhoneNumber")
            Me.columnTrainingByEMail = MyBase.Columns("TrainingByEMail")
            Me.columnProcedure = MyBase.Columns("Procedure")
            Me.columnNewProcedure = MyBase.Columns("NewProcedure")
            Me.columnProcedureAddedTo = MyBase.Columns("ProcedureAddedTo")
            Me.columnManualRevisions = MyBase.Columns("ManualRevisions")
            Me.columnManualDate = MyBase.Columns("ManualDate")
            Me.columnEventReviewedByName = MyBase.Columns("EventReviewedByName")
            Me.columnEventReviewedByTitle = MyBase.Columns("EventReviewedByTitle")
            Me.columnEventReviewedDate = MyBase.Columns("EventReviewedDate")
            Me.columnEventClosed = MyBase.Columns("EventClosed")
            Me.columnEventClosedBy = MyBase.Columns("EventClosedBy")
            Me.columnLikelihood = MyBase.Columns("Likelihood")
            Me.columnSeverity = MyBase.Columns("Severity")
            Me.columnDay = MyBase.Columns("Day")
            Me.columnNight = MyBase.Columns("Night")
            Me.columnWinter = MyBase.Columns("Winter")
            Me.columnSpring = MyBase.Columns("Spring")
            Me.columnSummer = MyBase.Columns("Summer")
            Me.columnFall = MyBase.Columns("Fall")
            Me.columnLastUpdated = MyBase.Columns("LastUpdated")
            Me.columnLastUpdatedBy = MyBase.Columns("LastUpdatedBy")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSafetyEventID = New Global.System.Data.DataColumn("SafetyEventID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSafetyEventID)
            Me.columnSafetyAreaID = New Global.System.Data.DataColumn("SafetyAreaID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSafetyAreaID)
            Me.columnSafetyCategoryID = New Global.System.Data.DataColumn("SafetyCategoryID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSafetyCategoryID)
            Me.columnDateOfEvent = New Global.System.Data.DataColumn("DateOfEvent", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateOfEvent)
            Me.columnReportedByName = New Global.System.Data.DataColumn("ReportedByName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReportedByName)
            Me.columnReportedByTitle = New Global.System.Data.DataColumn("ReportedByTitle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReportedByTitle)
            Me.columnReportedByPhoneNumber = New Global.System.Data.DataColumn("ReportedByPhoneNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReportedByPhoneNumber)
            Me.columnReportedByEMail = New Global.System.Data.DataColumn("ReportedByEMail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReportedByEMail)
            Me.columnInvestigatorName = New Global.System.Data.DataColumn("InvestigatorName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvestigatorName)
            Me.columnInvestigatorTitle = New Global.System.Data.DataColumn("InvestigatorTitle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvestigatorTitle)
            Me.columnInvestigatorPhoneNumber = New Global.System.Data.DataColumn("InvestigatorPhoneNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvestigatorPhoneNumber)
            Me.columnInvestigatorEMail = New Global.System.Data.DataColumn("InvestigatorEMail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvestigatorEMail)
            Me.columnWhatHappened = New Global.System.Data.DataColumn("WhatHappened", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWhatHappened)
            Me.columnPartiesInvolved = New Global.System.Data.DataColumn("PartiesInvolved", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPartiesInvolved)
            Me.columnOtherWitnesses = New Global.System.Data.DataColumn("OtherWitnesses", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOtherWitnesses)
            Me.columnProbableCause = New Global.System.Data.DataColumn("ProbableCause", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProbableCause)
            Me.columnResolutionAction = New Global.System.Data.DataColumn("ResolutionAction", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResolutionAction)
            Me.columnResolutionActionByName = New Global.System.Data.DataColumn("ResolutionActionByName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResolutionActionByName)
            Me.columnResolutionActionByTitle = New Global.System.Data.DataColumn("ResolutionActionByTitle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResolutionActionByTitle)
            Me.columnResolutionActionByPhoneNumber = New Global.System.Data.DataColumn("ResolutionActionByPhoneNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResolutionActionByPhoneNumber)
            Me.columnResolutionActionByEMail = New Global.System.Data.DataColumn("ResolutionActionByEMail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResolutionActionByEMail)
            Me.columnTrainingRequired = New Global.System.Data.DataColumn("TrainingRequired", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrainingRequired)
            Me.columnTrainingRequiredFor = New Global.System.Data.DataColumn("TrainingRequiredFor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrainingRequiredFor)
            Me.columnTrainingCompleted = New Global.System.Data.DataColumn("TrainingCompleted", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrainingCompleted)
            Me.columnTrainingByName = New Global.System.Data.DataColumn("TrainingByName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrainingByName)
            Me.columnTrainingByTitle = New Global.System.Data.DataColumn("TrainingByTitle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrainingByTitle)
            Me.columnTrainingByPhoneNumber = New Global.System.Data.DataColumn("TrainingByPhoneNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrainingByPhoneNumber)
            Me.columnTrainingByEMail = New Global.System.Data.DataColumn("TrainingByEMail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrainingByEMail)
            Me.columnProcedure = New Global.System.Data.DataColumn("Procedure", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProcedure)
            Me.columnNewProcedure = New Global.System.Data.DataColumn("NewProcedure", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNewProcedure)
            Me.columnProcedureAddedTo = New Global.System.Data.DataColumn("ProcedureAddedTo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProcedureAddedTo)
            Me.columnManualRevisions = New Global.System.Data.DataColumn("ManualRevisions", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnManualRevisions)
            Me.columnManualDate = New Global.System.Data.DataColumn("ManualDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnManualDate)
            Me.columnEventReviewedByName = New Global.System.Data.DataColumn("EventReviewedByName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEventReviewedByName)
            Me.columnEventReviewedByTitle = New Global.System.Data.DataColumn("EventReviewedByTitle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEventReviewedByTitle)
            Me.columnEventReviewedDate = New Global.System.Data.DataColumn("EventReviewedDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEventReviewedDate)
            Me.columnEventClosed = New Global.System.Data.DataColumn("EventClosed", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEventClosed)
            Me.columnEventClosedBy = New Global.System.Data.DataColumn("EventClosedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEventClosedBy)
            Me.columnLikelihood = New Global.System.Data.DataColumn("Likelihood", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLikelihood)
            Me.columnSeverity = New Global.System.Data.DataColumn("Severity", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeverity)
            Me.columnDay = New Global.System.Data.DataColumn("Day", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay)
            Me.columnNight = New Global.System.Data.DataColumn("Night", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNight)
            Me.columnWinter = New Global.System.Data.DataColumn("Winter", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWinter)
            Me.columnSpring = New Global.System.Data.DataColumn("Spring", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpring)
            Me.columnSummer = New Global.System.Data.DataColumn("Summer", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSummer)
            Me.columnFall = New Global.System.Data.DataColumn("Fall", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFall)
            Me.columnLastUpdated = New Global.System.Data.DataColumn("LastUpdated", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastUpdated)
            Me.columnLastUpdatedBy = New Global.System.Data.DataColumn("LastUpdatedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastUpdatedBy)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnSafetyEventID}, true))
            Me.columnSafetyEventID.AutoIncrement = true
            Me.columnSafetyEventID.AllowDBNull = false
            Me.columnSafetyEventID.Unique = true
            Me.columnReportedByName.MaxLength = 100
            Me.columnReportedByTitle.MaxLength = 100
            Me.columnReportedByPhoneNumber.MaxLength = 50
            Me.columnReportedByEMail.MaxLength = 50
            Me.columnInvestigatorName.MaxLength = 100
            Me.columnInvestigatorTitle.MaxLength = 100
            Me.columnInvestigatorPhoneNumber.MaxLength = 50
            Me.columnInvestigatorEMail.MaxLength = 50
            Me.columnWhatHappened.MaxLength = 536870910
            Me.columnPartiesInvolved.MaxLength = 536870910
            Me.columnOtherWitnesses.MaxLength = 536870910
            Me.columnProbableCause.MaxLength = 536870910
            Me.columnResolutionAction.MaxLength = 536870910
            Me.columnResolutionActionByName.MaxLength = 100
            Me.columnResolutionActionByTitle.MaxLength = 100
            Me.columnResolutionActionByPhoneNumber.MaxLength = 50
            Me.columnResolutionActionByEMail.MaxLength = 50
            Me.columnTrainingRequired.MaxLength = 536870910
            Me.columnTrainingRequiredFor.MaxLength = 250
            Me.columnTrainingByName.MaxLength = 100
            Me.columnTrainingByTitle.MaxLength = 100
            Me.columnTrainingByPhoneNumber.MaxLength = 50
            Me.columnTrainingByEMail.MaxLength = 50
            Me.columnProcedure.MaxLength = 536870910
            Me.columnProcedureAddedTo.MaxLength = 200
            Me.columnManualRevisions.MaxLength = 200
            Me.columnEventReviewedByName.MaxLength = 100
            Me.columnEventReviewedByTitle.MaxLength = 100
            Me.columnEventClosedBy.MaxLength = 250
            Me.columnLastUpdatedBy.MaxLength = 40
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSafetyEventRow() As SafetyEventRow
            Return CType(Me.NewRow,SafetyEventRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SafetyEventRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SafetyEventRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SafetyEventRowChangedEvent) Is Nothing) Then
                RaiseEvent SafetyEventRowChanged(Me, New SafetyEventRowChangeEvent(CType(e.Row,SafetyEventRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SafetyEventRowChangingEvent) Is Nothing) Then
                RaiseEvent SafetyEventRowChanging(Me, New SafetyEventRowChangeEvent(CType(e.Row,SafetyEventRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SafetyEventRowDeletedEvent) Is Nothing) Then
                RaiseEvent SafetyEventRowDeleted(Me, New SafetyEventRowChangeEvent(CType(e.Row,SafetyEventRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SafetyEventRowDeletingEvent) Is Nothing) Then
                RaiseEvent SafetyEventRowDeleting(Me, New SafetyEventRowChangeEvent(CType(e.Row,SafetyEventRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSafetyEventRow(ByVal row As SafetyEventRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As BitwiseSMSDataSet = New BitwiseSMSDataSet
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "SafetyEventDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Partial Public Class SystemInformationDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSection As Global.System.Data.DataColumn
        
        Private columnKey As Global.System.Data.DataColumn
        
        Private columnValue As Global.System.Data.DataColumn
        
        Private columnDescription As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SystemInformation"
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
        
    End Class
    
End Class
