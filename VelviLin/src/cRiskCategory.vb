' Risk category record built on dcRiskCategory, adding a Boolean read result, a free parent
' reference and a lazily created risk area.
Option Explicit On

Imports ADODB

Public Class cRiskCategory
    Inherits dcRiskCategory

    Public Sub New(ByRef dbCn As Connection)

        MyBase.New(dbCn)
    End Sub

    Public Function ReadFromDatabase(ByVal dbRiskCategoryID As Long) As Boolean
        Dim rtnStatus As Boolean

        ' Any non-zero result from the base read counts as success.
        If MyBase.ReadFromDatabase(dbRiskCategoryID) <> 0 Then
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
    ''' The area is cached on first access and never refreshed. If the first call passes False, the
    ''' empty unloaded area stays cached, and later calls with True do not load it.
    ''' </summary>
    Public ReadOnly Property RiskArea(Optional ByVal AutoLoadFromDb As Boolean = True) As cRiskArea
        Get
            If IsNothing(mRiskArea) Then
                mRiskArea = New cRiskArea(dbConnection)
                If AutoLoadFromDb Then mRiskArea.ReadFromDatabase(RiskAreaID)
            End If
            Return mRiskArea
        End Get
    End Property


End Class
