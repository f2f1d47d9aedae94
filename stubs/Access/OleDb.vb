' Stand-in for the Jet OLE DB 4.0 provider as reached through System.Data.OleDb (Mono has none):
' a global namespace OleDb with OleDbConnection and OleDbDataAdapter over SQLite. Fill reads a
' SELECT into a DataSet or DataTable with Access's column types; Update writes the added, changed
' and deleted rows of the SELECT's table by its primary key and reads each AutoNumber back.
Imports System.Data
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports AccessEngine

Namespace OleDb

    Public Class OleDbConnection
        Private mConnectionString As String = ""
        Private mDb As JetDb

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>Provider=Microsoft.Jet.OLEDB.4.0;Data Source=file;Jet OLEDB:Database Password=...;</summary>
        Public Property ConnectionString() As String
            Get
                Return mConnectionString
            End Get
            Set(ByVal value As String)
                If Not Regex.IsMatch(If(value, ""), "(?:^|;)\s*Data Source\s*=", RegexOptions.IgnoreCase) Then
                    Throw New ArgumentException("Format of the initialization string does not conform to specification.")
                End If
                mConnectionString = value
            End Set
        End Property

        Public Sub Open()
            If mDb IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            mDb = New JetDb(Regex.Match(mConnectionString, "(?:^|;)\s*Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim(), False)
        End Sub

        Public Sub Close()
            If mDb Is Nothing Then Return
            mDb.Close()
            mDb = Nothing
        End Sub

        Public ReadOnly Property State() As ConnectionState
            Get
                Return If(mDb Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Friend ReadOnly Property Engine() As JetDb
            Get
                Return mDb
            End Get
        End Property
    End Class

    Public Class OleDbDataAdapter
        Private mSelect As String
        Private mConnection As OleDbConnection
        Private mDbTable As String

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            mSelect = selectCommandText
            mConnection = selectConnection
            JetDb.Translate(selectCommandText, mDbTable)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            If Not dataSet.Tables.Contains(srcTable) Then dataSet.Tables.Add(srcTable)
            Return Fill(dataSet.Tables(srcTable))
        End Function

        ''' <summary>
        ''' Adds the rows (or refreshes those with the same primary key), converting each value to
        ''' the column's type; missing columns are added with Access's types (Long as Int32,
        ''' Integer as Int16, Yes/No as Boolean, dates as DateTime).
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return WithEngine(
                Function(db)
                    Dim res As JetResult = db.OpenSelect(mSelect, Nothing)
                    Dim map(res.Names.Count - 1) As DataColumn
                    For i As Integer = 0 To res.Names.Count - 1
                        Dim name As String = res.Names(i)
                        If res.Names.IndexOf(name) < i Then name &= i
                        map(i) = If(dataTable.Columns(name), dataTable.Columns.Add(name, ClrType(res, i)))
                    Next
                    dataTable.BeginLoadData()
                    For Each row As Object() In res.Rows
                        Dim vals(dataTable.Columns.Count - 1) As Object
                        For i As Integer = 0 To row.Length - 1
                            vals(map(i).Ordinal) = ConvertTo(row(i), map(i).DataType)
                        Next
                        dataTable.LoadDataRow(vals, True)
                    Next
                    ' Mono's DataGridView misses the reset EndLoadData raises while it shows the
                    ' table; a column added and removed makes it reload the rows.
                    dataTable.Columns.Remove(dataTable.Columns.Add())
                    dataTable.EndLoadData()
                    Return res.Rows.Count
                End Function)
        End Function

        ''' <summary>
        ''' INSERT for added rows (AutoNumber left to the file and read back into the row), UPDATE
        ''' and DELETE by the table's primary key for changed and deleted rows; each row is then
        ''' accepted. A changed or deleted row that is no longer there throws DBConcurrencyException.
        ''' </summary>
        Public Function Update(ByVal dataTable As DataTable) As Integer
            Return WithEngine(
                Function(db)
                    Dim t As JetTable = If(mDbTable Is Nothing, Nothing, db.Table(mDbTable))
                    If t Is Nothing Then Throw New InvalidOperationException("Dynamic SQL generation is not supported against a SelectCommand that does not return any base table information.")
                    Dim cols As List(Of DataColumn) = dataTable.Columns.Cast(Of DataColumn)().Where(Function(c) t.Column(c.ColumnName) IsNot Nothing).ToList()
                    Dim keys As List(Of String) = If(t.PrimaryKey.Count > 0, t.PrimaryKey, cols.Select(Function(c) c.ColumnName).ToList())
                    Dim count As Integer = 0
                    For Each row As DataRow In dataTable.Rows.Cast(Of DataRow)().ToList()
                        If row.RowState = DataRowState.Unchanged OrElse row.RowState = DataRowState.Detached Then Continue For
                        Dim keyVals As List(Of Object) = Nothing
                        If row.RowState <> DataRowState.Added Then
                            keyVals = keys.Select(Function(k) JetDb.ToDb(row(k, DataRowVersion.Original), t.Column(k).Type)).ToList()
                        End If
                        Dim names As New List(Of String), vals As New List(Of Object)
                        If row.RowState <> DataRowState.Deleted Then
                            For Each c As DataColumn In cols
                                Dim jc As JetColumn = t.Column(c.ColumnName)
                                If jc.Type = JetType.Counter Then Continue For
                                names.Add(jc.Name)
                                vals.Add(JetDb.ToDb(row(c), jc.Type))
                            Next
                        End If
                        Select Case row.RowState
                            Case DataRowState.Added
                                Dim stored As JetResult = db.ReadRow(t.Name, db.Insert(t.Name, names, vals))
                                For Each c As DataColumn In cols
                                    Dim ro As Boolean = c.ReadOnly
                                    c.ReadOnly = False
                                    row(c) = ConvertTo(stored.Rows(0)(stored.IndexOf(c.ColumnName)), c.DataType)
                                    c.ReadOnly = ro
                                Next
                            Case DataRowState.Modified
                                If db.UpdateRow(t.Name, names, vals, keys, keyVals) = 0 Then Throw New DBConcurrencyException("Concurrency violation: the UpdateCommand affected 0 of the expected 1 records.")
                            Case DataRowState.Deleted
                                If db.DeleteRow(t.Name, keys, keyVals) = 0 Then Throw New DBConcurrencyException("Concurrency violation: the DeleteCommand affected 0 of the expected 1 records.")
                        End Select
                        row.AcceptChanges()
                        count += 1
                    Next
                    Return count
                End Function)
        End Function

        Private Function WithEngine(ByVal work As Func(Of JetDb, Integer)) As Integer
            Dim opened As Boolean = mConnection.State = ConnectionState.Closed
            If opened Then mConnection.Open()
            Try
                Return work(mConnection.Engine)
            Finally
                If opened Then mConnection.Close()
            End Try
        End Function

        Private Shared Function ClrType(ByVal res As JetResult, ByVal i As Integer) As Type
            Select Case res.Types(i)
                Case JetType.Text, JetType.Memo : Return GetType(String)
                Case JetType.Bool : Return GetType(Boolean)
                Case JetType.Byte : Return GetType(Byte)
                Case JetType.Short : Return GetType(Short)
                Case JetType.Long, JetType.Counter : Return GetType(Integer)
                Case JetType.Single : Return GetType(Single)
                Case JetType.Double : Return GetType(Double)
                Case JetType.Date : Return GetType(Date)
            End Select
            Dim sample As Object() = res.Rows.Find(Function(r) Not IsDBNull(r(i)))
            Return If(sample Is Nothing, GetType(String), sample(i).GetType())
        End Function

        Private Shared Function ConvertTo(ByVal v As Object, ByVal type As Type) As Object
            If IsDBNull(v) OrElse type Is GetType(Object) OrElse type Is v.GetType() Then Return v
            Return Convert.ChangeType(v, type, CultureInfo.InvariantCulture)
        End Function
    End Class

End Namespace
