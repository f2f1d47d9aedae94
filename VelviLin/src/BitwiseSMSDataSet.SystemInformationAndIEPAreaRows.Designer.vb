Partial Public Class BitwiseSMSDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SafetyEventRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LastUpdatedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.LastUpdatedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastUpdatedBy' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.LastUpdatedByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SafetyAreaRow() As SafetyAreaRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("EventArea")),SafetyAreaRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("EventArea"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SafetyCategoryRow() As SafetyCategoryRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("EventCategory")),SafetyCategoryRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("EventCategory"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSafetyAreaIDNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.SafetyAreaIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSafetyAreaIDNull()
            Me(Me.tableSafetyEvent.SafetyAreaIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSafetyCategoryIDNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.SafetyCategoryIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSafetyCategoryIDNull()
            Me(Me.tableSafetyEvent.SafetyCategoryIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDateOfEventNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.DateOfEventColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDateOfEventNull()
            Me(Me.tableSafetyEvent.DateOfEventColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReportedByNameNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.ReportedByNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReportedByNameNull()
            Me(Me.tableSafetyEvent.ReportedByNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReportedByTitleNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.ReportedByTitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReportedByTitleNull()
            Me(Me.tableSafetyEvent.ReportedByTitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReportedByPhoneNumberNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.ReportedByPhoneNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReportedByPhoneNumberNull()
            Me(Me.tableSafetyEvent.ReportedByPhoneNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReportedByEMailNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.ReportedByEMailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReportedByEMailNull()
            Me(Me.tableSafetyEvent.ReportedByEMailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvestigatorNameNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.InvestigatorNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvestigatorNameNull()
            Me(Me.tableSafetyEvent.InvestigatorNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvestigatorTitleNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.InvestigatorTitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvestigatorTitleNull()
            Me(Me.tableSafetyEvent.InvestigatorTitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvestigatorPhoneNumberNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.InvestigatorPhoneNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvestigatorPhoneNumberNull()
            Me(Me.tableSafetyEvent.InvestigatorPhoneNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvestigatorEMailNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.InvestigatorEMailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvestigatorEMailNull()
            Me(Me.tableSafetyEvent.InvestigatorEMailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWhatHappenedNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.WhatHappenedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWhatHappenedNull()
            Me(Me.tableSafetyEvent.WhatHappenedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPartiesInvolvedNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.PartiesInvolvedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPartiesInvolvedNull()
            Me(Me.tableSafetyEvent.PartiesInvolvedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOtherWitnessesNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.OtherWitnessesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOtherWitnessesNull()
            Me(Me.tableSafetyEvent.OtherWitnessesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProbableCauseNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.ProbableCauseColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProbableCauseNull()
            Me(Me.tableSafetyEvent.ProbableCauseColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsResolutionActionNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.ResolutionActionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetResolutionActionNull()
            Me(Me.tableSafetyEvent.ResolutionActionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsResolutionActionByNameNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.ResolutionActionByNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetResolutionActionByNameNull()
            Me(Me.tableSafetyEvent.ResolutionActionByNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsResolutionActionByTitleNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.ResolutionActionByTitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetResolutionActionByTitleNull()
            Me(Me.tableSafetyEvent.ResolutionActionByTitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsResolutionActionByPhoneNumberNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.ResolutionActionByPhoneNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetResolutionActionByPhoneNumberNull()
            Me(Me.tableSafetyEvent.ResolutionActionByPhoneNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsResolutionActionByEMailNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.ResolutionActionByEMailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetResolutionActionByEMailNull()
            Me(Me.tableSafetyEvent.ResolutionActionByEMailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrainingRequiredNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.TrainingRequiredColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrainingRequiredNull()
            Me(Me.tableSafetyEvent.TrainingRequiredColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrainingRequiredForNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.TrainingRequiredForColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrainingRequiredForNull()
            Me(Me.tableSafetyEvent.TrainingRequiredForColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrainingCompletedNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.TrainingCompletedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrainingCompletedNull()
            Me(Me.tableSafetyEvent.TrainingCompletedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrainingByNameNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.TrainingByNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrainingByNameNull()
            Me(Me.tableSafetyEvent.TrainingByNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrainingByTitleNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.TrainingByTitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrainingByTitleNull()
            Me(Me.tableSafetyEvent.TrainingByTitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrainingByPhoneNumberNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.TrainingByPhoneNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrainingByPhoneNumberNull()
            Me(Me.tableSafetyEvent.TrainingByPhoneNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrainingByEMailNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.TrainingByEMailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrainingByEMailNull()
            Me(Me.tableSafetyEvent.TrainingByEMailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcedureNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.ProcedureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcedureNull()
            Me(Me.tableSafetyEvent.ProcedureColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNewProcedureNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.NewProcedureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNewProcedureNull()
            Me(Me.tableSafetyEvent.NewProcedureColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcedureAddedToNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.ProcedureAddedToColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcedureAddedToNull()
            Me(Me.tableSafetyEvent.ProcedureAddedToColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsManualRevisionsNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.ManualRevisionsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetManualRevisionsNull()
            Me(Me.tableSafetyEvent.ManualRevisionsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsManualDateNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.ManualDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetManualDateNull()
            Me(Me.tableSafetyEvent.ManualDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEventReviewedByNameNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.EventReviewedByNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEventReviewedByNameNull()
            Me(Me.tableSafetyEvent.EventReviewedByNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEventReviewedByTitleNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.EventReviewedByTitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEventReviewedByTitleNull()
            Me(Me.tableSafetyEvent.EventReviewedByTitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEventReviewedDateNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.EventReviewedDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEventReviewedDateNull()
            Me(Me.tableSafetyEvent.EventReviewedDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEventClosedNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.EventClosedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEventClosedNull()
            Me(Me.tableSafetyEvent.EventClosedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEventClosedByNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.EventClosedByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEventClosedByNull()
            Me(Me.tableSafetyEvent.EventClosedByColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLikelihoodNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.LikelihoodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLikelihoodNull()
            Me(Me.tableSafetyEvent.LikelihoodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSeverityNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.SeverityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSeverityNull()
            Me(Me.tableSafetyEvent.SeverityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDayNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.DayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDayNull()
            Me(Me.tableSafetyEvent.DayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNightNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.NightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNightNull()
            Me(Me.tableSafetyEvent.NightColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWinterNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.WinterColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWinterNull()
            Me(Me.tableSafetyEvent.WinterColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSpringNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.SpringColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSpringNull()
            Me(Me.tableSafetyEvent.SpringColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSummerNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.SummerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSummerNull()
            Me(Me.tableSafetyEvent.SummerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFallNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.FallColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFallNull()
            Me(Me.tableSafetyEvent.FallColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLastUpdatedNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.LastUpdatedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLastUpdatedNull()
            Me(Me.tableSafetyEvent.LastUpdatedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLastUpdatedByNull() As Boolean
            Return Me.IsNull(Me.tableSafetyEvent.LastUpdatedByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLastUpdatedByNull()
            Me(Me.tableSafetyEvent.LastUpdatedByColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SystemInformationRow
        Inherits Global.System.Data.DataRow
        
        Private tableSystemInformation As SystemInformationDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSystemInformation = CType(Me.Table,SystemInformationDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Section() As String
            Get
                Return CType(Me(Me.tableSystemInformation.SectionColumn),String)
            End Get
            Set
                Me(Me.tableSystemInformation.SectionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Key() As String
            Get
                Return CType(Me(Me.tableSystemInformation.KeyColumn),String)
            End Get
            Set
                Me(Me.tableSystemInformation.KeyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableSystemInformation.ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Value' in table 'SystemInformation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSystemInformation.ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableSystemInformation.DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Description' in table 'SystemInformation' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSystemInformation.DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValueNull() As Boolean
            Return Me.IsNull(Me.tableSystemInformation.ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValueNull()
            Me(Me.tableSystemInformation.ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableSystemInformation.DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescriptionNull()
            Me(Me.tableSystemInformation.DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class IEPAreaRow
        Inherits Global.System.Data.DataRow
        
        Private tableIEPArea As IEPAreaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableIEPArea = CType(Me.Table,IEPAreaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IEPAreaID() As Integer
            Get
                Return CType(Me(Me.tableIEPArea.IEPAreaIDColumn),Integer)
            End Get
            Set
                Me(Me.tableIEPArea.IEPAreaIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPArea.NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Name' in table 'IEPArea' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPArea.NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Inactive() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableIEPArea.InactiveColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Inactive' in table 'IEPArea' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPArea.InactiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tableIEPArea.NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNameNull()
            Me(Me.tableIEPArea.NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInactiveNull() As Boolean
            Return Me.IsNull(Me.tableIEPArea.InactiveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInactiveNull()
            Me(Me.tableIEPArea.InactiveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetIEPAreaCategoryXRefRows() As IEPAreaCategoryXRefRow()
            If (Me.Table.ChildRelations("AreaCategoryXRef21") Is Nothing) Then
                Return New IEPAreaCategoryXRefRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("AreaCategoryXRef21")),IEPAreaCategoryXRefRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetIEPAuditRows() As IEPAuditRow()
            If (Me.Table.ChildRelations("Rel_49C93BA1_D9AA_41B2") Is Nothing) Then
                Return New IEPAuditRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Rel_49C93BA1_D9AA_41B2")),IEPAuditRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class IEPAreaCategoryXRefRow
        Inherits Global.System.Data.DataRow
        
        Private tableIEPAreaCategoryXRef As IEPAreaCategoryXRefDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableIEPAreaCategoryXRef = CType(Me.Table,IEPAreaCategoryXRefDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IEPCategoryID() As Integer
            Get
                Return CType(Me(Me.tableIEPAreaCategoryXRef.IEPCategoryIDColumn),Integer)
            End Get
            Set
                Me(Me.tableIEPAreaCategoryXRef.IEPCategoryIDColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
