Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True), _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"), _
 Global.System.Xml.Serialization.XmlRootAttribute("BitwiseSMSDataSet"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
Partial Public Class BitwiseSMSDataSet
    Inherits Global.System.Data.DataSet

    Private tableRiskArea As RiskAreaDataTable

    Private tableRiskAssessment As RiskAssessmentDataTable

    Private tableRiskAssessmentDetail As RiskAssessmentDetailDataTable

    Private tableRiskCriteria As RiskCriteriaDataTable

    Private tableSafetyArea As SafetyAreaDataTable

    Private tableSafetyAreaCategoryXRef As SafetyAreaCategoryXRefDataTable

    Private tableSafetyCategory As SafetyCategoryDataTable

    Private tableSafetyEvent As SafetyEventDataTable

    Private tableSystemInformation As SystemInformationDataTable

    Private tableIEPArea As IEPAreaDataTable

    Private tableIEPAreaCategoryXRef As IEPAreaCategoryXRefDataTable

    Private tableIEPAudit As IEPAuditDataTable

    Private tableIEPCategory As IEPCategoryDataTable

    Private relationRiskAssessmentDetailFK1 As Global.System.Data.DataRelation

    Private relationRiskAssessmentDetailFK2 As Global.System.Data.DataRelation

    Private relationRiskAssessmentDetailFK3 As Global.System.Data.DataRelation

    Private relationRiskCriteriaFK As Global.System.Data.DataRelation

    Private relationAreaCategoryXRef1 As Global.System.Data.DataRelation

    Private relationAreaCategoryXRef2 As Global.System.Data.DataRelation

    Private relationEventArea As Global.System.Data.DataRelation

    Private relationEventCategory As Global.System.Data.DataRelation

    Private relationAreaCategoryXRef21 As Global.System.Data.DataRelation

    Private relationRel_49C93BA1_D9AA_41B2 As Global.System.Data.DataRelation

    Private relationRel_E0AB890A_DB76_43B4 As Global.System.Data.DataRelation

    Private relationRel_493F68DD_39A8_4FD6 As Global.System.Data.DataRelation

    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New( _
                ByVal info As Global.System.Runtime.Serialization.SerializationInfo, _
                ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("RiskArea")) Is Nothing) Then
                MyBase.Tables.Add(New RiskAreaDataTable(ds.Tables("RiskArea")))
            End If
            If (Not (ds.Tables("RiskAssessment")) Is Nothing) Then
                MyBase.Tables.Add(New RiskAssessmentDataTable(ds.Tables("RiskAssessment")))
            End If
            If (Not (ds.Tables("RiskAssessmentDetail")) Is Nothing) Then
                MyBase.Tables.Add(New RiskAssessmentDetailDataTable(ds.Tables("RiskAssessmentDetail")))
            End If
            If (Not (ds.Tables("RiskCriteria")) Is Nothing) Then
                MyBase.Tables.Add(New RiskCriteriaDataTable(ds.Tables("RiskCriteria")))
            End If
            If (Not (ds.Tables("SafetyArea")) Is Nothing) Then
                MyBase.Tables.Add(New SafetyAreaDataTable(ds.Tables("SafetyArea")))
            End If
            If (Not (ds.Tables("SafetyAreaCategoryXRef")) Is Nothing) Then
                MyBase.Tables.Add(New SafetyAreaCategoryXRefDataTable(ds.Tables("SafetyAreaCategoryXRef")))
            End If
            If (Not (ds.Tables("SafetyCategory")) Is Nothing) Then
                MyBase.Tables.Add(New SafetyCategoryDataTable(ds.Tables("SafetyCategory")))
            End If
            If (Not (ds.Tables("SafetyEvent")) Is Nothing) Then
                MyBase.Tables.Add(New SafetyEventDataTable(ds.Tables("SafetyEvent")))
            End If
            If (Not (ds.Tables("SystemInformation")) Is Nothing) Then
                MyBase.Tables.Add(New SystemInformationDataTable(ds.Tables("SystemInformation")))
            End If
            If (Not (ds.Tables("IEPArea")) Is Nothing) Then
                MyBase.Tables.Add(New IEPAreaDataTable(ds.Tables("IEPArea")))
            End If
            If (Not (ds.Tables("IEPAreaCategoryXRef")) Is Nothing) Then
                MyBase.Tables.Add(New IEPAreaCategoryXRefDataTable(ds.Tables("IEPAreaCategoryXRef")))
            End If
            If (Not (ds.Tables("IEPAudit")) Is Nothing) Then
                MyBase.Tables.Add(New IEPAuditDataTable(ds.Tables("IEPAudit")))
            End If
            If (Not (ds.Tables("IEPCategory")) Is Nothing) Then
                MyBase.Tables.Add(New IEPCategoryDataTable(ds.Tables("IEPCategory")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property RiskArea() As RiskAreaDataTable
        Get
            Return Me.tableRiskArea
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property RiskAssessment() As RiskAssessmentDataTable
        Get
            Return Me.tableRiskAssessment
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property RiskAssessmentDetail() As RiskAssessmentDetailDataTable
        Get
            Return Me.tableRiskAssessmentDetail
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property RiskCriteria() As RiskCriteriaDataTable
        Get
            Return Me.tableRiskCriteria
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property SafetyArea() As SafetyAreaDataTable
        Get
            Return Me.tableSafetyArea
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property SafetyAreaCategoryXRef() As SafetyAreaCategoryXRefDataTable
        Get
            Return Me.tableSafetyAreaCategoryXRef
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property SafetyCategory() As SafetyCategoryDataTable
        Get
            Return Me.tableSafetyCategory
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property SafetyEvent() As SafetyEventDataTable
        Get
            Return Me.tableSafetyEvent
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property SystemInformation() As SystemInformationDataTable
        Get
            Return Me.tableSystemInformation
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property IEPArea() As IEPAreaDataTable
        Get
            Return Me.tableIEPArea
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property IEPAreaCategoryXRef() As IEPAreaCategoryXRefDataTable
        Get
            Return Me.tableIEPAreaCategoryXRef
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property IEPAudit() As IEPAuditDataTable
        Get
            Return Me.tableIEPAudit
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property IEPCategory() As IEPCategoryDataTable
        Get
            Return Me.tableIEPCategory
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.BrowsableAttribute(True)> _
    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As BitwiseSMSDataSet = CType(MyBase.Clone, BitwiseSMSDataSet)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("RiskArea")) Is Nothing) Then
                MyBase.Tables.Add(New RiskAreaDataTable(ds.Tables("RiskArea")))
            End If
            If (Not (ds.Tables("RiskAssessment")) Is Nothing) Then
                MyBase.Tables.Add(New RiskAssessmentDataTable(ds.Tables("RiskAssessment")))
            End If
            If (Not (ds.Tables("RiskAssessmentDetail")) Is Nothing) Then
                MyBase.Tables.Add(New RiskAssessmentDetailDataTable(ds.Tables("RiskAssessmentDetail")))
            End If
            If (Not (ds.Tables("RiskCriteria")) Is Nothing) Then
                MyBase.Tables.Add(New RiskCriteriaDataTable(ds.Tables("RiskCriteria")))
            End If
            If (Not (ds.Tables("SafetyArea")) Is Nothing) Then
                MyBase.Tables.Add(New SafetyAreaDataTable(ds.Tables("SafetyArea")))
            End If
            If (Not (ds.Tables("SafetyAreaCategoryXRef")) Is Nothing) Then
                MyBase.Tables.Add(New SafetyAreaCategoryXRefDataTable(ds.Tables("SafetyAreaCategoryXRef")))
            End If
            If (Not (ds.Tables("SafetyCategory")) Is Nothing) Then
                MyBase.Tables.Add(New SafetyCategoryDataTable(ds.Tables("SafetyCategory")))
            End If
            If (Not (ds.Tables("SafetyEvent")) Is Nothing) Then
                MyBase.Tables.Add(New SafetyEventDataTable(ds.Tables("SafetyEvent")))
            End If
            If (Not (ds.Tables("SystemInformation")) Is Nothing) Then
                MyBase.Tables.Add(New SystemInformationDataTable(ds.Tables("SystemInformation")))
            End If
            If (Not (ds.Tables("IEPArea")) Is Nothing) Then
                MyBase.Tables.Add(New IEPAreaDataTable(ds.Tables("IEPArea")))
            End If
            If (Not (ds.Tables("IEPAreaCategoryXRef")) Is Nothing) Then
                MyBase.Tables.Add(New IEPAreaCategoryXRefDataTable(ds.Tables("IEPAreaCategoryXRef")))
            End If
            If (Not (ds.Tables("IEPAudit")) Is Nothing) Then
                MyBase.Tables.Add(New IEPAuditDataTable(ds.Tables("IEPAudit")))
            End If
            If (Not (ds.Tables("IEPCategory")) Is Nothing) Then
                MyBase.Tables.Add(New IEPCategoryDataTable(ds.Tables("IEPCategory")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableRiskArea = CType(MyBase.Tables("RiskArea"), RiskAreaDataTable)
        If (initTable = True) Then
            If (Not (Me.tableRiskArea) Is Nothing) Then
                Me.tableRiskArea.InitVars()
            End If
        End If
        Me.tableRiskAssessment = CType(MyBase.Tables("RiskAssessment"), RiskAssessmentDataTable)
        If (initTable = True) Then
            If (Not (Me.tableRiskAssessment) Is Nothing) Then
                Me.tableRiskAssessment.InitVars()
            End If
        End If
        Me.tableRiskAssessmentDetail = CType(MyBase.Tables("RiskAssessmentDetail"), RiskAssessmentDetailDataTable)
        If (initTable = True) Then
            If (Not (Me.tableRiskAssessmentDetail) Is Nothing) Then
                Me.tableRiskAssessmentDetail.InitVars()
            End If
        End If
        Me.tableRiskCriteria = CType(MyBase.Tables("RiskCriteria"), RiskCriteriaDataTable)
        If (initTable = True) Then
            If (Not (Me.tableRiskCriteria) Is Nothing) Then
                Me.tableRiskCriteria.InitVars()
            End If
        End If
        Me.tableSafetyArea = CType(MyBase.Tables("SafetyArea"), SafetyAreaDataTable)
        If (initTable = True) Then
            If (Not (Me.tableSafetyArea) Is Nothing) Then
                Me.tableSafetyArea.InitVars()
            End If
        End If
        Me.tableSafetyAreaCategoryXRef = CType(MyBase.Tables("SafetyAreaCategoryXRef"), SafetyAreaCategoryXRefDataTable)
        If (initTable = True) Then
            If (Not (Me.tableSafetyAreaCategoryXRef) Is Nothing) Then
                Me.tableSafetyAreaCategoryXRef.InitVars()
            End If
        End If
        Me.tableSafetyCategory = CType(MyBase.Tables("SafetyCategory"), SafetyCategoryDataTable)
        If (initTable = True) Then
            If (Not (Me.tableSafetyCategory) Is Nothing) Then
                Me.tableSafetyCategory.InitVars()
            End If
        End If
        Me.tableSafetyEvent = CType(MyBase.Tables("SafetyEvent"), SafetyEventDataTable)
        If (initTable = True) Then
            If (Not (Me.tableSafetyEvent) Is Nothing) Then
                Me.tableSafetyEvent.InitVars()
            End If
        End If
        Me.tableSystemInformation = CType(MyBase.Tables("SystemInformation"), SystemInformationDataTable)
        If (initTable = True) Then
            If (Not (Me.tableSystemInformation) Is Nothing) Then
                Me.tableSystemInformation.InitVars()
            End If
        End If
        Me.tableIEPArea = CType(MyBase.Tables("IEPArea"), IEPAreaDataTable)
        If (initTable = True) Then
            If (Not (Me.tableIEPArea) Is Nothing) Then
                Me.tableIEPArea.InitVars()
            End If
        End If
        Me.tableIEPAreaCategoryXRef = CType(MyBase.Tables("IEPAreaCategoryXRef"), IEPAreaCategoryXRefDataTable)
        If (initTable = True) Then
            If (Not (Me.tableIEPAreaCategoryXRef) Is Nothing) Then
                Me.tableIEPAreaCategoryXRef.InitVars()
            End If
        End If
        Me.tableIEPAudit = CType(MyBase.Tables("IEPAudit"), IEPAuditDataTable)
        If (initTable = True) Then
            If (Not (Me.tableIEPAudit) Is Nothing) Then
                Me.tableIEPAudit.InitVars()
            End If
        End If
        Me.tableIEPCategory = CType(MyBase.Tables("IEPCategory"), IEPCategoryDataTable)
        If (initTable = True) Then
            If (Not (Me.tableIEPCategory) Is Nothing) Then
                Me.tableIEPCategory.InitVars()
            End If
        End If
        Me.relationRiskAssessmentDetailFK1 = Me.Relations("RiskAssessmentDetailFK1")
        Me.relationRiskAssessmentDetailFK2 = Me.Relations("RiskAssessmentDetailFK2")
        Me.relationRiskAssessmentDetailFK3 = Me.Relations("RiskAssessmentDetailFK3")
        Me.relationRiskCriteriaFK = Me.Relations("RiskCriteriaFK")
        Me.relationAreaCategoryXRef1 = Me.Relations("AreaCategoryXRef1")
        Me.relationAreaCategoryXRef2 = Me.Relations("AreaCategoryXRef2")
        Me.relationEventArea = Me.Relations("EventArea")
        Me.relationEventCategory = Me.Relations("EventCategory")
        Me.relationAreaCategoryXRef21 = Me.Relations("AreaCategoryXRef21")
        Me.relationRel_49C93BA1_D9AA_41B2 = Me.Relations("Rel_49C93BA1_D9AA_41B2")
        Me.relationRel_E0AB890A_DB76_43B4 = Me.Relations("Rel_E0AB890A_DB76_43B4")
        Me.relationRel_493F68DD_39A8_4FD6 = Me.Relations("Rel_493F68DD_39A8_4FD6")
    End Sub

End Class
