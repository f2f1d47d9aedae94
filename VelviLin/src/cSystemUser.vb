' Answers whether the current user holds a given level of access to a named application feature,
' on top of the user record inherited from dcSystemUser. Privilege is the single entry point. It
' returns True at once in anonymous mode, refuses disabled accounts, maps the feature enum to a
' feature name, and asks FeatureSecurity for the rights bit map. FeatureSecurity keeps a one-entry
' cache keyed by user and feature name. On a miss it runs the query built by
' SqlSecurityFeatureAccessWithUserIDAndFeature over the inherited connection. Allow, Granted and
' Item forward to Privilege unchanged.
Option Strict On

Imports ADODB
Imports System.Management
Public Class cSystemUser
    Inherits dcSystemUser

    ''' <summary>
    ''' One cached answer of FeatureSecurity: the user and feature it belongs to, the UTC time it
    ''' was fetched and the rights bit map returned.
    ''' </summary>
    Public Structure SecurityCache
        Public dbUserID As Long
        Public FeatureName As String
        Public TimeStamp As Date
        Public LastValue As Long
    End Structure

    'dbcontext..
    Private mParentContainer As Object

    ''' <summary>
    ''' Holds only the most recent lookup, so checks that alternate between two features query the
    ''' database on every call.
    ''' </summary>
    Private mFeatureSecurity As SecurityCache
    Private mAnonymousMode As Boolean 'indicates that security checks are
    'disabled due to supervised shutdown. This is enabled when an evaluation is 
    'being performed and disabled when database changes have been posted to the 
    'database...

#Region "dcSystemUser Support"

    ''' <summary>
    ''' Each level's bits include those of the levels below it. Read is bit 0, Write adds bit 1 (3),
    ''' Delete adds bit 2 (7), and Full sets all eight low bits (255). Holding a higher level
    ''' therefore satisfies a check for any lower one.
    ''' </summary>
    Public Enum Rights
        None = 0
        Read = &H1
        Write = &H3
        Delete = &H7
        Full = &HFF
    End Enum

    Private Const SEC_FTR_Configuration As String = "Configuration"
    Private Const SEC_FTR_UserMgmt As String = "UserMgmt"
    Private Const SEC_FTR_FlightRiskConfiguration As String = "FlightRiskConfiguration"
    Private Const SEC_FTR_FlightRiskArea As String = "FlightRiskArea"
    Private Const SEC_FTR_FlightRiskAssessment As String = "FlightRiskAssessment"
    Private Const SEC_FTR_FlightRiskCategory As String = "FlightRiskCategory"
    Private Const SEC_FTR_FlightRiskCriteria As String = "FlightRiskCriteria"
    Private Const SEC_FTR_MaintRiskConfiguration As String = "MaintRiskConfiguration"
    Private Const SEC_FTR_MaintRiskArea As String = "MaintRiskArea"
    Private Const SEC_FTR_MaintRiskAssessment As String = "MaintRiskAssessment"
    Private Const SEC_FTR_MaintRiskCategory As String = "MaintRiskCategory"
    Private Const SEC_FTR_MaintRiskCriteria As String = "MaintRiskCriteria"
    Private Const SEC_FTR_SafetyEvent As String = "SafetyEvent"
    Private Const SEC_FTR_SafetyArea As String = "SafetyArea"
    Private Const SEC_FTR_SafetyCategory As String = "SafetyCategory"
    Private Const SEC_FTR_SafetyAreaCategoryLink As String = "SafetyAreaCategoryLink"
    Private Const SEC_FTR_IEPAudit As String = "IEPAudit"
    Private Const SEC_FTR_IEPArea As String = "IEPArea"
    Private Const SEC_FTR_IEPCategory As String = "IEPCategory"
    Private Const SEC_FTR_IEPAreaCategoryLink As String = "IEPAreaCategoryLink"
    Private Const SEC_FTR_RiskAssessmentReportFooter As String = "RiskAssessmentReportFooter"

    ''' <summary>
    ''' A check passes when every bit of level is set in the stored rights. With stored rights 3
    ''' (Write), level Read gives 3 And 1 = 1, equal to level, so True. Level Delete gives 3 And 7 =
    ''' 3, not 7, so False. Level None passes for any mapped feature because x And 0 = 0.
    ''' </summary>
    Default Public ReadOnly Property Privilege(ByVal SecurityFeature As cSecurityFeature.Feature, ByVal level As Rights) As Boolean
        Get
            'optimize performance. if we are running an evaluation we know that user permission are
            'configured correctly so disable security within the evaluator to improve performance
            If mAnonymousMode Then Return True

            ' Checked before any feature lookup, so a disabled account is refused every level,
            ' while anonymous mode above still returns True for it.
            Dim bDisabled As Boolean = AccountDisabled
            If bDisabled Then Return False

            Select Case SecurityFeature
                Case cSecurityFeature.Feature.Configuration
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_Configuration) And level) = level)
                Case cSecurityFeature.Feature.UserManagement
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_UserMgmt) And level) = level)
                Case cSecurityFeature.Feature.FlightRiskConfiguration
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_FlightRiskConfiguration) And level) = level)
                Case cSecurityFeature.Feature.FlightRiskArea
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_FlightRiskArea) And level) = level)
                Case cSecurityFeature.Feature.FlightRiskAssessment
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_FlightRiskAssessment) And level) = level)
                Case cSecurityFeature.Feature.FlightRiskCategory
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_FlightRiskCategory) And level) = level)
                Case cSecurityFeature.Feature.FlightRiskCriteria
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_FlightRiskCriteria) And level) = level)
                Case cSecurityFeature.Feature.MaintRiskConfiguration
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_MaintRiskConfiguration) And level) = level)
                Case cSecurityFeature.Feature.MaintRiskArea
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_MaintRiskArea) And level) = level)
                Case cSecurityFeature.Feature.MaintRiskAssessment
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_MaintRiskAssessment) And level) = level)
                Case cSecurityFeature.Feature.MaintRiskCategory
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_MaintRiskCategory) And level) = level)
                Case cSecurityFeature.Feature.MaintRiskCriteria
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_MaintRiskCriteria) And level) = level)
                Case cSecurityFeature.Feature.SafetyEvent
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_SafetyEvent) And level) = level)
                Case cSecurityFeature.Feature.SafetyArea
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_SafetyArea) And level) = level)
                Case cSecurityFeature.Feature.SafetyCategory
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_SafetyCategory) And level) = level)
                Case cSecurityFeature.Feature.SafetyAreaCategoryLink
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_SafetyAreaCategoryLink) And level) = level)
                Case cSecurityFeature.Feature.IEPAudit
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_IEPAudit) And level) = level)
                Case cSecurityFeature.Feature.IEPArea
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_IEPArea) And level) = level)
                Case cSecurityFeature.Feature.IEPCategory
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_IEPCategory) And level) = level)
                Case cSecurityFeature.Feature.IEPAreaCategoryLink
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_IEPAreaCategoryLink) And level) = level)
                Case cSecurityFeature.Feature.RiskAssessmentReportFooter
                    Return CBool((Me.FeatureSecurity(UserID, SEC_FTR_RiskAssessmentReportFooter) And level) = level)
                ' Enum values with no mapped feature name grant nothing.
                Case Else
                    Return False
            End Select

        End Get
    End Property

    ''' <summary>
    ''' Names under which callers ask the same question as Privilege.
    ''' </summary>
    Public Function Allow(ByVal SecurityFeature As cSecurityFeature.Feature, ByVal level As Rights) As Boolean
        Return Privilege(SecurityFeature, level)
    End Function
    Public Function Granted(ByVal SecurityFeature As cSecurityFeature.Feature, ByVal level As Rights) As Boolean
        Return Privilege(SecurityFeature, level)
    End Function
    Public Function Item(ByVal SecurityFeature As cSecurityFeature.Feature, ByVal level As Rights) As Boolean
        Return Privilege(SecurityFeature, level)
    End Function

    ''' <summary>
    ''' The SECURITY_MODE values that ask for a password or a domain account.
    ''' </summary>
    Public Enum SecurityType
        Password = 1
        Domain = 2
    End Enum

#End Region

#Region "Cached Security features"

    ''' <summary>
    ''' The cache answers when the same user and feature were looked up and DateDiff with "n" counts
    ''' fewer than 3 minute boundaries since then, in UTC. An entry therefore lives between two and
    ''' three minutes, e.g. one fetched at 10:00:59 expires at 10:03:00. The initial entry never
    ''' matches a real feature name, so the first call always queries. A missing access row or a
    ''' failed query yields 0, meaning no rights, and that 0 is cached like any other result.
    ''' </summary>
    Private Function FeatureSecurity(ByVal userID As Long, ByVal featureName As String) As Long
        'This function tests if the current security mechanism and returns
        'a bit map of the access rights that are assigned for the specified
        'user for the specified method

        If (mFeatureSecurity.dbUserID = userID) And _
            (mFeatureSecurity.FeatureName = featureName) _
             And _
             (DateDiff("n", mFeatureSecurity.TimeStamp, Date.UtcNow) < 3) Then
            'return cached value
            Return mFeatureSecurity.LastValue
        End If

        Dim LastValue As Long = 0
        Dim rs As New Recordset

        Try
            ' At most one row comes back, because the query groups by the single requested feature
            ' name.
            rs.Open(SqlSecurityFeatureAccessWithUserIDAndFeature(userID, featureName), dbConnection, , , -1)

            ' EOF means none of the user's groups has an entry for this feature, so the rights
            ' stay 0.
            If Not (rs.EOF) Then LastValue = CLng(rs.Fields("AccessRights").Value)

        Catch ex As Exception

        End Try

        'update cache
        If (rs.State And ObjectStateEnum.adStateOpen) <> 0 Then rs.Close()
        rs = Nothing
        ' The cache is refreshed on every path that reaches here, including after a swallowed
        ' exception.
        mFeatureSecurity.dbUserID = userID
        mFeatureSecurity.FeatureName = featureName
        mFeatureSecurity.LastValue = LastValue
        mFeatureSecurity.TimeStamp = Date.UtcNow

        Return LastValue
    End Function

#End Region

    ''' <summary>
    ''' Security checks start enabled; AnonymousMode must be set explicitly to bypass them.
    ''' </summary>
    Public Sub New(ByRef dbCn As ADODB.Connection)

        MyBase.New(dbCn)

        mAnonymousMode = False
    End Sub


    Public Function ReadFromDatabase(ByVal dbUserID As Long) As ReadStatus

        Return MyBase.ReadFromDatabase(dbUserID)

    End Function
    ''' <summary>
    ''' Owning container; cSystemUserCollection sets it to itself when a user is added without one.
    ''' </summary>
    Public Property Parent() As Object
        Get
            Return mParentContainer
        End Get
        Set(ByVal Value As Object)
            mParentContainer = Value

        End Set
    End Property
    ''' <summary>
    ''' Friend, so only code in this assembly can switch the checks off. While True, every Privilege
    ''' call returns True, disabled accounts included.
    ''' </summary>
    Friend Property AnonymousMode As Boolean
        Get
            Return mAnonymousMode
        End Get
        Set(value As Boolean)
            mAnonymousMode = value
        End Set
    End Property

    ''' <summary>
    ''' String conversion of a user yields its Name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Name
    End Function

    ''' <summary>
    ''' Overloads re-exposes the base ContactID, reading and writing the inherited value directly.
    ''' </summary>
    Public Overloads Property ContactID() As Long
        Get
            Return MyBase.ContactID
        End Get
        Set(ByVal value As Long)
            MyBase.ContactID = value
        End Set
    End Property

    ''' <summary>
    ''' Builds SQL that returns, as AccessRights, the highest value among the access entries for the
    ''' named feature across all security groups the user belongs to. Single quotes in the feature
    ''' name are doubled so the name stays one string literal. The user ID is a Long and is
    ''' concatenated as digits. Each clause ends with a carriage return so the joined keywords stay
    ''' separated.
    ''' </summary>
    Public Function SqlSecurityFeatureAccessWithUserIDAndFeature(ByVal userID As Long, ByVal featureName As String) As String

        Dim strSql As String

        strSql = "SELECT Max(SecurityGroupAccess.AccessRights) as AccessRights" & vbCr
        strSql = strSql & "FROM SecurityFeature, SecurityGroupMembership, SecurityGroupAccess" & vbCr
        strSql = strSql & "WHERE SecurityGroupMembership.SecurityGroupID = SecurityGroupAccess.SecurityGroupID" & vbCr
        strSql = strSql & "AND SecurityFeature.SecurityFeatureID = SecurityGroupAccess.SecurityFeatureID" & vbCr
        strSql = strSql & "AND SecurityGroupMembership.UserID=" & userID & vbCr
        strSql = strSql & "AND SecurityFeature.Name='" & Replace(featureName, "'", "''") & "'" & vbCr
        strSql = strSql & "GROUP BY SecurityFeature.Name"


        Return strSql

    End Function


End Class
