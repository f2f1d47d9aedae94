''' <summary>
''' Safety category with a loose Parent reference. ToString returns Name so the object can be
''' listed directly in Windows Forms controls.
''' </summary>
Public Class cSafetyCategory
  Inherits dcSafetyCategory
  Dim mParentContainer As Object

  Public Sub New(ByRef dbCn As ADODB.Connection)
    MyBase.New(dbCn)
  End Sub

  Public Property Parent() As Object
    Get
      Return mParentContainer
    End Get
    Set(ByVal value As Object)
      mParentContainer = value
    End Set
  End Property

  Public Overrides Function ToString() As String
    Return (Name)
  End Function

End Class

''' <summary>
''' The categories listed for one area, bound to list and combo boxes.
''' </summary>
Public Class cAreaCategoryCollection
  Inherits System.Collections.CollectionBase

  Public Sub Add(ByRef Value As cSafetyCategory)
    List.Add(Value)
  End Sub

  ''' <summary>
  ''' On a duplicate SafetyCategoryID the caller's reference is replaced by the held item and False
  ''' is returned.
  ''' </summary>
  Public Function AddUnique(ByRef Value As cSafetyCategory) As Boolean
    For Each cItem As cSafetyCategory In List
      If cItem.SafetyCategoryID = Value.SafetyCategoryID Then
        Value = cItem
        Return (False)
      End If
    Next
    Add(Value)
    Return (True)
  End Function

  Default Public ReadOnly Property Item(ByVal index As Integer) As cSafetyCategory
    Get
      Return CType(List.Item(index), cSafetyCategory)
    End Get
  End Property

End Class
