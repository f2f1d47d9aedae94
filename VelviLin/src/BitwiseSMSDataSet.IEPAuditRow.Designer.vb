Option Strict Off
Option Explicit On

Partial Public Class BitwiseSMSDataSet
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class IEPAreaCategoryXRefRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IEPAreaID() As Integer
            Get
                Return CType(Me(Me.tableIEPAreaCategoryXRef.IEPAreaIDColumn),Integer)
            End Get
            Set
                Me(Me.tableIEPAreaCategoryXRef.IEPAreaIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IEPArea1Row() As IEPAreaRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("AreaCategoryXRef21")),IEPAreaRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("AreaCategoryXRef21"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IEPCategoryRow() As IEPCategoryRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Rel_E0AB890A_DB76_43B4")),IEPCategoryRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Rel_E0AB890A_DB76_43B4"))
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class IEPAuditRow
        Inherits Global.System.Data.DataRow
        
        Private tableIEPAudit As IEPAuditDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableIEPAudit = CType(Me.Table,IEPAuditDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IEPAuditID() As Integer
            Get
                Return CType(Me(Me.tableIEPAudit.IEPAuditIDColumn),Integer)
            End Get
            Set
                Me(Me.tableIEPAudit.IEPAuditIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IEPAreaID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.IEPAreaIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IEPAreaID' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.IEPAreaIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IEPCategoryID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.IEPCategoryIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IEPCategoryID' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.IEPCategoryIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DateOfAudit() As Date
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.DateOfAuditColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateOfAudit' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.DateOfAuditColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AuditLeaderName() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.AuditLeaderNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuditLeaderName' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.AuditLeaderNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AuditLeaderTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.AuditLeaderTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuditLeaderTitle' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.AuditLeaderTitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AuditLeaderPhoneNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.AuditLeaderPhoneNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuditLeaderPhoneNumber' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.AuditLeaderPhoneNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AuditLeaderEMail() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.AuditLeaderEMailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuditLeaderEMail' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.AuditLeaderEMailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvestigatorName() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.InvestigatorNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvestigatorName' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.InvestigatorNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvestigatorTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.InvestigatorTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvestigatorTitle' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.InvestigatorTitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvestigatorPhoneNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.InvestigatorPhoneNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvestigatorPhoneNumber' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.InvestigatorPhoneNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvestigatorEMail() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.InvestigatorEMailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvestigatorEMail' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.InvestigatorEMailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AuditDescription() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.AuditDescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuditDescription' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.AuditDescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PartiesInvolved() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.PartiesInvolvedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PartiesInvolved' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.PartiesInvolvedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OtherWitnesses() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.OtherWitnessesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OtherWitnesses' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.OtherWitnessesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AuditFindings() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.AuditFindingsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuditFindings' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.AuditFindingsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ResolutionAction() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.ResolutionActionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ResolutionAction' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.ResolutionActionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ResolutionActionByName() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.ResolutionActionByNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ResolutionActionByName' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.ResolutionActionByNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ResolutionActionByTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.ResolutionActionByTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ResolutionActionByTitle' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.ResolutionActionByTitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ResolutionActionByPhoneNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.ResolutionActionByPhoneNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ResolutionActionByPhoneNumber' in table 'IEPAudit' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.ResolutionActionByPhoneNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ResolutionActionByEMail() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.ResolutionActionByEMailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ResolutionActionByEMail' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.ResolutionActionByEMailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrainingRequired() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.TrainingRequiredColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TrainingRequired' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.TrainingRequiredColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrainingRequiredFor() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.TrainingRequiredForColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TrainingRequiredFor' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.TrainingRequiredForColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrainingCompleted() As Date
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.TrainingCompletedColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TrainingCompleted' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.TrainingCompletedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrainingByName() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.TrainingByNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TrainingByName' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.TrainingByNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrainingByTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.TrainingByTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TrainingByTitle' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.TrainingByTitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrainingByPhoneNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.TrainingByPhoneNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TrainingByPhoneNumber' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.TrainingByPhoneNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrainingByEMail() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.TrainingByEMailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TrainingByEMail' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.TrainingByEMailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProcedureChange() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.ProcedureChangeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProcedureChange' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.ProcedureChangeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProcedureAddedTo() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.ProcedureAddedToColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProcedureAddedTo' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.ProcedureAddedToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProcedureRevisedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.ProcedureRevisedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProcedureRevisedBy' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.ProcedureRevisedByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ManualRevisions() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.ManualRevisionsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ManualRevisions' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.ManualRevisionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ManualDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.ManualDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ManualDate' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.ManualDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AuditReviewedByName() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.AuditReviewedByNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuditReviewedByName' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.AuditReviewedByNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AuditReviewedByTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.AuditReviewedByTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuditReviewedByTitle' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.AuditReviewedByTitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AuditReviewedByPhoneNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.AuditReviewedByPhoneNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuditReviewedByPhoneNumber' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.AuditReviewedByPhoneNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AuditReviewedByEMail() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.AuditReviewedByEMailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuditReviewedByEMail' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.AuditReviewedByEMailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AuditReviewedDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.AuditReviewedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuditReviewedDate' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.AuditReviewedDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AuditClosed() As Date
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.AuditClosedColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuditClosed' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.AuditClosedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AuditClosedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.AuditClosedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuditClosedBy' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.AuditClosedByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Likelihood() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableIEPAudit.LikelihoodColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Likelihood' in table 'IEPAudit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIEPAudit.LikelihoodColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
