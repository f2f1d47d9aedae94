' Wraps the base safety-area data class with a parent link and a display name, and keeps a list of
' such areas keyed by SafetyAreaID. The read overload only forwards to the base class.
Imports System.Collections.Generic

Public Class cSafetyArea
  Inherits dcSafetyArea
  Dim mParentContainer As Object

  Public Sub New(ByRef dbCn As ADODB.Connection)
    MyBase.New(dbCn)
  End Sub

  Overloads Function ReadFromDatabase(ByVal dbSafetyAreaID As Long) As dcSafetyArea.ReadStatus
    Dim eRV As dcSafetyArea.ReadStatus

    eRV = MyBase.ReadFromDatabase(dbSafetyAreaID)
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
  ''' Returns Name, so string conversion and display show the area name.
  ''' </summary>
  Public Overrides Function ToString() As String
    Return (Name)
  End Function

End Class

Public Class cSafetyAreaCollection
  Inherits System.Collections.CollectionBase

  Public Sub Add(ByRef Value As cSafetyArea)
    List.Add(Value)
  End Sub

  ''' <summary>
  ''' On a matching SafetyAreaID, the caller's variable is replaced with the stored instance and
  ''' False is returned; unlike the risk criteria collection, no Parent is set.
  ''' </summary>
  Public Function AddUnique(ByRef Value As cSafetyArea) As Boolean
    For Each cItem As cSafetyArea In List
      If cItem.SafetyAreaID = Value.SafetyAreaID Then
        Value = cItem
        Return (False)
      End If
    Next
    Add(Value)
    Return (True)
  End Function

  ''' <summary>
  ''' A Long argument looks up by ID and returns Nothing if absent; an Integer argument selects by
  ''' position.
  ''' </summary>
  Default Public ReadOnly Property Item(ByVal AreaID As Long) As cSafetyArea
    Get
      For Each cItem As cSafetyArea In List
        If cItem.SafetyAreaID = AreaID Then
          Return (cItem)
        End If
      Next cItem
      Return (Nothing)
    End Get
  End Property

  Default Public ReadOnly Property Item(ByVal index As Integer) As cSafetyArea
    Get
      Return CType(List.Item(index), cSafetyArea)
    End Get
  End Property

End Class
