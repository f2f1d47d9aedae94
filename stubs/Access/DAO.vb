' Stand-in for DAO (Data Access Objects, COM) over SQLite, as modDAODatabase creates a new data
' file: DBEngine, Workspaces(0).CreateDatabase, Database with TableDefs/Fields/Indexes/Relations and
' OpenRecordset, with DAO's numbers. Appending a TableDef creates the SQLite table with its Jet
' types, Required, defaults, AutoNumber, primary key and unique indexes (Jet.vb).
Imports System.Globalization
Imports AccessEngine

Namespace DAO

    Public Enum DataTypeEnum
        dbBoolean = 1
        dbInteger = 3
        dbLong = 4
        dbDate = 8
        dbText = 10
        dbMemo = 12
    End Enum

    Public Enum FieldAttributeEnum
        dbAutoIncrField = 16
    End Enum

    Public Enum DatabaseTypeEnum
        dbEncrypt = 2
    End Enum

    Public Enum RecordsetTypeEnum
        dbOpenDynaset = 2
    End Enum

    Public Enum LockTypeEnum
        dbOptimistic = 3
    End Enum

    Public Class DBEngine
        Public ReadOnly Property Workspaces() As New Workspaces
    End Class

    Public Class Workspaces
        Private mDefault As New Workspace

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Workspace
            Get
                If Index <> 0 Then Throw New ArgumentOutOfRangeException("Index", "Item not found in this collection.")
                Return mDefault
            End Get
        End Property
    End Class

    Public Class Workspace
        ''' <summary>Creates a new, empty file; an existing file is an error, as in DAO.</summary>
        Public Function CreateDatabase(ByVal Name As String, ByVal Locale As String, Optional ByVal Options As Object = Nothing) As Database
            Return New Database(New JetDb(Name, True))
        End Function
    End Class

    Public Class Database
        Private mDb As JetDb
        Public ReadOnly Property TableDefs() As TableDefs
        Public ReadOnly Property Relations() As Relations

        Friend Sub New(ByVal db As JetDb)
            mDb = db
            TableDefs = New TableDefs(db)
            Relations = New Relations(db)
        End Sub

        Public Function CreateTableDef(ByVal Name As String) As TableDef
            Return New TableDef With {.Name = Name}
        End Function

        Public Function CreateRelation(ByVal Name As String, ByVal Table As String, ByVal ForeignTable As String) As Relation
            Return New Relation With {.Table = Table, .ForeignTable = ForeignTable}
        End Function

        Public Function OpenRecordset(ByVal Name As String, Optional ByVal Type As RecordsetTypeEnum = RecordsetTypeEnum.dbOpenDynaset,
                                      Optional ByVal Options As Object = Nothing) As Recordset
            Dim rs As New Recordset With {.LockType = ADODB.LockTypeEnum.adLockOptimistic}
            rs.Load(mDb, Name, Nothing)
            Return rs
        End Function

        ''' <summary>SQLite files have no password; the ODBC and OLE DB stand-ins ignore theirs too.</summary>
        Public Sub NewPassword(ByVal bstrOld As String, ByVal bstrNew As String)
        End Sub

        Public Sub Close()
            mDb.Close()
        End Sub
    End Class

    ''' <summary>A dynaset: AddNew, Fields("x").Value, Update and Close as in ADODB.</summary>
    Public Class Recordset
        Inherits ADODB.Recordset
    End Class

    Public Class TableDefs
        Private mDb As JetDb

        Friend Sub New(ByVal db As JetDb)
            mDb = db
        End Sub

        ''' <summary>Creates the table: fields, AutoNumber, Required, DefaultValue, primary key and indexes.</summary>
        Public Sub Append(ByVal [Object] As TableDef)
            Dim t As New JetTable With {.Name = [Object].Name}
            For Each f As Field In [Object].Fields.List
                t.Columns.Add(New JetColumn With {.Name = f.Name, .Size = If(f.Size > 0, f.Size, 255), .NotNull = f.Required,
                    .Type = If((f.Attributes And FieldAttributeEnum.dbAutoIncrField) <> 0, JetType.Counter, JetTypeOf(f.Type)),
                    .DefaultSql = DefaultSql(f.DefaultValue)})
            Next
            For Each i As Index In [Object].Indexes.List
                Dim cols As List(Of String) = i.Fields.List.Select(Function(f) f.Name).ToList()
                If i.Primary Then
                    t.PrimaryKey = cols
                Else
                    t.Indexes.Add(New JetIndex With {.Name = i.Name, .Unique = i.Unique, .Columns = cols})
                End If
            Next
            mDb.CreateTable(t)
        End Sub

        Private Shared Function JetTypeOf(ByVal t As DataTypeEnum) As JetType
            Select Case t
                Case DataTypeEnum.dbBoolean : Return JetType.Bool
                Case DataTypeEnum.dbInteger : Return JetType.Short
                Case DataTypeEnum.dbLong : Return JetType.Long
                Case DataTypeEnum.dbDate : Return JetType.Date
                Case DataTypeEnum.dbText : Return JetType.Text
                Case DataTypeEnum.dbMemo : Return JetType.Memo
            End Select
            Throw New NotSupportedException("Field type " & t)
        End Function

        Private Shared Function DefaultSql(ByVal v As Object) As String
            If v Is Nothing Then Return Nothing
            If TypeOf v Is Boolean Then Return If(CBool(v), "-1", "0")
            If TypeOf v Is String Then Return "'" & CStr(v).Replace("'", "''") & "'"
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Class Relations
        Private mDb As JetDb

        Friend Sub New(ByVal db As JetDb)
            mDb = db
        End Sub

        ''' <summary>
        ''' Checks both tables and the fields; SQLite would only enforce the relation if foreign keys
        ''' were switched on, so it has no further effect.
        ''' </summary>
        Public Sub Append(ByVal [Object] As Relation)
            Dim parent As JetTable = mDb.Table([Object].Table)
            Dim child As JetTable = mDb.Table([Object].ForeignTable)
            If parent Is Nothing OrElse child Is Nothing Then Throw New InvalidOperationException("Item not found in this collection.")
            For Each f As Field In [Object].Fields.List
                If parent.Column(f.Name) Is Nothing OrElse child.Column(If(f.ForeignName, f.Name)) Is Nothing Then
                    Throw New InvalidOperationException("Item not found in this collection.")
                End If
            Next
        End Sub
    End Class

    Public Class TableDef
        Public Property Name() As String
        Public ReadOnly Property Fields() As New Fields
        Public ReadOnly Property Indexes() As New Indexes

        Public Function CreateField(ByVal Name As String, ByVal Type As DataTypeEnum, Optional ByVal Size As Integer = 0) As Field
            Return New Field With {.Name = Name, .Type = Type, .Size = Size}
        End Function

        Public Function CreateIndex(ByVal Name As String) As Index
            Return New Index With {.Name = Name}
        End Function
    End Class

    ''' <summary>A table field, an index field or a relation field.</summary>
    Public Class Field
        Public Property Name() As String
        Public Property Type() As DataTypeEnum
        Public Property Size() As Integer
        Public Property Attributes() As Integer
        Public Property Required() As Boolean
        Public Property DefaultValue() As Object
        Public Property ForeignName() As String
    End Class

    Public Class Fields
        Friend ReadOnly List As New List(Of Field)

        Public Sub Append(ByVal [Object] As Field)
            List.Add([Object])
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Dim f As Field
                If TypeOf Index Is String Then
                    f = List.Find(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                Else
                    Dim i As Integer = CInt(Index)
                    f = If(i >= 0 AndAlso i < List.Count, List(i), Nothing)
                End If
                If f Is Nothing Then Throw New ArgumentException("Item not found in this collection.")
                Return f
            End Get
        End Property
    End Class

    Public Class Index
        Public Property Name() As String
        Public Property Primary() As Boolean
        Public Property Unique() As Boolean
        Public Property Clustered() As Boolean
        Public ReadOnly Property Fields() As New Fields

        Public Function CreateField(ByVal Name As String) As Field
            Return New Field With {.Name = Name}
        End Function
    End Class

    Public Class Indexes
        Friend ReadOnly List As New List(Of Index)

        Public Sub Append(ByVal [Object] As Index)
            List.Add([Object])
        End Sub
    End Class

    Public Class Relation
        Public Property Table() As String
        Public Property ForeignTable() As String
        Public ReadOnly Property Fields() As New Fields

        Public Function CreateField(ByVal Name As String) As Field
            Return New Field With {.Name = Name}
        End Function
    End Class

End Namespace
