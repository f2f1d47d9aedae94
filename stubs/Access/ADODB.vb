' Stand-in for ADODB (ActiveX Data Objects, COM) over the ODBC "Microsoft Access Driver", done with
' SQLite: Connection, Recordset, Fields/Field, Command/Parameters and the enums the program uses,
' with ADO's numbers. A recordset reads all its rows when opened; AddNew/Update/Delete write the
' row back by its rowid and read the stored row again. The SQL is translated in Jet.vb.
Imports System.Text.RegularExpressions
Imports AccessEngine

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenKeyset = 1
        adOpenDynamic = 2
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockOptimistic = 3
    End Enum

    Public Enum AffectEnum
        adAffectCurrent = 1
    End Enum

    Public Enum DataTypeEnum
        adInteger = 3
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Enum EditModeEnum
        adEditNone = 0
        adEditInProgress = 1
        adEditAdd = 2
    End Enum

    Public Class Connection
        Private mConnectionString As String = ""
        Private mDb As JetDb

        ''' <summary>Opens the file named by DBQ= in the ODBC string; with no string, reopens the last one.</summary>
        Public Sub Open(Optional ByVal ConnectionString As String = "")
            If mDb IsNot Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            If ConnectionString <> "" Then mConnectionString = ConnectionString
            Dim m As Match = Regex.Match(mConnectionString, "(?:^|;)\s*DBQ\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New ArgumentException("[Microsoft][ODBC Driver Manager] Data source name not found and no default driver specified")
            mDb = New JetDb(m.Groups(1).Value.Trim(), False)
        End Sub

        Public Sub Close()
            If mDb Is Nothing Then Return
            mDb.Close()
            mDb = Nothing
        End Sub

        ''' <summary>1 (adStateOpen) when open, 0 when closed.</summary>
        Public ReadOnly Property State() As Integer
            Get
                Return If(mDb Is Nothing, 0, 1)
            End Get
        End Property

        Friend ReadOnly Property Engine() As JetDb
            Get
                If mDb Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
                Return mDb
            End Get
        End Property

        ''' <summary>Runs a statement that returns no rows (the program's DELETE, UPDATE and Jet DDL).</summary>
        Public Sub Execute(ByVal CommandText As String, Optional ByRef RecordsAffected As Object = Nothing)
            RecordsAffected = Engine.NonQuery(CommandText, Nothing)
        End Sub

        Public Function BeginTrans() As Integer
            Return Engine.BeginTrans()
        End Function

        Public Sub CommitTrans()
            Engine.CommitTrans()
        End Sub

        ''' <summary>Does nothing when no transaction is open.</summary>
        Public Sub RollbackTrans()
            If mDb IsNot Nothing Then mDb.RollbackTrans()
        End Sub
    End Class

    Public Class Recordset
        Private mDb As JetDb
        Private mRes As JetResult
        Private mFields As Fields
        Private mPos As Integer
        Private mEdit As Object()
        Private mSet As Boolean()
        Private mNew As Boolean
        Private mPosBeforeNew As Integer

        Public Property LockType() As LockTypeEnum = LockTypeEnum.adLockReadOnly
        Public Property CursorType() As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified

        ''' <summary>Source is SQL text or a Command; ActiveConnection may be left out for a Command.</summary>
        Public Sub Open(ByVal Source As Object, Optional ByVal ActiveConnection As Object = Nothing,
                        Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified,
                        Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified,
                        Optional ByVal Options As Integer = -1)
            If mRes IsNot Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            If CursorType <> CursorTypeEnum.adOpenUnspecified Then Me.CursorType = CursorType
            If LockType <> LockTypeEnum.adLockUnspecified Then Me.LockType = LockType
            Dim cn As Connection = TryCast(ActiveConnection, Connection)
            Dim cmd As Command = TryCast(Source, Command)
            If cmd IsNot Nothing Then
                If cn Is Nothing Then cn = cmd.ActiveConnection
                Load(cn.Engine, cmd.CommandText, cmd.Parameters.Values())
            Else
                If cn Is Nothing Then Throw New ArgumentException("The connection cannot be used to perform this operation.")
                Load(cn.Engine, CStr(Source), Nothing)
            End If
        End Sub

        Friend Sub Load(ByVal db As JetDb, ByVal sql As String, ByVal params As IList)
            mRes = db.OpenSelect(sql, params)
            mDb = db
            mFields = New Fields(Me, mRes.Names)
            mPos = 0
            mEdit = Nothing
            mNew = False
        End Sub

        Public Sub Close()
            mRes = Nothing
            mEdit = Nothing
        End Sub

        ''' <summary>1 (adStateOpen) when open, 0 when closed.</summary>
        Public ReadOnly Property State() As Integer
            Get
                Return If(mRes Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        ''' <summary>Whether a row added by AddNew or field changes are pending.</summary>
        Public ReadOnly Property EditMode() As EditModeEnum
            Get
                If mNew Then Return EditModeEnum.adEditAdd
                Return If(mEdit Is Nothing, EditModeEnum.adEditNone, EditModeEnum.adEditInProgress)
            End Get
        End Property

        Public ReadOnly Property EOF() As Boolean
            Get
                Return mRes Is Nothing OrElse mPos >= mRes.Rows.Count
            End Get
        End Property

        Public ReadOnly Property Fields() As Fields
            Get
                Return mFields
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return mFields(Index)
            End Get
        End Property

        ''' <summary>Moves on, saving a pending edit first as ADO does.</summary>
        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
            If mEdit IsNot Nothing Then Update()
            Do
                mPos += 1
            Loop While mPos < mRes.Rows.Count AndAlso mRes.Rows(mPos) Is Nothing
        End Sub

        Private Sub CheckUpdatable()
            If mRes Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            If mRes.Table Is Nothing OrElse LockType = LockTypeEnum.adLockReadOnly Then
                Throw New InvalidOperationException("Current Recordset does not support updating. This may be a limitation of the provider, or of the selected locktype.")
            End If
        End Sub

        Private Sub CheckCurrent()
            If EOF OrElse mRes.Rows(mPos) Is Nothing Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
        End Sub

        Friend Function GetValue(ByVal i As Integer) As Object
            CheckCurrent()
            If mEdit IsNot Nothing AndAlso mSet(i) Then Return mEdit(i)
            Return mRes.Rows(mPos)(i)
        End Function

        ''' <summary>Starts or adds to the pending edit. AutoNumber fields are not written.</summary>
        Friend Sub SetValue(ByVal i As Integer, ByVal value As Object)
            CheckUpdatable()
            CheckCurrent()
            If mEdit Is Nothing Then
                mEdit = New Object(mRes.Names.Count - 1) {}
                mSet = New Boolean(mRes.Names.Count - 1) {}
            End If
            mEdit(i) = value
            mSet(i) = True
        End Sub

        ''' <summary>Adds a row whose fields read Null until Update stores it.</summary>
        Public Sub AddNew()
            CheckUpdatable()
            If mEdit IsNot Nothing Then Update()
            mPosBeforeNew = mPos
            mRes.Rows.Add(Enumerable.Repeat(Of Object)(DBNull.Value, mRes.Names.Count).ToArray())
            mRes.Ids.Add(-1)
            mPos = mRes.Rows.Count - 1
            mNew = True
            mEdit = New Object(mRes.Names.Count - 1) {}
            mSet = New Boolean(mRes.Names.Count - 1) {}
        End Sub

        ''' <summary>
        ''' Inserts the new row or updates the current one by rowid, then reads the stored row back
        ''' (AutoNumber, defaults, converted values). A duplicate key throws and leaves the edit pending.
        ''' </summary>
        Public Sub Update()
            If mEdit Is Nothing Then Return
            Dim t As JetTable = mDb.Table(mRes.Table)
            Dim cols As New List(Of String), vals As New List(Of Object)
            For i As Integer = 0 To mSet.Length - 1
                Dim c As JetColumn = If(mSet(i), t.Column(mRes.Names(i)), Nothing)
                If c IsNot Nothing AndAlso c.Type <> JetType.Counter Then
                    cols.Add(c.Name)
                    vals.Add(JetDb.ToDb(mEdit(i), c.Type))
                End If
            Next
            Dim id As Long = mRes.Ids(mPos)
            If mNew Then
                id = mDb.Insert(t.Name, cols, vals)
            ElseIf mDb.UpdateRow(t.Name, cols, vals, JetDb.RowIdKey(), New List(Of Object) From {id}) = 0 Then
                Throw New InvalidOperationException("Row cannot be located for updating. Some values may have been changed since it was last read.")
            End If
            Dim stored As JetResult = mDb.ReadRow(t.Name, id)
            Dim row As Object() = mRes.Rows(mPos)
            For i As Integer = 0 To row.Length - 1
                Dim j As Integer = stored.IndexOf(mRes.Names(i))
                If j >= 0 AndAlso stored.Rows.Count > 0 Then row(i) = stored.Rows(0)(j)
            Next
            mRes.Ids(mPos) = id
            mEdit = Nothing
            mNew = False
        End Sub

        ''' <summary>Drops the pending edit; a row added by AddNew goes away.</summary>
        Public Sub CancelUpdate()
            If mNew Then
                mRes.Rows.RemoveAt(mPos)
                mRes.Ids.RemoveAt(mPos)
                mPos = mPosBeforeNew
                mNew = False
            End If
            mEdit = Nothing
        End Sub

        Public Sub Delete(Optional ByVal AffectRecords As AffectEnum = AffectEnum.adAffectCurrent)
            CheckUpdatable()
            If mNew Then
                CancelUpdate()
                Return
            End If
            CheckCurrent()
            mDb.DeleteRow(mRes.Table, JetDb.RowIdKey(), New List(Of Object) From {mRes.Ids(mPos)})
            mRes.Rows(mPos) = Nothing
            mEdit = Nothing
        End Sub

        Friend ReadOnly Property Position() As Integer
            Get
                Return mPos
            End Get
        End Property
    End Class

    Public Class Fields
        Private mList As New List(Of Field)

        Friend Sub New(ByVal rs As Recordset, ByVal names As List(Of String))
            For i As Integer = 0 To names.Count - 1
                mList.Add(New Field(rs, i, names(i)))
            Next
        End Sub

        ''' <summary>By name (any case; the first of two same-named columns) or by position.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Dim f As Field
                If TypeOf Index Is String Then
                    f = mList.Find(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                Else
                    Dim i As Integer = CInt(Index)
                    f = If(i >= 0 AndAlso i < mList.Count, mList(i), Nothing)
                End If
                If f Is Nothing Then Throw New ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
                Return f
            End Get
        End Property
    End Class

    Public Class Field
        Private mRs As Recordset
        Private mIndex As Integer
        Private mName As String
        Private mChunkRow As Integer = -1
        Private mChunkAt As Integer

        Friend Sub New(ByVal rs As Recordset, ByVal index As Integer, ByVal name As String)
            mRs = rs
            mIndex = index
            mName = name
        End Sub

        Friend ReadOnly Property Name() As String
            Get
                Return mName
            End Get
        End Property

        Public Property Value() As Object
            Get
                Return mRs.GetValue(mIndex)
            End Get
            Set(ByVal v As Object)
                mRs.SetValue(mIndex, v)
            End Set
        End Property

        ''' <summary>Length of the value in characters; 0 for Null.</summary>
        Public ReadOnly Property ActualSize() As Integer
            Get
                Dim v As Object = Value
                Return If(IsDBNull(v), 0, CStr(v).Length)
            End Get
        End Property

        ''' <summary>The next Length characters of a text value, continuing from the previous call on this row.</summary>
        Public Function GetChunk(ByVal Length As Integer) As Object
            Dim v As Object = Value
            If IsDBNull(v) Then Return DBNull.Value
            If mChunkRow <> mRs.Position Then
                mChunkRow = mRs.Position
                mChunkAt = 0
            End If
            Dim s As String = CStr(v)
            Dim part As String = s.Substring(Math.Min(mChunkAt, s.Length), Math.Max(0, Math.Min(Length, s.Length - mChunkAt)))
            mChunkAt += part.Length
            Return part
        End Function
    End Class

    Public Class Command
        Public Property ActiveConnection() As Connection
        Public Property CommandText() As String = ""
        Public ReadOnly Property Parameters() As New Parameters

        Public Function CreateParameter(ByVal Name As String, ByVal Type As DataTypeEnum, ByVal Direction As ParameterDirectionEnum,
                                        ByVal Size As Integer, ByVal Value As Object) As Parameter
            Return New Parameter With {.Type = Type, .Value = Value}
        End Function

        ''' <summary>Runs CommandText with the ? placeholders bound to the parameters in order.</summary>
        Public Sub Execute(Optional ByRef RecordsAffected As Object = Nothing)
            RecordsAffected = ActiveConnection.Engine.NonQuery(CommandText, Parameters.Values())
        End Sub
    End Class

    Public Class Parameters
        Private mList As New List(Of Parameter)

        Public Sub Append(ByVal [Object] As Parameter)
            mList.Add([Object])
        End Sub

        Friend Function Values() As List(Of Object)
            Return mList.Select(Function(p) p.Bound()).ToList()
        End Function
    End Class

    Public Class Parameter
        Public Property Type() As DataTypeEnum
        Public Property Value() As Object

        Friend Function Bound() As Object
            If Value Is Nothing OrElse IsDBNull(Value) Then Return DBNull.Value
            Select Case Type
                Case DataTypeEnum.adInteger : Return CInt(Value)
                Case DataTypeEnum.adVarWChar : Return CStr(Value)
            End Select
            Return JetDb.ToDb(Value, JetType.Unknown)
        End Function
    End Class

End Namespace
