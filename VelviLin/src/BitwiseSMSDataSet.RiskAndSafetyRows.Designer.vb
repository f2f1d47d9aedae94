Option Strict Off
Option Explicit On

Partial Public Class BitwiseSMSDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RiskAssessmentRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsScoreNull() As Boolean
            Return Me.IsNull(Me.tableRiskAssessment.ScoreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetScoreNull()
            Me(Me.tableRiskAssessment.ScoreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLastUpdatedNull() As Boolean
            Return Me.IsNull(Me.tableRiskAssessment.LastUpdatedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLastUpdatedNull()
            Me(Me.tableRiskAssessment.LastUpdatedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLastUpdatedByNull() As Boolean
            Return Me.IsNull(Me.tableRiskAssessment.LastUpdatedByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLastUpdatedByNull()
            Me(Me.tableRiskAssessment.LastUpdatedByColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetRiskAssessmentDetailRows() As RiskAssessmentDetailRow()
            If (Me.Table.ChildRelations("RiskAssessmentDetailFK1") Is Nothing) Then
                Return New RiskAssessmentDetailRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("RiskAssessmentDetailFK1")),RiskAssessmentDetailRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RiskAssessmentDetailRow
        Inherits Global.System.Data.DataRow
        
        Private tableRiskAssessmentDetail As RiskAssessmentDetailDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRiskAssessmentDetail = CType(Me.Table,RiskAssessmentDetailDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RiskAssessmentDetailID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRiskAssessmentDetail.RiskAssessmentDetailIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RiskAssessmentDetailID' in table 'RiskAssessmentDetail' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRiskAssessmentDetail.RiskAssessmentDetailIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RiskAssessmentID() As Integer
            Get
                Return CType(Me(Me.tableRiskAssessmentDetail.RiskAssessmentIDColumn),Integer)
            End Get
            Set
                Me(Me.tableRiskAssessmentDetail.RiskAssessmentIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RiskCriteriaID() As Integer
            Get
                Return CType(Me(Me.tableRiskAssessmentDetail.RiskCriteriaIDColumn),Integer)
            End Get
            Set
                Me(Me.tableRiskAssessmentDetail.RiskCriteriaIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RiskAreaID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRiskAssessmentDetail.RiskAreaIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RiskAreaID' in table 'RiskAssessmentDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRiskAssessmentDetail.RiskAreaIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsUsed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRiskAssessmentDetail.IsUsedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsUsed' in table 'RiskAssessmentDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRiskAssessmentDetail.IsUsedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Weight() As Short
            Get
                Try 
                    Return CType(Me(Me.tableRiskAssessmentDetail.WeightColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Weight' in table 'RiskAssessmentDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRiskAssessmentDetail.WeightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RiskAssessmentRow() As RiskAssessmentRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("RiskAssessmentDetailFK1")),RiskAssessmentRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("RiskAssessmentDetailFK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RiskCriteriaRow() As RiskCriteriaRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("RiskAssessmentDetailFK2")),RiskCriteriaRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("RiskAssessmentDetailFK2"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RiskAreaRow() As RiskAreaRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("RiskAssessmentDetailFK3")),RiskAreaRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("RiskAssessmentDetailFK3"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRiskAssessmentDetailIDNull() As Boolean
            Return Me.IsNull(Me.tableRiskAssessmentDetail.RiskAssessmentDetailIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRiskAssessmentDetailIDNull()
            Me(Me.tableRiskAssessmentDetail.RiskAssessmentDetailIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRiskAreaIDNull() As Boolean
            Return Me.IsNull(Me.tableRiskAssessmentDetail.RiskAreaIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRiskAreaIDNull()
            Me(Me.tableRiskAssessmentDetail.RiskAreaIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIsUsedNull() As Boolean
            Return Me.IsNull(Me.tableRiskAssessmentDetail.IsUsedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIsUsedNull()
            Me(Me.tableRiskAssessmentDetail.IsUsedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWeightNull() As Boolean
            Return Me.IsNull(Me.tableRiskAssessmentDetail.WeightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWeightNull()
            Me(Me.tableRiskAssessmentDetail.WeightColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RiskCriteriaRow
        Inherits Global.System.Data.DataRow
        
        Private tableRiskCriteria As RiskCriteriaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRiskCriteria = CType(Me.Table,RiskCriteriaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RiskCriteriaID() As Integer
            Get
                Return CType(Me(Me.tableRiskCriteria.RiskCriteriaIDColumn),Integer)
            End Get
            Set
                Me(Me.tableRiskCriteria.RiskCriteriaIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RiskAreaID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRiskCriteria.RiskAreaIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RiskAreaID' in table 'RiskCriteria' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRiskCriteria.RiskAreaIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableRiskCriteria.DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Description' in table 'RiskCriteria' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRiskCriteria.DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Help() As String
            Get
                Try 
                    Return CType(Me(Me.tableRiskCriteria.HelpColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Help' in table 'RiskCriteria' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRiskCriteria.HelpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Weight() As Short
            Get
                Try 
                    Return CType(Me(Me.tableRiskCriteria.WeightColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Weight' in table 'RiskCriteria' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRiskCriteria.WeightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ViewOrder() As Short
            Get
                Try 
                    Return CType(Me(Me.tableRiskCriteria.ViewOrderColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ViewOrder' in table 'RiskCriteria' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRiskCriteria.ViewOrderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Inactive() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRiskCriteria.InactiveColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Inactive' in table 'RiskCriteria' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRiskCriteria.InactiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RiskAreaRow() As RiskAreaRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("RiskCriteriaFK")),RiskAreaRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("RiskCriteriaFK"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRiskAreaIDNull() As Boolean
            Return Me.IsNull(Me.tableRiskCriteria.RiskAreaIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRiskAreaIDNull()
            Me(Me.tableRiskCriteria.RiskAreaIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableRiskCriteria.DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescriptionNull()
            Me(Me.tableRiskCriteria.DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHelpNull() As Boolean
            Return Me.IsNull(Me.tableRiskCriteria.HelpColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHelpNull()
            Me(Me.tableRiskCriteria.HelpColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWeightNull() As Boolean
            Return Me.IsNull(Me.tableRiskCriteria.WeightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWeightNull()
            Me(Me.tableRiskCriteria.WeightColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsViewOrderNull() As Boolean
            Return Me.IsNull(Me.tableRiskCriteria.ViewOrderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetViewOrderNull()
            Me(Me.tableRiskCriteria.ViewOrderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInactiveNull() As Boolean
            Return Me.IsNull(Me.tableRiskCriteria.InactiveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInactiveNull()
            Me(Me.tableRiskCriteria.InactiveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetRiskAssessmentDetailRows() As RiskAssessmentDetailRow()
            If (Me.Table.ChildRelations("RiskAssessmentDetailFK2") Is Nothing) Then
                Return New RiskAssessmentDetailRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("RiskAssessmentDetailFK2")),RiskAssessmentDetailRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SafetyAreaRow
        Inherits Global.System.Data.DataRow
        
        Private tableSafetyArea As SafetyAreaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSafetyArea = CType(Me.Table,SafetyAreaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SafetyAreaID() As Integer
            Get
                Return CType(Me(Me.tableSafetyArea.SafetyAreaIDColumn),Integer)
            End Get
            Set
                Me(Me.tableSafetyArea.SafetyAreaIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyArea.NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Name' in table 'SafetyArea' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyArea.NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Inactive() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSafetyArea.InactiveColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Inactive' in table 'SafetyArea' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyArea.InactiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tableSafetyArea.NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNameNull()
            Me(Me.tableSafetyArea.NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInactiveNull() As Boolean
            Return Me.IsNull(Me.tableSafetyArea.InactiveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInactiveNull()
            Me(Me.tableSafetyArea.InactiveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetSafetyAreaCategoryXRefRows() As SafetyAreaCategoryXRefRow()
            If (Me.Table.ChildRelations("AreaCategoryXRef2") Is Nothing) Then
                Return New SafetyAreaCategoryXRefRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("AreaCategoryXRef2")),SafetyAreaCategoryXRefRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetSafetyEventRows() As SafetyEventRow()
            If (Me.Table.ChildRelations("EventArea") Is Nothing) Then
                Return New SafetyEventRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("EventArea")),SafetyEventRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SafetyAreaCategoryXRefRow
        Inherits Global.System.Data.DataRow
        
        Private tableSafetyAreaCategoryXRef As SafetyAreaCategoryXRefDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSafetyAreaCategoryXRef = CType(Me.Table,SafetyAreaCategoryXRefDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SafetyCategoryID() As Integer
            Get
                Return CType(Me(Me.tableSafetyAreaCategoryXRef.SafetyCategoryIDColumn),Integer)
            End Get
            Set
                Me(Me.tableSafetyAreaCategoryXRef.SafetyCategoryIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SafetyAreaID() As Integer
            Get
                Return CType(Me(Me.tableSafetyAreaCategoryXRef.SafetyAreaIDColumn),Integer)
            End Get
            Set
                Me(Me.tableSafetyAreaCategoryXRef.SafetyAreaIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SafetyCategoryRow() As SafetyCategoryRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("AreaCategoryXRef1")),SafetyCategoryRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("AreaCategoryXRef1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SafetyAreaRow() As SafetyAreaRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("AreaCategoryXRef2")),SafetyAreaRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("AreaCategoryXRef2"))
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SafetyCategoryRow
        Inherits Global.System.Data.DataRow
        
        Private tableSafetyCategory As SafetyCategoryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSafetyCategory = CType(Me.Table,SafetyCategoryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SafetyCategoryID() As Integer
            Get
                Return CType(Me(Me.tableSafetyCategory.SafetyCategoryIDColumn),Integer)
            End Get
            Set
                Me(Me.tableSafetyCategory.SafetyCategoryIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSafetyCategory.NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Name' in table 'SafetyCategory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyCategory.NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Inactive() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSafetyCategory.InactiveColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Inactive' in table 'SafetyCategory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyCategory.InactiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tableSafetyCategory.NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNameNull()
            Me(Me.tableSafetyCategory.NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInactiveNull() As Boolean
            Return Me.IsNull(Me.tableSafetyCategory.InactiveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInactiveNull()
            Me(Me.tableSafetyCategory.InactiveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetSafetyAreaCategoryXRefRows() As SafetyAreaCategoryXRefRow()
            If (Me.Table.ChildRelations("AreaCategoryXRef1") Is Nothing) Then
                Return New SafetyAreaCategoryXRefRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("AreaCategoryXRef1")),SafetyAreaCategoryXRefRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetSafetyEventRows() As SafetyEventRow()
            If (Me.Table.ChildRelations("EventCategory") Is Nothing) Then
                Return New SafetyEventRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("EventCategory")),SafetyEventRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SafetyEventRow
        Inherits Global.System.Data.DataRow
        
        Private tableSafetyEvent As SafetyEventDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSafetyEvent = CType(Me.Table,SafetyEventDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SafetyEventID() As Integer
            Get
                Return CType(Me(Me.tableSafetyEvent.SafetyEventIDColumn),Integer)
            End Get
            Set
                Me(Me.tableSafetyEvent.SafetyEventIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SafetyAreaID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.SafetyAreaIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SafetyAreaID' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.SafetyAreaIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SafetyCategoryID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSafetyEvent.SafetyCategoryIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SafetyCategoryID' in table 'SafetyEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSafetyEvent.SafetyCategoryIDColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
