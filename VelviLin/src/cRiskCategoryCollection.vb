' Keeps the risk categories of one risk area, loaded by area ID from the RiskCategory table in
' description order, and saves them item by item. Unlike the detail list, Add does not subscribe
' to item events, so editing a category does not raise the collection's HasChanged. The flag is
' lowered after a load or a fully successful save, and each transition raises ClassDataChanged.
Option Explicit On

Imports ADODB

Public Class cRiskCategoryCollection
    Inherits CollectionBase

    Event ClassDataChanged(ByVal Status As Boolean)
    Friend dbConnection As Connection

    Private bClassDataHasChanged As Boolean

    Sub New(ByRef dbCn As Connection)
        dbConnection = dbCn
    End Sub

    ''' <summary>
    ''' Sets Parent only when it is missing; no duplicate check is made.
    ''' </summary>
    Public Sub Add(ByRef Value As cRiskCategory)
        If IsNothing(Value.Parent) Then Value.Parent = Me
        List.Add(Value)
    End Sub

    ''' <summary>
    ''' On a matching RiskCategoryID, the caller's variable is replaced by the stored object and
    ''' False is returned. Parent is set even on a rejected object, because it is assigned before
    ''' the search.
    ''' </summary>
    Public Function AddUnique(ByRef Value As cRiskCategory) As Boolean
        If IsNothing(Value.Parent) Then Value.Parent = Me

        For Each obj As cRiskCategory In List
            If obj.RiskCategoryID = Value.RiskCategoryID Then
                Value = obj
                Return False
            End If
        Next

        Call Add(Value)
        Return True
    End Function

    ''' <summary>
    ''' A Long argument selects this ID lookup, which returns Nothing when the ID is absent; an
    ''' Integer argument selects the positional form below.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal dbRiskCategoryID As Long) As cRiskCategory
        Get
            For Each obj As cRiskCategory In List
                If obj.RiskCategoryID = dbRiskCategoryID Then
                    Return obj
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Positional access; an index outside 0 to Count-1 throws from the underlying list.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As cRiskCategory
        Get
            Return CType(List(index), cRiskCategory)
        End Get
    End Property
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(bClassDataHasChanged)
    End Sub

    ''' <summary>
    ''' And keeps saving after a failure. Unlike the detail list, this does not force the flag of
    ''' each item. The collection flag is cleared only when every save succeeded.
    ''' </summary>
    Function SaveToDatabase() As Boolean

        Dim res As Boolean = True

        Try
            For Each obj As cRiskCategory In List

                res = res And obj.SaveToDatabase
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
            res = False
        End Try

        If res Then HasChanged = False

        Return res
    End Function

    ''' <summary>
    ''' Clears the list first, then adds one category for each row. It returns True only when at
    ''' least one row was read. HasChanged is lowered at the end even after an exception, and
    ''' categories added before a failure stay in the list.
    ''' </summary>
    Public Function ReadFromDatabase(ByVal dbRiskAreaID As Long) As Boolean

        ' Deklarasjoner
        Dim rsData As New Recordset
        Dim CurrentTime As Date
        ' Starter
        Dim RiskCategory As cRiskCategory
        Dim rtnStatus As Boolean

        Try
            Clear()

            rsData.LockType = LockTypeEnum.adLockOptimistic
            rsData.Open(SqlSELRiskCategory(dbRiskAreaID), dbConnection)

            ' One timestamp is shared by all setters during this load.
            CurrentTime = Now
            Do While Not rsData.EOF

                RiskCategory = New cRiskCategory(dbConnection)

                RiskCategory.RiskCategoryID(CurrentTime) = rsData.Fields("RiskCategoryID").Value

                RiskCategory.RiskAreaID(CurrentTime) = rsData.Fields("RiskAreaID").Value

                RiskCategory.Description(CurrentTime) = rsData.Fields("Description").Value

                ' Turns the stored value into a plain True or False before it reaches the setter.
                If rsData.Fields("Inactive").Value = True Then
                    RiskCategory.Inactive(CurrentTime) = True
                Else
                    RiskCategory.Inactive(CurrentTime) = False
                End If

                rtnStatus = True

                Call Add(RiskCategory)

                ' Get next row
                rsData.MoveNext()
            Loop

            rsData.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        rsData = Nothing

        HasChanged = False
        Return rtnStatus
    End Function
    Public Overridable Property HasChanged() As Boolean
        Get
            Return bClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            If bClassDataHasChanged <> Value Then
                bClassDataHasChanged = Value
                Call CauseClassDataChangedEvent()
            End If
        End Set
    End Property

    ''' <summary>
    ''' For dbRiskAreaID 3 the filter reads WHERE RiskCategory.RiskAreaID=3, and the results are
    ''' ordered by description.
    ''' </summary>
    Private Function SqlSELRiskCategory(dbRiskAreaID As Long) As String

        Dim strSQL As String

        strSQL = "SELECT " & vbNewLine
        strSQL = strSQL & "RiskCategoryID," & vbNewLine
        strSQL = strSQL & "RiskAreaID," & vbNewLine
        strSQL = strSQL & "Description," & vbNewLine
        strSQL = strSQL & "Inactive" & vbNewLine
        strSQL = strSQL & "FROM RiskCategory" & vbNewLine
        strSQL = strSQL & "WHERE RiskCategory.RiskAreaID=" & dbRiskAreaID & vbNewLine
        strSQL = strSQL & "ORDER BY RiskCategory.Description" & vbNewLine

        Return strSQL
    End Function

End Class
