Option Strict Off
Option Explicit On
Partial Public Class BitwiseSMSDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SafetyEventRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DateOfEvent() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.DateOfEventColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateOfEvent' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.DateOfEventColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReportedByName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.ReportedByNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReportedByName' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.ReportedByNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReportedByTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.ReportedByTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReportedByTitle' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.ReportedByTitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReportedByPhoneNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.ReportedByPhoneNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReportedByPhoneNumber' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.ReportedByPhoneNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReportedByEMail() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.ReportedByEMailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReportedByEMail' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.ReportedByEMailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvestigatorName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.InvestigatorNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvestigatorName' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.InvestigatorNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvestigatorTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.InvestigatorTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvestigatorTitle' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.InvestigatorTitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvestigatorPhoneNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.InvestigatorPhoneNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvestigatorPhoneNumber' in table 'SafetyEvent' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.InvestigatorPhoneNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvestigatorEMail() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.InvestigatorEMailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvestigatorEMail' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.InvestigatorEMailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WhatHappened() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.WhatHappenedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WhatHappened' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.WhatHappenedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PartiesInvolved() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.PartiesInvolvedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PartiesInvolved' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.PartiesInvolvedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OtherWitnesses() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.OtherWitnessesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OtherWitnesses' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.OtherWitnessesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProbableCause() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.ProbableCauseColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProbableCause' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.ProbableCauseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ResolutionAction() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.ResolutionActionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ResolutionAction' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.ResolutionActionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ResolutionActionByName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.ResolutionActionByNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ResolutionActionByName' in table 'SafetyEvent' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.ResolutionActionByNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ResolutionActionByTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.ResolutionActionByTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ResolutionActionByTitle' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.ResolutionActionByTitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ResolutionActionByPhoneNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.ResolutionActionByPhoneNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ResolutionActionByPhoneNumber' in table 'SafetyEvent' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.ResolutionActionByPhoneNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ResolutionActionByEMail() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.ResolutionActionByEMailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ResolutionActionByEMail' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.ResolutionActionByEMailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrainingRequired() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.TrainingRequiredColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TrainingRequired' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.TrainingRequiredColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrainingRequiredFor() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.TrainingRequiredForColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TrainingRequiredFor' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.TrainingRequiredForColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrainingCompleted() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.TrainingCompletedColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TrainingCompleted' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.TrainingCompletedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrainingByName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.TrainingByNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TrainingByName' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.TrainingByNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrainingByTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.TrainingByTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TrainingByTitle' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.TrainingByTitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrainingByPhoneNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.TrainingByPhoneNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TrainingByPhoneNumber' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.TrainingByPhoneNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrainingByEMail() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.TrainingByEMailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TrainingByEMail' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.TrainingByEMailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Procedure() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.ProcedureColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Procedure' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.ProcedureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NewProcedure() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.NewProcedureColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NewProcedure' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.NewProcedureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProcedureAddedTo() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.ProcedureAddedToColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProcedureAddedTo' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.ProcedureAddedToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ManualRevisions() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.ManualRevisionsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ManualRevisions' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.ManualRevisionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ManualDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.ManualDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ManualDate' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.ManualDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EventReviewedByName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.EventReviewedByNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EventReviewedByName' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.EventReviewedByNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EventReviewedByTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.EventReviewedByTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EventReviewedByTitle' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.EventReviewedByTitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EventReviewedDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.EventReviewedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EventReviewedDate' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.EventReviewedDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EventClosed() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.EventClosedColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EventClosed' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.EventClosedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EventClosedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.EventClosedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EventClosedBy' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.EventClosedByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Likelihood() As Short
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.LikelihoodColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Likelihood' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.LikelihoodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Severity() As Short
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.SeverityColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Severity' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.SeverityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.DayColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Day' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.DayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Night() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.NightColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Night' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.NightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Winter() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.WinterColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Winter' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.WinterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Spring() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.SpringColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Spring' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.SpringColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Summer() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.SummerColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Summer' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.SummerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Fall() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.FallColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fall' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.FallColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LastUpdated() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.LastUpdatedColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastUpdated' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.LastUpdatedColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
