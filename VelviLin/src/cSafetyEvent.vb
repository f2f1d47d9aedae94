' Extends the base safety-event data class with typed severity and likelihood values and lazily
' loaded related area and category objects. The area and category are cached on first access. Each
' is dropped whenever its ID changes, through the ID setters or after ReadFromDatabase, so the
' next access rebuilds it from the current ID. Severity and likelihood map the base class's stored
' numbers onto the two enums.
Option Strict On


Public Class cSafetyEvent
  Inherits dcSafetyEvent

  ''' <summary>
  ''' Stored values 1 to 5 map to CategoryA through CategoryE; 0 is Unknown.
  ''' </summary>
  Enum eEventSeverity
    CategoryA = 1
    CategoryB = 2
    CategoryC = 3
    CategoryD = 4
    CategoryE = 5
    Unknown = 0
  End Enum

  ''' <summary>
  ''' Runs from 0 for ExtreamlyRare to 5 for High, with -1 kept for Unknown.
  ''' </summary>
  Enum eEventLikelihood
    Unknown = (-1)
    High = 5
    Medium = 4
    Low = 3
    Rare = 2
    VeryRare = 1
    ExtreamlyRare = 0
  End Enum
  Dim mParentContainer As Object
  Dim mSafetyArea As cSafetyArea
  Dim mSafetyCategory As cSafetyCategory

  Public Sub New(ByRef dbCn As ADODB.Connection)
    MyBase.New(dbCn)
  End Sub

  ''' <summary>
  ''' The base read runs first so the ID comparisons use the freshly loaded IDs; caches that still
  ''' match are kept.
  ''' </summary>
  Overloads Function ReadFromDatabase(ByVal dbSafetyEventID As Long) As dcSafetyEvent.ReadStatus
    Dim eRV As dcSafetyEvent.ReadStatus

    eRV = MyBase.ReadFromDatabase(dbSafetyEventID)
    If IsNothing(mSafetyArea) = False Then
      If mSafetyArea.SafetyAreaID <> MyBase.SafetyAreaID Then
        mSafetyArea = Nothing
      End If
    End If
    If IsNothing(mSafetyCategory) = False Then
      If mSafetyCategory.SafetyCategoryID <> MyBase.SafetyCategoryID Then
        mSafetyCategory = Nothing
      End If
    End If
    Return (eRV)
  End Function

  Public Property Parent() As Object
    Get
      Return mParentContainer
    End Get
    Set(ByVal value As Object)
      mParentContainer = value
    End Set
  End Property

  ''' <summary>
  ''' Loading happens only when the cache is created. After a first call with AutoLoadFromDb False,
  ''' later calls return the same unloaded object.
  ''' </summary>
  Overloads ReadOnly Property SafetyArea(Optional ByVal AutoLoadFromDb As Boolean = True) As cSafetyArea
    Get
      If IsNothing(mSafetyArea) Then
        mSafetyArea = New cSafetyArea(dbConnection)
        If AutoLoadFromDb = True Then
          mSafetyArea.ReadFromDatabase(SafetyAreaID)
        End If
      End If
      Return mSafetyArea
    End Get
  End Property

  Overloads Property SafetyAreaID() As Long
    Get
      Return MyBase.SafetyAreaID
    End Get
    Set(ByVal Value As Long)
      ' Writes the base ID first, then drops the cached area only if its ID differs, so setting
      ' the same ID keeps it.
      MyBase.SafetyAreaID = Value
      If IsNothing(mSafetyArea) = False Then
        If mSafetyArea.SafetyAreaID <> Value Then
          mSafetyArea = Nothing
        End If
      End If
    End Set
  End Property

  ''' <summary>
  ''' Same lazy caching as SafetyArea: the category is loaded only on the call that creates it.
  ''' </summary>
  Overloads ReadOnly Property SafetyCategory(Optional ByVal AutoLoadFromDb As Boolean = True) As cSafetyCategory
    Get
      If IsNothing(mSafetyCategory) Then
        mSafetyCategory = New cSafetyCategory(dbConnection)
        If AutoLoadFromDb = True Then
          mSafetyCategory.ReadFromDatabase(SafetyCategoryID)
        End If
      End If
      Return mSafetyCategory
    End Get
  End Property

  Overloads Property SafetyCategoryID() As Long
    Get
      Return MyBase.SafetyCategoryID
    End Get
    Set(ByVal Value As Long)
      MyBase.SafetyCategoryID = Value
      If IsNothing(mSafetyCategory) = False Then
        If mSafetyCategory.SafetyCategoryID <> Value Then
          mSafetyCategory = Nothing
        End If
      End If
    End Set
  End Property

  ''' <summary>
  ''' Any stored number outside 0 to 5 reads as Unknown. Setting Unknown stores -1, which also reads
  ''' back as Unknown.
  ''' </summary>
  Overloads Property Likelihood() As cSafetyEvent.eEventLikelihood
    Get
      If MyBase.Likelihood = 0 Then
        Return (eEventLikelihood.ExtreamlyRare)
      ElseIf MyBase.Likelihood = 1 Then
        Return (eEventLikelihood.VeryRare)
      ElseIf MyBase.Likelihood = 2 Then
        Return (eEventLikelihood.Rare)
      ElseIf MyBase.Likelihood = 3 Then
        Return (eEventLikelihood.Low)
      ElseIf MyBase.Likelihood = 4 Then
        Return (eEventLikelihood.Medium)
      ElseIf MyBase.Likelihood = 5 Then
        Return (eEventLikelihood.High)
      Else
        Return (eEventLikelihood.Unknown)
      End If
    End Get
    Set(ByVal value As cSafetyEvent.eEventLikelihood)
      MyBase.Likelihood = Int(value)
    End Set
  End Property

  Overloads Property Severity() As cSafetyEvent.eEventSeverity
    Get
      ' Left at the enum default 0, which is Unknown, when no branch matches; a stored 7, for
      ' example, reads as Unknown.
      Dim eRV As eEventSeverity

      If MyBase.Severity = 0 Then
        eRV = eEventSeverity.Unknown
      ElseIf MyBase.Severity = 1 Then
        eRV = eEventSeverity.CategoryA
      ElseIf MyBase.Severity = 2 Then
        eRV = eEventSeverity.CategoryB
      ElseIf MyBase.Severity = 3 Then
        eRV = eEventSeverity.CategoryC
      ElseIf MyBase.Severity = 4 Then
        eRV = eEventSeverity.CategoryD
      ElseIf MyBase.Severity = 5 Then
        eRV = eEventSeverity.CategoryE
      Else
      End If
      Return (eRV)
    End Get
    Set(ByVal value As cSafetyEvent.eEventSeverity)
      MyBase.Severity = Int(value)
    End Set
  End Property


End Class
