' Holds cRiskArea objects in a CollectionBase list; ReadFromDatabase loads every RiskArea row with
' no filter, and SaveToDatabase writes the items back one by one. Add makes this collection the
' Parent of items that have none. HasChanged is cleared after each load and after a fully
' successful save, and raises ClassDataChanged only on a real change.
Imports Microsoft.VisualBasic
Imports ADODB
Imports System.Collections

Public Class cRiskAreaCollectionOLD
	Inherits CollectionBase

#Region "Declarations"
    Friend dbConnection As ADODB.Connection
    Private bClassDataHasChanged As Boolean

#End Region

#Region "Events"
    Public Event ClassDataChanged(ByVal Status As Boolean)
#End Region

#Region "Instantiation"
    Public Sub New(ByRef dbCn As ADODB.Connection)
        dbConnection = dbCn
    End Sub
#End Region

#Region "Methods"
    Public Sub Add(ByRef Value As cRiskArea)
        If IsNothing(Value.Parent) Then Value.Parent = Me
        List.Add(Value)
    End Sub

    ''' <summary>
    ''' Value is ByRef: on a matching RiskAreaID the caller's variable becomes the existing item and
    ''' False is returned; Parent is set even on that path.
    ''' </summary>
    Public Function AddUnique(ByRef Value As cRiskArea) As Boolean
        If IsNothing(Value.Parent) Then Value.Parent = Me

        For Each Item As cRiskArea In List
            If Item.RiskAreaID = Value.RiskAreaID Then
                Value = Item
                Return False
            End If
        Next

        Add(Value)
        Return True
    End Function

#End Region

#Region "Indexers"
    ''' <summary>
    ''' Linear search by ID, Nothing on a miss; a Long argument selects this overload, an Integer
    ''' selects the positional one.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal dbRiskAreaID As Long) As cRiskArea
        Get
            For Each mRiskArea As cRiskArea In List
                If mRiskArea.RiskAreaID = dbRiskAreaID Then
                    Return mRiskArea
                End If
            Next

            Return Nothing
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As cRiskArea
        Get
            ' An invalid index throws from the underlying list.
            Return CType(List(index), cRiskArea)
        End Get
    End Property
#End Region

#Region "Persistance"

    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(bClassDataHasChanged) 'Sends the event to any listener
    End Sub

    Public Function SaveToDatabase() As Boolean
        Dim mRes As Boolean = True
        Try

            For Each Item As cRiskArea In List
                ' And evaluates both sides, so each item's save runs even after an earlier
                ' failure; an exception ends the loop and returns False.
                mRes = mRes And Item.SaveToDatabase()
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
            mRes = False
        End Try
        ' Cleared only when every save succeeded.
        If mRes Then HasChanged = False
        Return mRes
    End Function

    Public Overloads Function ReadFromDatabase() As Boolean
        Dim mRs As New Recordset
        Dim mLoadTime As Date

        Try

            ' Emptying the list first makes each load a full replacement.
            Clear()

            'Property lockType should be a ADODB.LockTypeEnum
            'Microsoft.VisualBasic.CallType can not resolve the value
            mRs.LockType = 1 'adLockReadOnly 

            ' With no WHERE clause every RiskArea row becomes an item in the collection.
            mRs.Open(SqlSELRiskArea, dbConnection)


            'Store loading time
            mLoadTime = Now

            Dim mRiskArea As cRiskArea
            Do While Not mRs.EOF

                mRiskArea = New cRiskArea(dbConnection)
                'Load data from recordset to object
                mRiskArea.ReadFromADORecordset(mRs)
                'Add object to collection
                Add(mRiskArea)
                'Move to next record
                mRs.MoveNext()

            Loop

            'Collection is loaded
            ReadFromDatabase = True

            mRs.Close()

        Catch ex As Exception
            ' The error is only shown; the function returns its default False and keeps whatever
            ' rows were added before the failure.
            MsgBox(ex.Message)
        End Try
        ' After success the recordset is already closed, so this test skips; after an exception an
        ' open recordset is closed here. The adStateOpen bit is tested because State can hold
        ' combined flags.
        If (mRs.State And ObjectStateEnum.adStateOpen) <> 0 Then mRs.Close()
        mRs = Nothing
        HasChanged = False
    End Function

    Public Overridable Property HasChanged() As Boolean
        Get
            Return bClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            ' Setting the same value returns early, so ClassDataChanged fires only on an actual
            ' change.
            If bClassDataHasChanged = Value Then Return

            bClassDataHasChanged = Value
            'Raise event only when top level of variable is changed
            CauseClassDataChangedEvent()
        End Set
    End Property

#End Region

#Region "SQL"

    ''' <summary>
    ''' Builds a fixed, unfiltered SELECT of the listed RiskArea columns; no values are inserted
    ''' into the text.
    ''' </summary>
    Private Function SqlSELRiskArea() As String
        Dim mSQL As String

        mSQL = "SELECT " & vbCrLf
        mSQL &= "RiskAreaID," & vbCrLf
        mSQL &= "Bracket1ScoreEnd," & vbCrLf
        mSQL &= "Bracket1Value," & vbCrLf
        mSQL &= "Bracket2ScoreEnd," & vbCrLf
        mSQL &= "Bracket2Value," & vbCrLf
        mSQL &= "Bracket3ScoreEnd," & vbCrLf
        mSQL &= "Bracket3Value," & vbCrLf
        mSQL &= "Bracket4ScoreEnd," & vbCrLf
        mSQL &= "Bracket4Value," & vbCrLf
        mSQL &= "Inactive," & vbCrLf
        mSQL &= "Name," & vbCrLf
        mSQL &= "DescriptionLabel," & vbCrLf
        mSQL &= "UserText1Label," & vbCrLf
        mSQL &= "UserText2Label" & vbCrLf
        mSQL &= "FROM RiskArea" & vbCrLf

        Return mSQL
    End Function

#End Region


End Class
