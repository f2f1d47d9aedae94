Option Strict Off
Option Explicit On

Partial Public Class BitwiseSMSDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class IEPAuditDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As IEPAuditRow
            Get
                Return CType(Me.Rows(index),IEPAuditRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddIEPAuditRow(ByVal row As IEPAuditRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddIEPAuditRow( _
                    ByVal parentIEPAreaRowByRel_49C93BA1_D9AA_41B2 As IEPAreaRow,  _
                    ByVal parentIEPCategoryRowByRel_493F68DD_39A8_4FD6 As IEPCategoryRow,  _
                    ByVal DateOfAudit As Date,  _
                    ByVal AuditLeaderName As String,  _
                    ByVal AuditLeaderTitle As String,  _
                    ByVal AuditLeaderPhoneNumber As String,  _
                    ByVal AuditLeaderEMail As String,  _
                    ByVal InvestigatorName As String,  _
                    ByVal InvestigatorTitle As String,  _
                    ByVal InvestigatorPhoneNumber As String,  _
                    ByVal InvestigatorEMail As String,  _
                    ByVal AuditDescription As String,  _
                    ByVal PartiesInvolved As String,  _
                    ByVal OtherWitnesses As String,  _
                    ByVal AuditFindings As String,  _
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
                    ByVal ProcedureChange As String,  _
                    ByVal ProcedureAddedTo As String,  _
                    ByVal ProcedureRevisedBy As String,  _
                    ByVal ManualRevisions As String,  _
                    ByVal ManualDate As Date,  _
                    ByVal AuditReviewedByName As String,  _
                    ByVal AuditReviewedByTitle As String,  _
                    ByVal AuditReviewedByPhoneNumber As String,  _
                    ByVal AuditReviewedByEMail As String,  _
                    ByVal AuditReviewedDate As Date,  _
                    ByVal AuditClosed As Date,  _
                    ByVal AuditClosedBy As String,  _
                    ByVal Likelihood As Integer,  _
                    ByVal Severity As Integer,  _
                    ByVal Day As Boolean,  _
                    ByVal Night As Boolean,  _
                    ByVal Winter As Boolean,  _
                    ByVal Spring As Boolean,  _
                    ByVal Summer As Boolean,  _
                    ByVal Fall As Boolean,  _
                    ByVal LastUpdated As Date,  _
                    ByVal LastUpdatedBy As String) As IEPAuditRow
            Dim rowIEPAuditRow As IEPAuditRow = CType(Me.NewRow,IEPAuditRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, Nothing, DateOfAudit, AuditLeaderName, AuditLeaderTitle, AuditLeaderPhoneNumber, AuditLeaderEMail, InvestigatorName, InvestigatorTitle, InvestigatorPhoneNumber, InvestigatorEMail, AuditDescription, PartiesInvolved, OtherWitnesses, AuditFindings, ResolutionAction, ResolutionActionByName, ResolutionActionByTitle, ResolutionActionByPhoneNumber, ResolutionActionByEMail, TrainingRequired, TrainingRequiredFor, TrainingCompleted, TrainingByName, TrainingByTitle, TrainingByPhoneNumber, TrainingByEMail, ProcedureChange, ProcedureAddedTo, ProcedureRevisedBy, ManualRevisions, ManualDate, AuditReviewedByName, AuditReviewedByTitle, AuditReviewedByPhoneNumber, AuditReviewedByEMail, AuditReviewedDate, AuditClosed, AuditClosedBy, Likelihood, Severity, Day, Night, Winter, Spring, Summer, Fall, LastUpdated, LastUpdatedBy}
            If (Not (parentIEPAreaRowByRel_49C93BA1_D9AA_41B2) Is Nothing) Then
                columnValuesArray(1) = parentIEPAreaRowByRel_49C93BA1_D9AA_41B2(0)
            End If
            If (Not (parentIEPCategoryRowByRel_493F68DD_39A8_4FD6) Is Nothing) Then
                columnValuesArray(2) = parentIEPCategoryRowByRel_493F68DD_39A8_4FD6(0)
            End If
            rowIEPAuditRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowIEPAuditRow)
            Return rowIEPAuditRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByIEPAuditID(ByVal IEPAuditID As Integer) As IEPAuditRow
            Return CType(Me.Rows.Find(New Object() {IEPAuditID}),IEPAuditRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As IEPAuditDataTable = CType(MyBase.Clone,IEPAuditDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New IEPAuditDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIEPAuditID = MyBase.Columns("IEPAuditID")
            Me.columnIEPAreaID = MyBase.Columns("IEPAreaID")
            Me.columnIEPCategoryID = MyBase.Columns("IEPCategoryID")
            Me.columnDateOfAudit = MyBase.Columns("DateOfAudit")
            Me.columnAuditLeaderName = MyBase.Columns("AuditLeaderName")
            Me.columnAuditLeaderTitle = MyBase.Columns("AuditLeaderTitle")
            Me.columnAuditLeaderPhoneNumber = MyBase.Columns("AuditLeaderPhoneNumber")
            Me.columnAuditLeaderEMail = MyBase.Columns("AuditLeaderEMail")
            Me.columnInvestigatorName = MyBase.Columns("InvestigatorName")
            Me.columnInvestigatorTitle = MyBase.Columns("InvestigatorTitle")
            Me.columnInvestigatorPhoneNumber = MyBase.Columns("InvestigatorPhoneNumber")
            Me.columnInvestigatorEMail = MyBase.Columns("InvestigatorEMail")
            Me.columnAuditDescription = MyBase.Columns("AuditDescription")
            Me.columnPartiesInvolved = MyBase.Columns("PartiesInvolved")
            Me.columnOtherWitnesses = MyBase.Columns("OtherWitnesses")
            Me.columnAuditFindings = MyBase.Columns("AuditFindings")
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
            Me.columnProcedureChange = MyBase.Columns("ProcedureChange")
            Me.columnProcedureAddedTo = MyBase.Columns("ProcedureAddedTo")
            Me.columnProcedureRevisedBy = MyBase.Columns("ProcedureRevisedBy")
            Me.columnManualRevisions = MyBase.Columns("ManualRevisions")
            Me.columnManualDate = MyBase.Columns("ManualDate")
            Me.columnAuditReviewedByName = MyBase.Columns("AuditReviewedByName")
            Me.columnAuditReviewedByTitle = MyBase.Columns("AuditReviewedByTitle")
            Me.columnAuditReviewedByPhoneNumber = MyBase.Columns("AuditReviewedByPhoneNumber")
            Me.columnAuditReviewedByEMail = MyBase.Columns("AuditReviewedByEMail")
            Me.columnAuditReviewedDate = MyBase.Columns("AuditReviewedDate")
            Me.columnAuditClosed = MyBase.Columns("AuditClosed")
            Me.columnAuditClosedBy = MyBase.Columns("AuditClosedBy")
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
            Me.columnIEPAuditID = New Global.System.Data.DataColumn("IEPAuditID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIEPAuditID)
            Me.columnIEPAreaID = New Global.System.Data.DataColumn("IEPAreaID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIEPAreaID)
            Me.columnIEPCategoryID = New Global.System.Data.DataColumn("IEPCategoryID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIEPCategoryID)
            Me.columnDateOfAudit = New Global.System.Data.DataColumn("DateOfAudit", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateOfAudit)
            Me.columnAuditLeaderName = New Global.System.Data.DataColumn("AuditLeaderName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditLeaderName)
            Me.columnAuditLeaderTitle = New Global.System.Data.DataColumn("AuditLeaderTitle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditLeaderTitle)
            Me.columnAuditLeaderPhoneNumber = New Global.System.Data.DataColumn("AuditLeaderPhoneNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditLeaderPhoneNumber)
            Me.columnAuditLeaderEMail = New Global.System.Data.DataColumn("AuditLeaderEMail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditLeaderEMail)
            Me.columnInvestigatorName = New Global.System.Data.DataColumn("InvestigatorName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvestigatorName)
            Me.columnInvestigatorTitle = New Global.System.Data.DataColumn("InvestigatorTitle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvestigatorTitle)
            Me.columnInvestigatorPhoneNumber = New Global.System.Data.DataColumn("InvestigatorPhoneNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvestigatorPhoneNumber)
            Me.columnInvestigatorEMail = New Global.System.Data.DataColumn("InvestigatorEMail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvestigatorEMail)
            Me.columnAuditDescription = New Global.System.Data.DataColumn("AuditDescription", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditDescription)
            Me.columnPartiesInvolved = New Global.System.Data.DataColumn("PartiesInvolved", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPartiesInvolved)
            Me.columnOtherWitnesses = New Global.System.Data.DataColumn("OtherWitnesses", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOtherWitnesses)
            Me.columnAuditFindings = New Global.System.Data.DataColumn("AuditFindings", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditFindings)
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
            Me.columnProcedureChange = New Global.System.Data.DataColumn("ProcedureChange", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProcedureChange)
            Me.columnProcedureAddedTo = New Global.System.Data.DataColumn("ProcedureAddedTo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProcedureAddedTo)
            Me.columnProcedureRevisedBy = New Global.System.Data.DataColumn("ProcedureRevisedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProcedureRevisedBy)
            Me.columnManualRevisions = New Global.System.Data.DataColumn("ManualRevisions", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnManualRevisions)
            Me.columnManualDate = New Global.System.Data.DataColumn("ManualDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnManualDate)
            Me.columnAuditReviewedByName = New Global.System.Data.DataColumn("AuditReviewedByName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditReviewedByName)
            Me.columnAuditReviewedByTitle = New Global.System.Data.DataColumn("AuditReviewedByTitle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditReviewedByTitle)
            Me.columnAuditReviewedByPhoneNumber = New Global.System.Data.DataColumn("AuditReviewedByPhoneNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditReviewedByPhoneNumber)
            Me.columnAuditReviewedByEMail = New Global.System.Data.DataColumn("AuditReviewedByEMail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditReviewedByEMail)
            Me.columnAuditReviewedDate = New Global.System.Data.DataColumn("AuditReviewedDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditReviewedDate)
            Me.columnAuditClosed = New Global.System.Data.DataColumn("AuditClosed", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditClosed)
            Me.columnAuditClosedBy = New Global.System.Data.DataColumn("AuditClosedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuditClosedBy)
            Me.columnLikelihood = New Global.System.Data.DataColumn("Likelihood", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLikelihood)
            Me.columnSeverity = New Global.System.Data.DataColumn("Severity", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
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
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIEPAuditID}, true))
            Me.columnIEPAuditID.AutoIncrement = true
            Me.columnIEPAuditID.AutoIncrementSeed = -1
            Me.columnIEPAuditID.AutoIncrementStep = -1
            Me.columnIEPAuditID.AllowDBNull = false
            Me.columnIEPAuditID.Unique = true
            Me.columnAuditLeaderName.MaxLength = 75
            Me.columnAuditLeaderTitle.MaxLength = 50
            Me.columnAuditLeaderPhoneNumber.MaxLength = 50
            Me.columnAuditLeaderEMail.MaxLength = 50
            Me.columnInvestigatorName.MaxLength = 75
            Me.columnInvestigatorTitle.MaxLength = 50
            Me.columnInvestigatorPhoneNumber.MaxLength = 50
            Me.columnInvestigatorEMail.MaxLength = 50
            Me.columnAuditDescription.MaxLength = 536870910
            Me.columnPartiesInvolved.MaxLength = 536870910
            Me.columnOtherWitnesses.MaxLength = 536870910
            Me.columnAuditFindings.MaxLength = 536870910
            Me.columnResolutionAction.MaxLength = 536870910
            Me.columnResolutionActionByName.MaxLength = 75
            Me.columnResolutionActionByTitle.MaxLength = 50
            Me.columnResolutionActionByPhoneNumber.MaxLength = 50
            Me.columnResolutionActionByEMail.MaxLength = 50
            Me.columnTrainingRequired.MaxLength = 536870910
            Me.columnTrainingRequiredFor.MaxLength = 150
            Me.columnTrainingByName.MaxLength = 75
            Me.columnTrainingByTitle.MaxLength = 50
            Me.columnTrainingByPhoneNumber.MaxLength = 50
            Me.columnTrainingByEMail.MaxLength = 50
            Me.columnProcedureChange.MaxLength = 536870910
            Me.columnProcedureAddedTo.MaxLength = 75
            Me.columnProcedureRevisedBy.MaxLength = 75
            Me.columnManualRevisions.MaxLength = 100
            Me.columnAuditReviewedByName.MaxLength = 75
            Me.columnAuditReviewedByTitle.MaxLength = 50
            Me.columnAuditReviewedByPhoneNumber.MaxLength = 50
            Me.columnAuditReviewedByEMail.MaxLength = 50
            Me.columnAuditClosedBy.MaxLength = 75
            Me.columnLastUpdatedBy.MaxLength = 40
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewIEPAuditRow() As IEPAuditRow
            Return CType(Me.NewRow,IEPAuditRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New IEPAuditRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(IEPAuditRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent IEPAuditRowChanged(Me, New IEPAuditRowChangeEvent(CType(e.Row,IEPAuditRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent IEPAuditRowChanging(Me, New IEPAuditRowChangeEvent(CType(e.Row,IEPAuditRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent IEPAuditRowDeleted(Me, New IEPAuditRowChangeEvent(CType(e.Row,IEPAuditRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent IEPAuditRowDeleting(Me, New IEPAuditRowChangeEvent(CType(e.Row,IEPAuditRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveIEPAuditRow(ByVal row As IEPAuditRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
