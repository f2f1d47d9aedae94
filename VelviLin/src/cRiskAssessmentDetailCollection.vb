' Holds the detail lines of one risk assessment. It loads them with ADODB from the
' RiskAssessmentDetail table, joined to criteria and categories, and saves or deletes them line by
' line. A load clears the list, builds a cRiskAssessmentDetail for each row and adds it through
' Add, which sets the line's parent and subscribes to its change event. When an assessment object
' is read and has no stored lines, a fresh set is built from the criteria of its risk area. One
' HasChanged flag is raised by any line change and lowered after a load or a fully successful
' save, and ClassDataChanged announces each real transition.
Option Explicit On


Imports ADODB

Public Class cRiskAssessmentDetailCollection
    Inherits CollectionBase

    Event ClassDataChanged(ByVal status As Boolean)
    ''' <summary>
    ''' Shared with every line built here and with mCriteria, so all of them read and write through
    ''' the same connection.
    ''' </summary>
    Friend dbConnection As Connection

    Private mClassDataHasChanged As Boolean
    ''' <summary>
    ''' Used by DefaultWithCriteria, which reloads it for the assessment's risk area on each call.
    ''' </summary>
    Private mCriteria As cRiskCriteriaCollection

    Sub New(ByRef dbCn As Connection)
        dbConnection = dbCn
        mCriteria = New cRiskCriteriaCollection(dbCn)
    End Sub

    ''' <summary>
    ''' Sets Parent only when the line has none, so a line that already has an owner keeps it.
    ''' Assigning mTmp wires the Handles clause to this line. AddHandler adds a subscription that
    ''' stays on the line after mTmp moves to a later one, so changes from every added line reach
    ''' mTmp_ClassDataChanged. Add itself makes no duplicate check.
    ''' </summary>
    Public Sub Add(ByRef Value As cRiskAssessmentDetail)
        If IsNothing(Value.Parent) Then Value.Parent = Me
        mTmp = Value
        AddHandler mTmp.ClassDataChanged, AddressOf mTmp_ClassDataChanged
        List.Add(Value)
    End Sub

    ''' <summary>
    ''' Matches on RiskAssessmentDetailID. On a match the caller's variable is replaced by the
    ''' stored line and False is returned. For example, if a stored line has ID 7 and a new object
    ''' also has ID 7, the caller ends up holding the stored line. Parent is set before the check,
    ''' so even a rejected object gets this collection as its parent.
    ''' </summary>
    Public Function AddUnique(ByRef Value As cRiskAssessmentDetail) As Boolean
        If IsNothing(Value.Parent) Then Value.Parent = Me

        For Each obj As cRiskAssessmentDetail In List
            If obj.RiskAssessmentDetailID = Value.RiskAssessmentDetailID Then
                Value = obj
                Return False
            End If
        Next

        Call Add(Value)
        Return True
    End Function

    ''' <summary>
    ''' Returns the first line whose RiskCriteriaID matches, or Nothing if none does; after a load,
    ''' list order is the SQL order.
    ''' </summary>
    Public ReadOnly Property ItemWithCriteriaID(ByVal dbRiskCriteriaID As Long) As cRiskAssessmentDetail
        Get
            For Each obj As cRiskAssessmentDetail In List
                If obj.RiskCriteriaID = dbRiskCriteriaID Then
                    Return obj
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Looks up a line by database ID and returns Nothing when it is absent. A Long argument
    ''' selects this form, while an Integer argument, including an unsuffixed literal such as 5,
    ''' selects the positional form below.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal dbRiskAssessmentDetailID As Long) As cRiskAssessmentDetail
        Get
            For Each obj As cRiskAssessmentDetail In List
                If obj.RiskAssessmentDetailID = dbRiskAssessmentDetailID Then
                    Return obj
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Positional access; an index outside 0 to Count-1 throws from the underlying list.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As cRiskAssessmentDetail
        Get
            Return CType(List(index), cRiskAssessmentDetail)
        End Get
    End Property
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    ''' <summary>
    ''' Points at the most recently added line; Add explains how subscriptions are kept.
    ''' </summary>
    Private WithEvents mTmp As cRiskAssessmentDetail

    ''' <summary>
    ''' This handler can only raise the collection flag: once it is True, a line reporting False
    ''' does not clear it. Only a load or a full save lowers it.
    ''' </summary>
    Private Sub mTmp_ClassDataChanged(ByVal Status As Boolean) Handles mTmp.ClassDataChanged
        ' A particualr line item value has changed (state value)
        If Not HasChanged Then HasChanged = Status
    End Sub

    ''' <summary>
    ''' Uses And rather than AndAlso, so every line is asked to delete even after one reports
    ''' failure. An exception stops the loop, shows its message and yields False. The list and
    ''' HasChanged are left as they were.
    ''' </summary>
    Function DeleteFromDatabase() As Boolean

        Dim res As Boolean = True

        Try
            For Each obj As cRiskAssessmentDetail In List
                res = res And obj.DeleteFromDatabase
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
            res = False
        End Try
        Return res
    End Function


    ''' <summary>
    ''' Forces every line's flag to True before saving it, so unchanged lines go through
    ''' SaveToDatabase as well. As with delete, And keeps going past a line that fails, while an
    ''' exception stops the loop.
    ''' </summary>
    Function SaveToDatabase(Optional ByVal dbRiskAssessmentID As Long = 0) As Boolean

        Dim res As Boolean = True

        Try
            For Each obj As cRiskAssessmentDetail In List
                ' Gives the parent ID to lines whose RiskAssessmentID is below 1; with the default
                ' argument of 0, no line is touched.
                If obj.RiskAssessmentID < 1 And dbRiskAssessmentID > 0 Then obj.RiskAssessmentID = dbRiskAssessmentID
                obj.HasChanged = True
                res = res And obj.SaveToDatabase
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
            res = False
        End Try

        ' Cleared only when every line was saved.
        If res Then HasChanged = False

        Return res
    End Function

    ''' <summary>
    ''' Replaces the list with the stored lines of one assessment. It returns True only when at
    ''' least one row was read; an empty result, or an exception before the first row, gives False.
    ''' </summary>
    Public Function ReadFromDatabase(ByVal dbRiskAssessmentID As Long) As Boolean


        ' Deklarasjoner
        Dim rsData As New Recordset
        Dim CurrentTime As Date
        ' Starter
        Dim RiskAssessmentDetail As cRiskAssessmentDetail
        Dim rtnStatus As Boolean

        Try

            ' The list is cleared before the query, so a failed read leaves only the lines added
            ' before the failure.
            Call Clear()

            rsData.LockType = LockTypeEnum.adLockOptimistic
            rsData.Open(SqlSELRiskAssessmentDetail(dbRiskAssessmentID), dbConnection)

            ' One timestamp is taken and passed to every indexed setter for all rows of this load.
            CurrentTime = Now
            Do While Not rsData.EOF
                RiskAssessmentDetail = New cRiskAssessmentDetail(dbConnection)

                With RiskAssessmentDetail
                    .RiskAssessmentDetailID(CurrentTime) = rsData.Fields("RiskAssessmentDetailID").Value

                    .RiskAreaID(CurrentTime) = rsData.Fields("RiskAreaID").Value
                    .RiskAssessmentID(CurrentTime) = rsData.Fields("RiskAssessmentID").Value
                    .RiskCriteriaID(CurrentTime) = rsData.Fields("RiskCriteriaID").Value
                    .IsChecked(CurrentTime) = rsData.Fields("IsChecked").Value
                    .HazardRemoved(CurrentTime) = rsData.Fields("HazardRemoved").Value
                    .Weight(CurrentTime) = rsData.Fields("Weight").Value
                    ' A null Remarks becomes an empty string; the other fields are assigned as
                    ' read.
                    If IsDBNull(rsData.Fields("Remarks").Value) Then
                        .Remarks(CurrentTime) = ""
                    Else
                        .Remarks(CurrentTime) = rsData.Fields("Remarks").Value
                    End If
                    .Description(CurrentTime) = rsData.Fields("Description").Value
                    ' Cleared after the field assignments and before Add, so the line enters the
                    ' collection marked unchanged.
                    .HasChanged = False
                End With
                Call Add(RiskAssessmentDetail)
                ' Get next row
                rsData.MoveNext()

                rtnStatus = True
            Loop

            rsData.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
            If rsData.State <> ObjectStateEnum.adStateClosed Then rsData.Close()
        End Try
        rsData = Nothing


        ' Runs even after an exception, so the collection reports unchanged whatever was loaded.
        HasChanged = False

        Return rtnStatus
    End Function
    ''' <summary>
    ''' Performs the same load as above, but also links each line to the given assessment object. An
    ''' assessment with no stored lines gets a default set from DefaultWithCriteria. In that case
    ''' rtnStatus stays False even though lines were added, so False covers both an empty read and a
    ''' failed one.
    ''' </summary>
    Public Function ReadFromDatabase(ByRef RiskAssessment As cRiskAssessment) As Boolean

        ' Deklarasjoner
        Dim rsData As New Recordset
        Dim CurrentTime As Date
        ' Starter
        Dim RiskAssessmentDetail As cRiskAssessmentDetail
        Dim rtnStatus As Boolean

        Try

            Call Clear()

            rsData.LockType = LockTypeEnum.adLockOptimistic
            rsData.Open(SqlSELRiskAssessmentDetail(RiskAssessment.RiskAssessmentID), dbConnection)

            If Not rsData.EOF Then

                CurrentTime = Now
                Do While Not rsData.EOF

                    RiskAssessmentDetail = New cRiskAssessmentDetail(dbConnection)

                    With RiskAssessmentDetail
                        .RiskAssessmentDetailID(CurrentTime) = rsData.Fields("RiskAssessmentDetailID").Value

                        .RiskAreaID(CurrentTime) = rsData.Fields("RiskAreaID").Value
                        .RiskAssessmentID(CurrentTime) = rsData.Fields("RiskAssessmentID").Value
                        .RiskCriteriaID(CurrentTime) = rsData.Fields("RiskCriteriaID").Value
                        .IsChecked(CurrentTime) = rsData.Fields("IsChecked").Value
                        .HazardRemoved(CurrentTime) = rsData.Fields("HazardRemoved").Value
                        .Weight(CurrentTime) = rsData.Fields("Weight").Value
                        If IsDBNull(rsData.Fields("Remarks").Value) Then
                            .Remarks(CurrentTime) = ""
                        Else
                            .Remarks(CurrentTime) = rsData.Fields("Remarks").Value
                        End If
                        .Description(CurrentTime) = rsData.Fields("Description").Value
                        .HasChanged = False
                        .RiskAssessment(True) = RiskAssessment
                    End With
                    rtnStatus = True
                    Call Add(RiskAssessmentDetail)
                    ' Get next row
                    rsData.MoveNext()
                Loop
            Else
                Call DefaultWithCriteria(RiskAssessment)

            End If

            rsData.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        rsData = Nothing


        HasChanged = False

        Return rtnStatus
    End Function

    ''' <summary>
    ''' Raises ClassDataChanged only on a real transition, so setting the same value twice fires the
    ''' event once.
    ''' </summary>
    Public Overridable Property HasChanged() As Boolean
        Get
            Return mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            If mClassDataHasChanged <> Value Then
                mClassDataHasChanged = Value
                Call CauseClassDataChangedEvent()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Builds an implicit inner join, so a line whose criterion, or whose criterion's category, is
    ''' missing is not returned. Results are ordered by category description, then criterion view
    ''' order, then criterion description. For dbRiskAssessmentID 42 the filter reads WHERE
    ''' RiskAssessmentID=42.
    ''' </summary>
    Private Function SqlSELRiskAssessmentDetail(ByVal dbRiskAssessmentID As Long) As String
        Dim strSQL As String

        strSQL = "SELECT " & vbNewLine
        strSQL = strSQL & "RiskAssessmentDetail.RiskAssessmentDetailID," & vbNewLine
        strSQL = strSQL & "RiskAssessmentDetail.RiskAreaID," & vbNewLine
        strSQL = strSQL & "RiskAssessmentDetail.RiskAssessmentID," & vbNewLine
        strSQL = strSQL & "RiskAssessmentDetail.RiskCriteriaID," & vbNewLine
        strSQL = strSQL & "RiskAssessmentDetail.IsChecked," & vbNewLine
        strSQL = strSQL & "RiskAssessmentDetail.HazardRemoved," & vbNewLine
        strSQL = strSQL & "RiskAssessmentDetail.Description," & vbNewLine
        strSQL = strSQL & "RiskAssessmentDetail.Weight," & vbNewLine
        strSQL = strSQL & "RiskAssessmentDetail.Remarks" & vbNewLine
        strSQL = strSQL & "FROM RiskAssessmentDetail, RiskCriteria, RiskCategory" & vbNewLine

        strSQL = strSQL & "WHERE RiskAssessmentID=" & dbRiskAssessmentID & vbNewLine

        ' Join the 3 tables
        strSQL = strSQL & "AND RiskCriteria.RiskCriteriaID=RiskAssessmentDetail.RiskCriteriaID" & vbNewLine
        strSQL = strSQL & "AND RiskCriteria.RiskCategoryID=RiskCategory.RiskCategoryID" & vbNewLine

        strSQL = strSQL & "ORDER BY RiskCategory.Description, RiskCriteria.ViewOrder, RiskCriteria.Description" & vbNewLine

        Return strSQL
    End Function

    ''' <summary>
    ''' Creates one unchecked line for each criterion of the assessment's risk area. Each line
    ''' copies the area, criterion ID, weight and description, gets empty remarks, and has the area,
    ''' criterion and assessment objects attached. Lines go through Add, so they are parented and
    ''' subscribed. An exception shows its message and keeps the lines already added.
    ''' </summary>
    Private Sub DefaultWithCriteria(ByRef RiskAssessment As cRiskAssessment)


        Dim det As cRiskAssessmentDetail
        Dim crit As cRiskCriteria
        Try

            mCriteria.ReadFromDatabase(RiskAssessment.RiskArea(True))

            For Each crit In mCriteria
                det = New cRiskAssessmentDetail(dbConnection)

                det.RiskAreaID = crit.RiskAreaID
                det.RiskArea(True) = crit.RiskArea(True)
                det.RiskAssessmentID = RiskAssessment.RiskAssessmentID
                det.RiskAssessment(True) = RiskAssessment

                det.RiskCriteriaID = crit.RiskCriteriaID
                det.IsChecked = False
                det.Weight = crit.Weight
                det.Remarks = ""
                det.RiskCriteria(True) = crit
                det.Description = crit.Description
                ' Cleared after all fields are set and before Add, so each default line enters the
                ' collection marked unchanged.
                det.HasChanged = False

                Me.Add(det)

            Next

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub
End Class
