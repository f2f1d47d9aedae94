Option Strict Off
Option Explicit On

Partial Public Class BitwiseSMSDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class IEPAuditRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Severity() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.SeverityColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Severity' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.SeverityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.DayColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Day' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.DayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Night() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.NightColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Night' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.NightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Winter() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.WinterColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Winter' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.WinterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Spring() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.SpringColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Spring' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.SpringColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Summer() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.SummerColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Summer' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.SummerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Fall() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.FallColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fall' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.FallColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LastUpdated() As Date
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.LastUpdatedColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastUpdated' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.LastUpdatedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LastUpdatedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.LastUpdatedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastUpdatedBy' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.LastUpdatedByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IEPAreaRow() As IEPAreaRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Rel_49C93BA1_D9AA_41B2")),IEPAreaRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Rel_49C93BA1_D9AA_41B2"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IEPCategoryRow() As IEPCategoryRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Rel_493F68DD_39A8_4FD6")),IEPCategoryRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Rel_493F68DD_39A8_4FD6"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIEPAreaIDNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.IEPAreaIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIEPAreaIDNull()
            Me(Me.tableIEPAudit.IEPAreaIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIEPCategoryIDNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.IEPCategoryIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIEPCategoryIDNull()
            Me(Me.tableIEPAudit.IEPCategoryIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDateOfAuditNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.DateOfAuditColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDateOfAuditNull()
            Me(Me.tableIEPAudit.DateOfAuditColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAuditLeaderNameNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.AuditLeaderNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAuditLeaderNameNull()
            Me(Me.tableIEPAudit.AuditLeaderNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAuditLeaderTitleNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.AuditLeaderTitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAuditLeaderTitleNull()
            Me(Me.tableIEPAudit.AuditLeaderTitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAuditLeaderPhoneNumberNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.AuditLeaderPhoneNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAuditLeaderPhoneNumberNull()
            Me(Me.tableIEPAudit.AuditLeaderPhoneNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAuditLeaderEMailNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.AuditLeaderEMailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAuditLeaderEMailNull()
            Me(Me.tableIEPAudit.AuditLeaderEMailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvestigatorNameNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.InvestigatorNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvestigatorNameNull()
            Me(Me.tableIEPAudit.InvestigatorNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvestigatorTitleNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.InvestigatorTitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvestigatorTitleNull()
            Me(Me.tableIEPAudit.InvestigatorTitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvestigatorPhoneNumberNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.InvestigatorPhoneNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvestigatorPhoneNumberNull()
            Me(Me.tableIEPAudit.InvestigatorPhoneNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvestigatorEMailNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.InvestigatorEMailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvestigatorEMailNull()
            Me(Me.tableIEPAudit.InvestigatorEMailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAuditDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.AuditDescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAuditDescriptionNull()
            Me(Me.tableIEPAudit.AuditDescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPartiesInvolvedNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.PartiesInvolvedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPartiesInvolvedNull()
            Me(Me.tableIEPAudit.PartiesInvolvedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOtherWitnessesNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.OtherWitnessesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOtherWitnessesNull()
            Me(Me.tableIEPAudit.OtherWitnessesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAuditFindingsNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.AuditFindingsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAuditFindingsNull()
            Me(Me.tableIEPAudit.AuditFindingsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsResolutionActionNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.ResolutionActionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetResolutionActionNull()
            Me(Me.tableIEPAudit.ResolutionActionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsResolutionActionByNameNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.ResolutionActionByNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetResolutionActionByNameNull()
            Me(Me.tableIEPAudit.ResolutionActionByNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsResolutionActionByTitleNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.ResolutionActionByTitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetResolutionActionByTitleNull()
            Me(Me.tableIEPAudit.ResolutionActionByTitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsResolutionActionByPhoneNumberNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.ResolutionActionByPhoneNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetResolutionActionByPhoneNumberNull()
            Me(Me.tableIEPAudit.ResolutionActionByPhoneNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsResolutionActionByEMailNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.ResolutionActionByEMailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetResolutionActionByEMailNull()
            Me(Me.tableIEPAudit.ResolutionActionByEMailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrainingRequiredNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.TrainingRequiredColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrainingRequiredNull()
            Me(Me.tableIEPAudit.TrainingRequiredColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrainingRequiredForNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.TrainingRequiredForColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrainingRequiredForNull()
            Me(Me.tableIEPAudit.TrainingRequiredForColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrainingCompletedNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.TrainingCompletedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrainingCompletedNull()
            Me(Me.tableIEPAudit.TrainingCompletedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrainingByNameNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.TrainingByNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrainingByNameNull()
            Me(Me.tableIEPAudit.TrainingByNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrainingByTitleNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.TrainingByTitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrainingByTitleNull()
            Me(Me.tableIEPAudit.TrainingByTitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrainingByPhoneNumberNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.TrainingByPhoneNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrainingByPhoneNumberNull()
            Me(Me.tableIEPAudit.TrainingByPhoneNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrainingByEMailNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.TrainingByEMailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrainingByEMailNull()
            Me(Me.tableIEPAudit.TrainingByEMailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcedureChangeNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.ProcedureChangeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcedureChangeNull()
            Me(Me.tableIEPAudit.ProcedureChangeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcedureAddedToNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.ProcedureAddedToColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcedureAddedToNull()
            Me(Me.tableIEPAudit.ProcedureAddedToColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcedureRevisedByNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.ProcedureRevisedByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcedureRevisedByNull()
            Me(Me.tableIEPAudit.ProcedureRevisedByColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsManualRevisionsNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.ManualRevisionsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetManualRevisionsNull()
            Me(Me.tableIEPAudit.ManualRevisionsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsManualDateNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.ManualDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetManualDateNull()
            Me(Me.tableIEPAudit.ManualDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAuditReviewedByNameNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.AuditReviewedByNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAuditReviewedByNameNull()
            Me(Me.tableIEPAudit.AuditReviewedByNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAuditReviewedByTitleNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.AuditReviewedByTitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAuditReviewedByTitleNull()
            Me(Me.tableIEPAudit.AuditReviewedByTitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAuditReviewedByPhoneNumberNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.AuditReviewedByPhoneNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAuditReviewedByPhoneNumberNull()
            Me(Me.tableIEPAudit.AuditReviewedByPhoneNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAuditReviewedByEMailNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.AuditReviewedByEMailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAuditReviewedByEMailNull()
            Me(Me.tableIEPAudit.AuditReviewedByEMailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAuditReviewedDateNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.AuditReviewedDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAuditReviewedDateNull()
            Me(Me.tableIEPAudit.AuditReviewedDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAuditClosedNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.AuditClosedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAuditClosedNull()
            Me(Me.tableIEPAudit.AuditClosedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAuditClosedByNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.AuditClosedByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAuditClosedByNull()
            Me(Me.tableIEPAudit.AuditClosedByColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLikelihoodNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.LikelihoodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLikelihoodNull()
            Me(Me.tableIEPAudit.LikelihoodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSeverityNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.SeverityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSeverityNull()
            Me(Me.tableIEPAudit.SeverityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDayNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.DayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDayNull()
            Me(Me.tableIEPAudit.DayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNightNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.NightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNightNull()
            Me(Me.tableIEPAudit.NightColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWinterNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.WinterColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWinterNull()
            Me(Me.tableIEPAudit.WinterColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSpringNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.SpringColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSpringNull()
            Me(Me.tableIEPAudit.SpringColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSummerNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.SummerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSummerNull()
            Me(Me.tableIEPAudit.SummerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFallNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.FallColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFallNull()
            Me(Me.tableIEPAudit.FallColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLastUpdatedNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.LastUpdatedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLastUpdatedNull()
            Me(Me.tableIEPAudit.LastUpdatedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLastUpdatedByNull() As Boolean
            Return Me.IsNull(Me.tableIEPAudit.LastUpdatedByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLastUpdatedByNull()
            Me(Me.tableIEPAudit.LastUpdatedByColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class IEPCategoryRow
        Inherits Global.System.Data.DataRow
        
        Private tableIEPCategory As IEPCategoryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableIEPCategory = CType(Me.Table,IEPCategoryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IEPCategoryID() As Integer
            Get
                Return CType(Me(Me.tableIEPCategory.IEPCategoryIDColumn),Integer)
            End Get
            Set
                Me(Me.tableIEPCategory.IEPCategoryIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPCategory.NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Name' in table 'IEPCategory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPCategory.NameColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
