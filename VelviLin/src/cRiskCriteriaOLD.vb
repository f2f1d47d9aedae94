' Risk criterion built on dcRiskCriteria, with a Boolean read result, a parent reference and
' lazily cached risk area and category objects. Unlike cRiskCriteria, nothing here drops those
' cached objects. After a reload with different IDs they still describe the earlier area and
' category.
Option Explicit On

Imports ADODB

Public Class cRiskCriteriaOLD
    Inherits dcRiskCriteria

    Public Sub New(ByRef dbCn As Connection)

        MyBase.New(dbCn)
    End Sub

    Public Function ReadFromDatabase(ByVal dbRiskCriteriaID As Long) As Boolean
        Dim rtnStatus As Boolean

        ' Any non-zero base read status counts as success.
        If MyBase.ReadFromDatabase(dbRiskCriteriaID) <> 0 Then
            rtnStatus = True
        End If

        Return rtnStatus
    End Function


    Private mParentContainer As Object
    Public Property Parent() As Object
        Get
            Return mParentContainer
        End Get
        Set(ByVal Value As Object)
            mParentContainer = Value
        End Set
    End Property

    Private mRiskArea As cRiskArea
    ''' <summary>
    ''' Shadows the base RiskArea; the setter stores any area without comparing it to RiskAreaID.
    ''' </summary>
    Public Shadows Property RiskArea(Optional ByVal AutoLoadFromDb As Boolean = True) As cRiskArea
        Get
            If IsNothing(mRiskArea) Then
                mRiskArea = New cRiskArea(dbConnection)
                If AutoLoadFromDb Then mRiskArea.ReadFromDatabase(RiskAreaID)
            End If
            Return mRiskArea
        End Get
        Set(Value As cRiskArea)
            mRiskArea = Value
        End Set
    End Property

    Private mRiskCategory As cRiskCategory
    Public ReadOnly Property RiskCategory(Optional ByVal AutoLoadFromDb As Boolean = True) As cRiskCategory
        Get
            If IsNothing(mRiskCategory) Then
                mRiskCategory = New cRiskCategory(dbConnection)
                If AutoLoadFromDb Then mRiskCategory.ReadFromDatabase(RiskCategoryID)
            End If
            Return mRiskCategory
        End Get
    End Property
End Class
