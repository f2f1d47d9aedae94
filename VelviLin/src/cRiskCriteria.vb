' Risk criterion built on dcRiskCriteria that caches its risk area and category objects and keeps
' that cache in line with the ID fields. Reading a record, or setting RiskAreaID or
' RiskCategoryID, drops any cached object whose ID no longer matches. The next property access
' then builds a fresh object and, by default, loads it.
Option Explicit On

Imports ADODB

Public Class cRiskCriteria
    Inherits dcRiskCriteria

    Public Sub New(ByRef dbCn As Connection)

        MyBase.New(dbCn)
    End Sub


    ''' <summary>
    ''' Shadows the base read and returns its status unchanged; the cache check runs whatever that
    ''' status is.
    ''' </summary>
    Public Shadows Function ReadFromDatabase(dbRiskCriteriaID As Long) As dcRiskCriteria.ReadStatus
        Dim rtnStatus As dcRiskCriteria.ReadStatus

        rtnStatus = MyBase.ReadFromDatabase(dbRiskCriteriaID)

        If Not IsNothing(mRiskArea) Then
            If mRiskArea.RiskAreaID <> MyBase.RiskAreaID Then
                mRiskArea = Nothing
            End If
        End If

        If Not IsNothing(mRiskCategory) Then
            If mRiskCategory.RiskCategoryID <> MyBase.RiskCategoryID Then
                mRiskCategory = Nothing
            End If
        End If


        Return rtnStatus
    End Function


    Private mParentContainer As Object
    Public Overloads Property Parent() As Object
        Get
            Return mParentContainer
        End Get
        Set(ByVal Value As Object)
            mParentContainer = Value
        End Set
    End Property

    Private mRiskArea As cRiskArea
    ''' <summary>
    ''' The setter stores any area the caller supplies without comparing it to RiskAreaID; the
    ''' getter loads only when nothing is cached.
    ''' </summary>
    Public Overloads Property RiskArea(Optional ByVal AutoLoadFromDb As Boolean = True) As cRiskArea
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
    ''' <summary>
    ''' Example: if an area with ID 3 is cached, setting 5 drops it and the next RiskArea read loads
    ''' area 5; setting 3 keeps the cached area.
    ''' </summary>
    Public Overloads Property RiskAreaID() As Long
        Get
            Return MyBase.RiskAreaID
        End Get
        Set(Value As Long)
            MyBase.RiskAreaID = Value
            If Not IsNothing(mRiskArea) Then
                If mRiskArea.RiskAreaID <> Value Then
                    mRiskArea = Nothing
                End If
            End If
        End Set
    End Property

    Private mRiskCategory As cRiskCategory
    ''' <summary>
    ''' Read-only, so the cached category changes only through RiskCategoryID or a reload. If
    ''' AutoLoadFromDb is False, an unloaded object is cached.
    ''' </summary>
    Public Overloads ReadOnly Property RiskCategory(Optional ByVal AutoLoadFromDb As Boolean = True) As cRiskCategory
        Get
            If IsNothing(mRiskCategory) Then
                mRiskCategory = New cRiskCategory(dbConnection)
                If AutoLoadFromDb Then mRiskCategory.ReadFromDatabase(RiskCategoryID)
            End If
            Return mRiskCategory
        End Get
    End Property
    Public Overloads Property RiskCategoryID() As Long
        Get
            Return MyBase.RiskCategoryID
        End Get
        Set(Value As Long)
            MyBase.RiskCategoryID = Value
            If Not IsNothing(mRiskCategory) Then
                If mRiskCategory.RiskCategoryID <> Value Then
                    mRiskCategory = Nothing
                End If
            End If
        End Set
    End Property


End Class
