' Stands in for System.Management (WMI), which Mono does not implement. Only the members that the
' library calls; the WMI classes it queries are answered from this machine's own facts (see Machine).
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ManagementException
        Inherits Exception
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    ''' <summary>A WQL query, given whole ("SELECT * FROM X WHERE ...") or as a class name.</summary>
    Public Class SelectQuery
        Public Sub New(queryOrClassName As String)
            QueryString = If(Regex.IsMatch(queryOrClassName, "^\s*SELECT\s", RegexOptions.IgnoreCase), queryOrClassName, "SELECT * FROM " & queryOrClassName)
        End Sub
        Public ReadOnly Property QueryString As String
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly mQuery As String
        Public Sub New(queryString As String)
            mQuery = queryString
        End Sub
        Public Sub New(query As SelectQuery)
            mQuery = query.QueryString
        End Sub
        ''' <summary>Only "SELECT ... FROM Class [WHERE Prop = value [AND ...]]" is understood.</summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim m As Match = Regex.Match(mQuery, "^\s*SELECT\s+.+?\s+FROM\s+(\w+)(?:\s+WHERE\s+(.+?))?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success Then Throw New ManagementException("Invalid query")
            Return New ManagementObjectCollection(Machine.Find(m.Groups(1).Value, m.Groups(2).Value))
        End Function
    End Class

    Public Class ManagementClass
        Private ReadOnly mClassName As String
        Public Sub New(path As String)
            mClassName = path.Substring(path.LastIndexOf(":"c) + 1)
        End Sub
        Public Function GetInstances() As ManagementObjectCollection
            Return New ManagementObjectCollection(Machine.Find(mClassName, ""))
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits ObjectModel.ReadOnlyCollection(Of ManagementObject)
        Friend Sub New(items As IList(Of ManagementObject))
            MyBase.New(items)
        End Sub
    End Class

    ''' <summary>An instance, either found by a query or named by a path such as
    ''' Win32_LogicalDisk.DeviceID="C:" and bound on Get or on the first property read.</summary>
    Public Class ManagementObject
        Implements IDisposable
        Private ReadOnly mPath As String
        Private mProperties As PropertyDataCollection

        Public Sub New(path As String)
            mPath = path
        End Sub
        Friend Sub New(properties As PropertyDataCollection)
            mProperties = properties
        End Sub

        Public Sub [Get]()
            If mPath Is Nothing Then Return
            ' An optional namespace prefix (\\.\root\cimv2:) comes before Class.Key="value"[,Key2=...].
            Dim m As Match = Regex.Match(mPath, "^(?:[^:""']*\\[^:""']*:)?(\w+)\.(.+)$")
            If Not m.Success Then Throw New ManagementException("Invalid object path")
            Dim found As List(Of ManagementObject) = Machine.Find(m.Groups(1).Value, m.Groups(2).Value)
            If found.Count = 0 Then Throw New ManagementException("Not found")
            mProperties = found(0).mProperties
        End Sub

        Public ReadOnly Property Properties As PropertyDataCollection
            Get
                If mProperties Is Nothing Then Me.Get()
                Return mProperties
            End Get
        End Property

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Return Properties(propertyName).Value
            End Get
        End Property

        ' Nothing is held open, so there is nothing to release.
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class PropertyDataCollection
        Private ReadOnly mItems As New Dictionary(Of String, PropertyData)(StringComparer.OrdinalIgnoreCase)
        Friend Sub Add(name As String, value As Object)
            mItems(name) = New PropertyData(name, value)
        End Sub
        Default Public ReadOnly Property Item(propertyName As String) As PropertyData
            Get
                Dim p As PropertyData = Nothing
                If Not mItems.TryGetValue(propertyName, p) Then Throw New ManagementException("Not found")
                Return p
            End Get
        End Property
    End Class

    Public Class PropertyData
        Friend Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property Value As Object
    End Class

End Namespace
