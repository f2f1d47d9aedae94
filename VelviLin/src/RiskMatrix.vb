' Holds risk criteria objects in a list and loads or saves them through a shared ADO connection. A
' caller builds the collection with a connection and fills it with ReadFromDatabase for either one
' risk category or one risk area. It later calls SaveToDatabase, which hands off to each item's
' own save. Both reads and saves end by clearing the changed flag, so ClassDataChanged fires only
' when that flag actually flips. The second class keeps an earlier form of the same collection: it
' loads rows for a category ID and copies each field itself instead of letting the item read the
' recordset.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Collections.Generic

Public Class cRiskCriteriaCollection
  Inherits System.Collections.CollectionBase
  ''' <summary>
  ''' Passed to every criteria object created during a read, so items save through the same
  ''' connection as the collection.
  ''' </summary>
  Friend dbConnection As ADODB.Connection
  Private bClassDataHasChanged As Boolean

  ''' <summary>
  ''' Declared with a ByRef flag so a handler can set Cancel and the raiser sees the change after
  ''' RaiseEvent returns.
  ''' </summary>
  Public Event LastUpdatedMissmatch(ByRef Cancel As Boolean)

  Public Event ClassDataChanged(ByVal Status As Boolean)

  Public Sub New(ByRef dbCn As ADODB.Connection)
    MyBase.New()
    dbConnection = dbCn
  End Sub

  Private Sub CauseLastUpdatedMissmatchEvent(ByRef CancelUpdate As Boolean)
    RaiseEvent LastUpdatedMissmatch(CancelUpdate)
  End Sub

  ''' <summary>
  ''' Claims the item only when it has no Parent yet; an item already owned elsewhere keeps its
  ''' Parent but is still added.
  ''' </summary>
  Public Sub Add(ByRef Value As cRiskCriteria)
    If IsNothing(Value.Parent) Then Value.Parent = Me
    List.Add(Value)
  End Sub

  ''' <summary>
  ''' Matches by RiskCriteriaID with a linear scan. On a match, the caller's variable is replaced
  ''' through ByRef with the stored instance and False is returned. Otherwise the item is added and
  ''' True is returned. Parent is assigned before the search, so a rejected Value also points to
  ''' this collection.
  ''' </summary>
  Public Function AddUnique(ByRef Value As cRiskCriteria) As Boolean
    If IsNothing(Value.Parent) Then Value.Parent = Me
    For Each cItem As cRiskCriteria In List
      If cItem.RiskCriteriaID = Value.RiskCriteriaID Then
        Value = cItem
        Return (False)
      End If
    Next
    Add(Value)
    Return (True)
  End Function

  ''' <summary>
  ''' Overloaded with the index form. A Long argument selects this ID lookup and an Integer selects
  ''' position, so Item(3L) finds the criterion whose ID is 3 while Item(3) returns the fourth
  ''' element. Returns Nothing when no ID matches.
  ''' </summary>
  Default Public ReadOnly Property Item(ByVal dbRiskCriteriaID As Long) As cRiskCriteria
    Get
      For Each cItem As cRiskCriteria In List
        If cItem.RiskCriteriaID = dbRiskCriteriaID Then
          Return (cItem)
        End If
      Next cItem
      Return (Nothing)
    End Get
  End Property

  ''' <summary>
  ''' An out-of-range index throws from the underlying list rather than returning Nothing.
  ''' </summary>
  Default Public ReadOnly Property Item(ByVal index As Integer) As cRiskCriteria
    Get
      Return CType(List.Item(index), cRiskCriteria)
    End Get
  End Property

  Private Sub CauseClassDataChangedEvent()
    RaiseEvent ClassDataChanged(bClassDataHasChanged)
  End Sub

  ''' <summary>
  ''' VB's And does not short-circuit, so every item is saved even after one fails: results True,
  ''' False, True give False. An exception stops the loop at that item, and HasChanged is cleared in
  ''' both cases.
  ''' </summary>
  Public Function SaveToDatabase() As Boolean
    Dim bSavedOK As Boolean = True
    Try
      For Each cItem As cRiskCriteria In List
        bSavedOK = bSavedOK And cItem.SaveToDatabase
      Next cItem
    Catch exErr As Exception
      MsgBox(exErr.Message)
      bSavedOK = False
    End Try
    HasChanged = False
    Return (bSavedOK)
  End Function

  ''' <summary>
  ''' Replaces the contents with one category's criteria, active and inactive alike. Returns True
  ''' only when every row was read. On an exception the result stays at its default False, the
  ''' recordset is closed if open, and the error is shown in a message box.
  ''' </summary>
  Public Function ReadFromDatabase(ByRef Category As cRiskCategory) As Boolean
    Dim dtmStarted As Date
    Dim rsRiskCriteria As New ADODB.Recordset
    Dim cItem As cRiskCriteria

    Try
      Me.Clear()
      rsRiskCriteria.LockType = ADODB.LockTypeEnum.adLockOptimistic
      rsRiskCriteria.Open(SqlSELRiskCriteria(Category), dbConnection)
      dtmStarted = Now()
      Do While rsRiskCriteria.EOF = False
        ' Each row gets a fresh object bound to this connection; ReadFromADORecordset fills it
        ' from the current row, and Add then sets its Parent to this collection.
        cItem = New cRiskCriteria(dbConnection)
        cItem.ReadFromADORecordset(rsRiskCriteria)

        Me.Add(cItem)
        rsRiskCriteria.MoveNext()
      Loop
      ReadFromDatabase = True
      rsRiskCriteria.Close()
    Catch exErr As Exception
      If rsRiskCriteria.State = ADODB.ObjectStateEnum.adStateOpen Then rsRiskCriteria.Close()
      MsgBox(exErr.Message)
    End Try
    rsRiskCriteria = Nothing
    ' Runs after success or failure, so a freshly loaded collection reports no pending changes.
    HasChanged = False
  End Function

  ''' <summary>
  ''' Same flow as the category overload, but the query excludes inactive criteria and each item's
  ''' RiskArea is set to the passed object after reading.
  ''' </summary>
  Public Function ReadFromDatabase(ByRef Area As cRiskArea) As Boolean
    Dim dtmStarted As Date
    Dim rsRiskCriteria As New ADODB.Recordset
    Dim cItem As cRiskCriteria

    Try
      Me.Clear()
      rsRiskCriteria.LockType = ADODB.LockTypeEnum.adLockOptimistic
      rsRiskCriteria.Open(SqlSELRiskCriteria(Area, False), dbConnection)
      dtmStarted = Now()
      Do While rsRiskCriteria.EOF = False
        cItem = New cRiskCriteria(dbConnection)
        cItem.ReadFromADORecordset(rsRiskCriteria)
        cItem.RiskArea = Area

        Me.Add(cItem)
        rsRiskCriteria.MoveNext()
      Loop
      ReadFromDatabase = True
      rsRiskCriteria.Close()
    Catch exErr As Exception
      MsgBox(exErr.Message)
    End Try
    rsRiskCriteria = Nothing
    HasChanged = False
  End Function

  ''' <summary>
  ''' The setter returns early when the value is unchanged, so ClassDataChanged is raised only on a
  ''' real transition and carries the new value.
  ''' </summary>
  Public Overridable Property HasChanged() As Boolean
    Get
      HasChanged = bClassDataHasChanged
    End Get
    Set(ByVal Value As Boolean)
      If bClassDataHasChanged = Value Then Exit Property
      bClassDataHasChanged = Value
      CauseClassDataChangedEvent()
    End Set
  End Property


  ''' <summary>
  ''' Builds the query with the category ID concatenated in. RiskCategory is joined only to sort by
  ''' category description, then ViewOrder, then criterion description.
  ''' </summary>
  Private Function SqlSELRiskCriteria(ByRef Category As cRiskCategory) As String
    Dim strSQL As String
    strSQL = "SELECT " & vbNewLine
    strSQL += "RiskCriteria.RiskCriteriaID," & vbNewLine
    strSQL += "RiskCriteria.RiskAreaID," & vbNewLine
    strSQL += "RiskCriteria.RiskCategoryID," & vbNewLine
    strSQL += "RiskCriteria.Description," & vbNewLine
    strSQL += "RiskCriteria.Inactive," & vbNewLine
    strSQL += "RiskCriteria.ViewOrder," & vbNewLine
    strSQL += "RiskCriteria.Weight," & vbNewLine
    strSQL += "RiskCriteria.Help" & vbNewLine
    strSQL += "FROM RiskCriteria, RiskCategory" & vbNewLine
    strSQL += "WHERE RiskCriteria.RiskCategoryID=" & Category.RiskCategoryID & vbNewLine
    strSQL += " AND RiskCriteria.RiskCategoryID=RiskCategory.RiskCategoryID" & vbNewLine
    strSQL += "ORDER BY RiskCategory.Description, RiskCriteria.ViewOrder, RiskCriteria.Description" & vbNewLine
    Return strSQL
  End Function

  ''' <summary>
  ''' When IncludeInactive is False, an extra AND clause keeps only active rows;
  ''' ReadFromDatabase(Area) always passes False.
  ''' </summary>
  Private Function SqlSELRiskCriteria(ByRef Area As cRiskArea, ByVal IncludeInactive As Boolean) As String
    Dim strSQL As String
    strSQL = "SELECT " & vbNewLine
    strSQL += "RiskCriteria.RiskCriteriaID," & vbNewLine
    strSQL += "RiskCriteria.RiskAreaID," & vbNewLine
    strSQL += "RiskCriteria.RiskCategoryID," & vbNewLine
    strSQL += "RiskCriteria.Description," & vbNewLine
    strSQL += "RiskCriteria.Inactive," & vbNewLine
    strSQL += "RiskCriteria.ViewOrder," & vbNewLine
    strSQL += "RiskCriteria.Weight," & vbNewLine
    strSQL += "RiskCriteria.Help" & vbNewLine
    strSQL += "FROM RiskCriteria, RiskCategory" & vbNewLine
    strSQL += "WHERE RiskCriteria.RiskAreaID=" & Area.RiskAreaID & vbNewLine
    strSQL += " AND RiskCriteria.RiskCategoryID=RiskCategory.RiskCategoryID" & vbNewLine
    If IncludeInactive = False Then strSQL += "AND RiskCriteria.Inactive=False" & vbNewLine
    strSQL += "ORDER BY RiskCategory.Description, RiskCriteria.ViewOrder, RiskCriteria.Description" & vbNewLine
    Return strSQL
  End Function

End Class

''' <summary>
''' Same members as the class above except the read path, which takes a category ID and copies
''' fields itself.
''' </summary>
Public Class cRiskCriteriaCollectionOLD
  Inherits System.Collections.CollectionBase
  Friend dbConnection As ADODB.Connection
  Private bClassDataHasChanged As Boolean

  Public Event LastUpdatedMissmatch(ByRef Cancel As Boolean)

  Public Event ClassDataChanged(ByVal Status As Boolean)

  Public Sub New(ByRef dbCn As ADODB.Connection)
    MyBase.New()
    dbConnection = dbCn
  End Sub

  Private Sub CauseLastUpdatedMissmatchEvent(ByRef CancelUpdate As Boolean)
    RaiseEvent LastUpdatedMissmatch(CancelUpdate)
  End Sub

  Public Sub Add(ByRef Value As cRiskCriteria)
    If IsNothing(Value.Parent) Then Value.Parent = Me
    List.Add(Value)
  End Sub

  Public Function AddUnique(ByRef Value As cRiskCriteria) As Boolean
    If IsNothing(Value.Parent) Then Value.Parent = Me
    For Each cItem As cRiskCriteria In List
      If cItem.RiskCriteriaID = Value.RiskCriteriaID Then
        Value = cItem
        Return (False)
      End If
    Next
    Add(Value)
    Return (True)
  End Function

  Default Public ReadOnly Property Item(ByVal dbRiskCriteriaID As Long) As cRiskCriteria
    Get
      For Each cItem As cRiskCriteria In List
        If cItem.RiskCriteriaID = dbRiskCriteriaID Then
          Return (cItem)
        End If
      Next cItem
      Return (Nothing)
    End Get
  End Property

  Default Public ReadOnly Property Item(ByVal index As Integer) As cRiskCriteria
    Get
      Return CType(List.Item(index), cRiskCriteria)
    End Get
  End Property

  Private Sub CauseClassDataChangedEvent()
    RaiseEvent ClassDataChanged(bClassDataHasChanged)
  End Sub

  Public Function SaveToDatabase() As Boolean
    Dim bSavedOK As Boolean = True
    Try
      For Each cItem As cRiskCriteria In List
        bSavedOK = bSavedOK And cItem.SaveToDatabase
      Next cItem
    Catch exErr As Exception
      MsgBox(exErr.Message)
      bSavedOK = False
    End Try
    HasChanged = False
    Return (bSavedOK)
  End Function

  ''' <summary>
  ''' Each setter is called with dtmStarted, the time the recordset opened, as its property
  ''' argument. The result is set True inside the loop, so a category with no rows returns False,
  ''' unlike the newer overloads.
  ''' </summary>
  Public Function ReadFromDatabase(ByVal dbRiskCategoryID As Long) As Boolean
    Dim dtmStarted As Date
    Dim rsRiskCriteria As New ADODB.Recordset
    Dim cItem As cRiskCriteria

    Try
      Me.Clear()
      rsRiskCriteria.LockType = ADODB.LockTypeEnum.adLockOptimistic
      rsRiskCriteria.Open(SqlSELRiskCriteria(dbRiskCategoryID), dbConnection)
      dtmStarted = Now()
      Do While rsRiskCriteria.EOF = False
        cItem = New cRiskCriteria(dbConnection)
        cItem.RiskCriteriaID(dtmStarted) = rsRiskCriteria.Fields("RiskCriteriaID").Value

        cItem.RiskAreaID(dtmStarted) = rsRiskCriteria.Fields("RiskAreaID").Value
        cItem.RiskCategoryID(dtmStarted) = rsRiskCriteria.Fields("RiskCategoryID").Value
        cItem.Description(dtmStarted) = rsRiskCriteria.Fields("Description").Value
        ' Normalises the Inactive field to a strict Boolean.
        If rsRiskCriteria.Fields("Inactive").Value = True Then
          cItem.Inactive(dtmStarted) = True
        Else
          cItem.Inactive(dtmStarted) = False
        End If
        cItem.ViewOrder(dtmStarted) = rsRiskCriteria.Fields("ViewOrder").Value
        cItem.Weight(dtmStarted) = rsRiskCriteria.Fields("Weight").Value
        ' A null Help column becomes an empty string.
        If IsDBNull(rsRiskCriteria.Fields("Help").Value) = False Then
          cItem.Help(dtmStarted) = rsRiskCriteria.Fields("Help").Value
        Else
          cItem.Help(dtmStarted) = ""
        End If

        ReadFromDatabase = True
        Me.Add(cItem)
        rsRiskCriteria.MoveNext()
      Loop
      rsRiskCriteria.Close()
    Catch exErr As Exception
      MsgBox(exErr.Message)
    End Try
    rsRiskCriteria = Nothing
    HasChanged = False
  End Function

  Public Overridable Property HasChanged() As Boolean
    Get
      HasChanged = bClassDataHasChanged
    End Get
    Set(ByVal Value As Boolean)
      If bClassDataHasChanged = Value Then Exit Property
      bClassDataHasChanged = Value
      CauseClassDataChangedEvent()
    End Set
  End Property


  ''' <summary>
  ''' Selects from RiskCriteria only, with no join or ORDER BY, so rows come back in whatever order
  ''' the database returns.
  ''' </summary>
  Private Function SqlSELRiskCriteria(ByVal dbRiskCategoryID As Long) As String
    Dim strSQL As String
    strSQL = "SELECT " & vbNewLine
    strSQL += "RiskCriteriaID," & vbNewLine
    strSQL += "RiskAreaID," & vbNewLine
    strSQL += "RiskCategoryID," & vbNewLine
    strSQL += "Description," & vbNewLine
    strSQL += "Inactive," & vbNewLine
    strSQL += "ViewOrder," & vbNewLine
    strSQL += "Weight," & vbNewLine
    strSQL += "Help" & vbNewLine
    strSQL += "FROM RiskCriteria" & vbNewLine
    strSQL += "WHERE RiskCriteria.RiskCategoryID=" & dbRiskCategoryID & vbNewLine
    Return strSQL
  End Function
End Class
