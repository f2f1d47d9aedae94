''' <summary>
''' cIEPArea adds a lookup by name and a parent link to the base area record, and its ToString
''' returns the Name so list controls show the area by name. cIEPAreaCollection holds cIEPArea
''' objects and compares them by IEPAreaID, so AddUnique never stores two objects with the same ID.
''' It offers two Item lookups: one by ID and one by position.
''' </summary>
Public Class cIEPArea
    Inherits dcIEPArea

    Private mParentContainer As Object

    Public Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.New(dbCn)
    End Sub

    Public Overloads Function ReadFromDatabase(ByVal dbIEPAreaID As Long) As ReadStatus
        Return MyBase.ReadFromDatabase(dbIEPAreaID)
    End Function
    Public Overloads Function ReadFromDatabase(ByVal name As String) As dcIEPArea.ReadStatus
        Dim rsArea As New ADODB.Recordset
        Dim cmdArea As New ADODB.Command
        Dim dtStart As Date
        Try
            rsArea.LockType = ADODB.LockTypeEnum.adLockReadOnly
            dtStart = Now
            cmdArea.ActiveConnection = dbConnection
            cmdArea.CommandText = SqlSELAreaWithName()
            ' The parameter size is never less than 1, so an empty name still gets a size of 1
            ' instead of 0; for example, "" gives Max(0, 1) = 1.
            cmdArea.Parameters.Append(cmdArea.CreateParameter("Name", ADODB.DataTypeEnum.adVarWChar,
                ADODB.ParameterDirectionEnum.adParamInput, Math.Max(Len(name), 1), name))
            rsArea.Open(cmdArea, Type.Missing,
                ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)
            ' The status from ReadFromADORecordset becomes this method's result.
            ReadFromDatabase = ReadFromADORecordset(rsArea)
            rsArea.Close()
        Catch ex As Exception
            ReadFromDatabase = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "dcIEPArea.ReadFromDatabase(name)")
        End Try
        ' If an error came after the recordset opened, it is closed here; the state is a bit mask,
        ' so only the open bit is tested.
        If (rsArea.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rsArea.Close()
        rsArea = Nothing

        ' HasChanged is cleared after every call, including a failed read.
        Me.HasChanged = False
    End Function

    Public Property Parent As Object
        Set(value As Object)
            mParentContainer = value
        End Set
        Get
            Return mParentContainer
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return Name
    End Function

    Private Function SqlSELAreaWithName() As String
        Dim strSQL As String

        strSQL = "SELECT IEPAreaID, Name, Inactive" & vbCrLf
        strSQL &= "FROM IEPArea" & vbCrLf
        strSQL &= "WHERE IEPArea.Name=?" & vbCrLf
        SqlSELAreaWithName = strSQL
    End Function
End Class
Public Class cIEPAreaCollection
    Inherits CollectionBase
    Public Sub Add(ByRef Value As cIEPArea)
        List.Add(Value)
    End Sub
    Public Function AddUnique(ByRef Value As cIEPArea) As Boolean
        Dim cur As cIEPArea
        ' index duplicates
        For Each cur In List
            If cur.IEPAreaID = Value.IEPAreaID Then
                ' Because Value is ByRef, the caller's variable is replaced by the stored object
                ' that has the same ID, and the caller's own object is not added.
                Value = cur
                AddUnique = False
                Exit Function
            End If
        Next
        Add(Value)
        AddUnique = True
    End Function


    ''' <summary>
    ''' The argument type chooses the overload: a Long such as 5L searches by IEPAreaID, while an
    ''' Integer literal such as 5 goes to the by-position Item below.
    ''' </summary>
    Public ReadOnly Property Item(ByVal AreaID As Long) As cIEPArea
        Get
            Dim cur As cIEPArea

            For Each cur In List
                If cur.IEPAreaID = AreaID Then Return cur
            Next
            ' Nothing is returned when no stored area has that ID.
            Return Nothing
        End Get
    End Property
    Public ReadOnly Property Item(ByVal index As Integer) As cIEPArea
        Get
            ' The index is a position in the list, not an ID.
            Return List(index)
        End Get
    End Property
End Class
