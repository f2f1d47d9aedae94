' Stands in for Microsoft Excel's automation objects (CreateObject("Excel.Application"), late bound).
' Keeps the cells the code sets; when the application is made visible it writes each sheet that has
' cells to "<sheet name>.csv" in the user's Documents folder and says where.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Private mVisible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks()

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                If value AndAlso Not mVisible Then Show()
                mVisible = value
            End Set
        End Property

        ''' <summary>What the user would now see in Excel goes to CSV files instead.</summary>
        Private Sub Show()
            Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments, Environment.SpecialFolderOption.DoNotVerify)
            Directory.CreateDirectory(folder)
            Dim written As New List(Of String)
            For Each book As Workbook In Workbooks
                For Each sheet As Worksheet In book.Sheets
                    If sheet.IsEmpty Then Continue For
                    Dim file As String = Path.Combine(folder, Regex.Replace(sheet.Name, "[\\/:*?""<>|\x00-\x1F]", "_") & ".csv")
                    IO.File.WriteAllText(file, sheet.ToCsv(), New UTF8Encoding(False))
                    written.Add(file)
                Next
            Next
            Dim message As String = If(written.Count = 0, "The workbook has no cells; no file was written.", "The workbook was saved as:" & vbCrLf & String.Join(vbCrLf, written))
            Console.WriteLine("Excel stand-in: " & message.Replace(vbCrLf, " "))
            MsgBox(message, MsgBoxStyle.Information, "Excel")
        End Sub
    End Class

    Public Class Workbooks
        Implements IEnumerable
        Private ReadOnly mBooks As New List(Of Workbook)

        ''' <summary>A new workbook has one sheet, "Sheet1".</summary>
        Public Function Add() As Workbook
            mBooks.Add(New Workbook())
            Return mBooks(mBooks.Count - 1)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return mBooks.Count
            End Get
        End Property

        ''' <summary>1-based, as in Excel.</summary>
        Default Public ReadOnly Property Item(index As Integer) As Workbook
            Get
                Return mBooks(index - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mBooks.GetEnumerator()
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Sheets As New Sheets()

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return Sheets.Active
            End Get
        End Property

        Public Sub New()
            Sheets.Add()
        End Sub
    End Class

    Public Class Sheets
        Implements IEnumerable
        Private ReadOnly mSheets As New List(Of Worksheet)
        Private mCreated As Integer
        Friend Active As Worksheet

        ''' <summary>As in Excel, the new sheet goes before the active one and becomes active; it is
        ''' named SheetN, N counting the sheets this workbook has had.</summary>
        Public Function Add() As Worksheet
            mCreated += 1
            Dim sheet As New Worksheet With {.Name = "Sheet" & mCreated}
            mSheets.Insert(If(Active Is Nothing, 0, mSheets.IndexOf(Active)), sheet)
            Active = sheet
            Return sheet
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return mSheets.Count
            End Get
        End Property

        ''' <summary>By 1-based position or by sheet name.</summary>
        Default Public ReadOnly Property Item(index As Object) As Worksheet
            Get
                If TypeOf index Is String Then Return mSheets.Find(Function(s) String.Equals(s.Name, CStr(index), StringComparison.OrdinalIgnoreCase))
                Return mSheets(CInt(index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mSheets.GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Public Property Name As String
        Public ReadOnly Property PageSetup As New PageSetup()
        Private ReadOnly mCells As New Dictionary(Of (Row As Integer, Column As Integer), Range)

        ''' <summary>Cells(row, column), both 1-based.</summary>
        Public ReadOnly Property Cells(row As Integer, column As Integer) As Range
            Get
                If row < 1 OrElse column < 1 Then Throw New ArgumentOutOfRangeException()
                If Not mCells.ContainsKey((row, column)) Then mCells((row, column)) = New Range()
                Return mCells((row, column))
            End Get
        End Property

        Friend ReadOnly Property IsEmpty As Boolean
            Get
                Return mCells.Values.All(Function(c) c.Value Is Nothing)
            End Get
        End Property

        ''' <summary>Rows 1 to the last used, columns 1 to the last used; empty cells stay empty.</summary>
        Friend Function ToCsv() As String
            Dim rows As Integer = mCells.Keys.Max(Function(k) k.Row), cols As Integer = mCells.Keys.Max(Function(k) k.Column)
            Dim csv As New StringBuilder()
            For r As Integer = 1 To rows
                Dim fields As New List(Of String)
                For c As Integer = 1 To cols
                    Dim cell As Range = Nothing
                    Dim text As String = If(mCells.TryGetValue((r, c), cell), Convert.ToString(cell.Value, CultureInfo.InvariantCulture), "")
                    If Regex.IsMatch(text, "[,""\r\n]|^\s|\s$") Then text = """" & text.Replace("""", """""") & """"
                    fields.Add(text)
                Next
                csv.Append(String.Join(",", fields)).Append(vbCrLf)
            Next
            Return csv.ToString()
        End Function
    End Class

    Public Class Range
        Public Property Value As Object
    End Class

    Public Class PageSetup
        Public Property LeftHeader As String
        Public Property LeftFooter As String
    End Class

End Namespace
