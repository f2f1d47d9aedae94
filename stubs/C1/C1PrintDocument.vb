' Stand-in for ComponentOne C1PrintDocument: records what is rendered (text, tables with their
' cells' text and images, control images) as a list of blocks in order, so that a report can be
' read back (ToString) and shown by C1.Win.C1Preview.C1PrintPreview. No page layout, no printing.
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.C1PrintDocument

    Public Enum UnitTypeEnum
        Inch = 0
        Point
        Twip
    End Enum

    Public Enum AlignHorzEnum
        NotSet = 0
        Left
        Near
        Center
        Far
    End Enum

    Public Enum AlignVertEnum
        Center = 1
        Bottom
        Far
    End Enum

    Public Enum AlignInParentHorzEnum
        Center = 1
        Right
        Far
    End Enum

    Friend Module Units
        Friend Function PerInch(ByVal unit As UnitTypeEnum) As Double
            Select Case unit
                Case UnitTypeEnum.Point : Return 72
                Case UnitTypeEnum.Twip : Return 1440
                Case Else : Return 1
            End Select
        End Function

        ' "0.3in", ".5in", "12pt", "2cm", "10mm"; a bare number is in the document's unit.
        Friend Function ParseInches(ByVal s As String, ByVal unit As UnitTypeEnum) As Double
            Dim t As String = If(s, "").Trim().ToLowerInvariant()
            Dim div As Double = PerInch(unit)
            For Each suffix As String() In {New String() {"in", "1"}, New String() {"pt", "72"}, New String() {"cm", "2.54"}, New String() {"mm", "25.4"}, New String() {"tw", "1440"}}
                If t.EndsWith(suffix(0)) Then
                    t = t.Substring(0, t.Length - suffix(0).Length).Trim()
                    div = Double.Parse(suffix(1), Globalization.CultureInfo.InvariantCulture)
                    Exit For
                End If
            Next
            Dim v As Double
            If Not Double.TryParse(t, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, v) Then Return Double.NaN
            Return v / div
        End Function
    End Module

    Public Class LineDef
        Public Property Empty As Boolean
    End Class

    Public Class BordersDef
        Friend Explicit As Boolean?
        Public Property AllEmpty As Boolean
            Get
                Return Explicit.GetValueOrDefault(False)
            End Get
            Set(ByVal value As Boolean)
                Explicit = value
            End Set
        End Property
    End Class

    Public Class ImageAlignDef
        Public Property StretchHorz As Boolean = True
        Public Property StretchVert As Boolean = True
    End Class

    Public Class UnitRectangle
        Friend LeftIn, TopIn, RightIn, BottomIn As Double
        Private mLeft, mTop, mRight, mBottom As String

        Friend Sub New()
        End Sub

        Public Sub New(ByVal left As Double, ByVal top As Double, ByVal right As Double, ByVal bottom As Double, ByVal unit As UnitTypeEnum)
            Dim d As Double = PerInch(unit)
            LeftIn = left / d : TopIn = top / d : RightIn = right / d : BottomIn = bottom / d
        End Sub

        Public Property LeftStr As String
            Get
                Return mLeft
            End Get
            Set(ByVal value As String)
                mLeft = value : LeftIn = Num(ParseInches(value, UnitTypeEnum.Inch))
            End Set
        End Property

        Public Property TopStr As String
            Get
                Return mTop
            End Get
            Set(ByVal value As String)
                mTop = value : TopIn = Num(ParseInches(value, UnitTypeEnum.Inch))
            End Set
        End Property

        Public Property RightStr As String
            Get
                Return mRight
            End Get
            Set(ByVal value As String)
                mRight = value : RightIn = Num(ParseInches(value, UnitTypeEnum.Inch))
            End Set
        End Property

        Public Property BottomStr As String
            Get
                Return mBottom
            End Get
            Set(ByVal value As String)
                mBottom = value : BottomIn = Num(ParseInches(value, UnitTypeEnum.Inch))
            End Set
        End Property

        Private Shared Function Num(ByVal v As Double) As Double
            Return If(Double.IsNaN(v), 0, v)
        End Function
    End Class

    ' One style class serves documents, tables, rows, columns, cells and texts.
    Public Class Style
        Friend AlignInParent As AlignInParentHorzEnum?
        Friend AlignVert As AlignVertEnum?
        Public Property Font As Font
        Public Property BackColor As Color = Color.Empty
        Public Property TextAlignHorz As AlignHorzEnum = AlignHorzEnum.NotSet
        Public Property WordWrap As Boolean = True
        Public Property Padding As New UnitRectangle()
        Public ReadOnly Property Borders As New BordersDef()
        Public ReadOnly Property BorderTableHorz As New LineDef()
        Public ReadOnly Property BorderTableVert As New LineDef()
        Public ReadOnly Property ImageAlign As New ImageAlignDef()

        Public Property AlignInParentHorz As AlignInParentHorzEnum
            Get
                Return AlignInParent.GetValueOrDefault()
            End Get
            Set(ByVal value As AlignInParentHorzEnum)
                AlignInParent = value
            End Set
        End Property

        Public Property TextAlignVert As AlignVertEnum
            Get
                Return AlignVert.GetValueOrDefault()
            End Get
            Set(ByVal value As AlignVertEnum)
                AlignVert = value
            End Set
        End Property
    End Class

    Public MustInherit Class RenderObject
    End Class

    Public Class RenderText
        Inherits RenderObject
        Public Property Text As String = ""
        Public ReadOnly Property Style As New Style()

        Friend Sub New()
        End Sub
    End Class

    Public Class RenderImage
        Inherits RenderObject
        Public Property Image As Image

        Public Sub New(ByVal doc As C1PrintDocument)
        End Sub
    End Class

    Public Class DocumentElementWithRO
        Private mText As RenderText
        Public Property RenderObject As RenderObject

        Friend Sub New()
        End Sub

        Public ReadOnly Property RenderText As RenderText
            Get
                If mText Is Nothing Then mText = New RenderText()
                Return mText
            End Get
        End Property

        Friend ReadOnly Property TextOrNothing As RenderText
            Get
                Return mText
            End Get
        End Property
    End Class

    ' A table cell; Style and StyleTableCell of a cell are the same style.
    Public Class TableCell
        Inherits DocumentElementWithRO
        Public Property SpanColumns As Integer = 1
        Public ReadOnly Property Style As New Style()

        Public ReadOnly Property StyleTableCell As Style
            Get
                Return Style
            End Get
        End Property
    End Class

    Public Class TableColumn
        Private ReadOnly mDoc As C1PrintDocument
        Private mWidthStr As String
        Friend WidthIn As Double = Double.NaN
        Public ReadOnly Property StyleTableCell As New Style()

        Friend Sub New(ByVal doc As C1PrintDocument)
            mDoc = doc
        End Sub

        Public Property WidthStr As String
            Get
                Return mWidthStr
            End Get
            Set(ByVal value As String)
                mWidthStr = value
                WidthIn = ParseInches(value, mDoc.DefaultUnit)
            End Set
        End Property

        Public Property Width As Double
            Get
                Return WidthIn * PerInch(mDoc.DefaultUnit)
            End Get
            Set(ByVal value As Double)
                WidthIn = value / PerInch(mDoc.DefaultUnit)
                mWidthStr = Nothing
            End Set
        End Property
    End Class

    Public Class TableColumnCollection
        Private ReadOnly mDoc As C1PrintDocument
        Friend ReadOnly List As New List(Of TableColumn)

        Friend Sub New(ByVal doc As C1PrintDocument)
            mDoc = doc
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As TableColumn
            Get
                Grow(index + 1)
                Return List(index)
            End Get
        End Property

        Public Function Add() As Integer
            List.Add(New TableColumn(mDoc))
            Return List.Count - 1
        End Function

        Public Sub AddSome(ByVal count As Integer)
            For i As Integer = 1 To count
                Add()
            Next
        End Sub

        ' Sets the width of every column, e.g. "0.505in".
        Public WriteOnly Property AllWidths As String
            Set(ByVal value As String)
                For Each c As TableColumn In List
                    c.WidthStr = value
                Next
            End Set
        End Property

        Friend Sub Grow(ByVal count As Integer)
            While List.Count < count
                Add()
            End While
        End Sub
    End Class

    Public Class TableRow
        Private ReadOnly mDoc As C1PrintDocument
        Private mHeightStr As String
        Friend HeightIn As Double = Double.NaN
        Friend ReadOnly Cells As New List(Of TableCell)
        Public Property AutoHeight As Boolean
        Public ReadOnly Property StyleTableCell As New Style()

        Friend Sub New(ByVal doc As C1PrintDocument)
            mDoc = doc
        End Sub

        Public Property HeightStr As String
            Get
                Return mHeightStr
            End Get
            Set(ByVal value As String)
                mHeightStr = value
                HeightIn = ParseInches(value, mDoc.DefaultUnit)
            End Set
        End Property

        Public ReadOnly Property Cell(ByVal column As Integer) As TableCell
            Get
                While Cells.Count <= column
                    Cells.Add(New TableCell())
                End While
                Return Cells(column)
            End Get
        End Property
    End Class

    Public Class TableRowCollection
        Private ReadOnly mDoc As C1PrintDocument
        Friend ReadOnly List As New List(Of TableRow)

        Friend Sub New(ByVal doc As C1PrintDocument)
            mDoc = doc
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As TableRow
            Get
                While List.Count <= index
                    Add()
                End While
                Return List(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Function Add() As Integer
            List.Add(New TableRow(mDoc))
            Return List.Count - 1
        End Function

        Public Sub AddSome(ByVal count As Integer)
            For i As Integer = 1 To count
                Add()
            Next
        End Sub

        Public Sub RemoveAt(ByVal index As Integer)
            List.RemoveAt(index)
        End Sub
    End Class

    ' The rows of a table's header or body.
    Public Class TableBody
        Private ReadOnly mTable As RenderTable
        Public ReadOnly Property Rows As TableRowCollection

        Friend Sub New(ByVal table As RenderTable, ByVal doc As C1PrintDocument)
            mTable = table
            Rows = New TableRowCollection(doc)
        End Sub

        ' Rows and columns grow as needed to hold the cell.
        Public ReadOnly Property Cell(ByVal row As Integer, ByVal column As Integer) As TableCell
            Get
                mTable.Columns.Grow(column + 1)
                Return Rows(row).Cell(column)
            End Get
        End Property
    End Class

    Public Class RenderTable
        Inherits RenderObject
        Public ReadOnly Property Style As New Style()
        Public ReadOnly Property StyleTableCell As New Style()
        Public ReadOnly Property Columns As TableColumnCollection
        Public ReadOnly Property Header As TableBody
        Public ReadOnly Property Body As TableBody
        Public Property CanSplit As Boolean

        Public Sub New(ByVal doc As C1PrintDocument)
            Columns = New TableColumnCollection(doc)
            Header = New TableBody(Me, doc)
            Body = New TableBody(Me, doc)
        End Sub
    End Class

    Public Class NewPageStartedEventArgs
        Inherits EventArgs

        Friend Sub New()
        End Sub
    End Class

    Public Class PageArea
        Public Property Height As Double
        Public Property RenderObject As RenderObject
    End Class

    Public Class PageSettingsDef
        Public Property Landscape As Boolean
        Public ReadOnly Property Margins As New System.Drawing.Printing.Margins(100, 100, 100, 100)
    End Class

    ' What was recorded: a text, an image, or a table snapshot (rows of cells).
    Friend Class DocCell
        Friend Text As String = ""
        Friend Image As Image
        Friend Span As Integer = 1
        Friend Covered As Boolean
        Friend Font As Font
        Friend BackColor As Color
        Friend Align As AlignHorzEnum
        Friend VAlign As AlignVertEnum?
        Friend IndentIn As Double
        Friend Outline As Boolean
        Friend WordWrap As Boolean = True
    End Class

    Friend Class DocBlock
        Friend Text As String
        Friend Font As Font
        Friend Color As Color = Color.Black
        Friend Align As AlignHorzEnum
        Friend Image As Image
        Friend ColumnWidthsIn As Double()
        Friend RowHeightsIn As List(Of Double)
        Friend Rows As List(Of DocCell())
        Friend TableAlign As AlignInParentHorzEnum?

        Friend ReadOnly Property IsTable As Boolean
            Get
                Return Rows IsNot Nothing
            End Get
        End Property

        Friend Function ToText() As String
            If Image IsNot Nothing Then Return "[image " & Image.Width & "x" & Image.Height & "]"
            If Not IsTable Then Return If(Text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).TrimEnd(ChrW(10)).Replace(vbLf, Environment.NewLine)
            Dim sb As New System.Text.StringBuilder()
            For Each row As DocCell() In Rows
                Dim parts As New List(Of String)
                For Each c As DocCell In row
                    If c.Covered Then Continue For
                    Dim t As String = If(c.Image IsNot Nothing, "[image]" & If(c.Text = "", "", " "), "") & c.Text
                    parts.Add(t.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " "))
                Next
                sb.AppendLine(String.Join(" | ", parts).TrimEnd(" "c, "|"c))
            Next
            Return sb.ToString().TrimEnd(ChrW(13), ChrW(10))
        End Function
    End Class

    Public Class C1PrintDocument
        Private mCurrentPage As Integer
        Friend ReadOnly Blocks As New List(Of DocBlock)
        Friend HeaderBlock, FooterBlock As DocBlock
        Friend Event Changed As EventHandler

        Public Event NewPageStarted(ByVal sender As C1PrintDocument, ByVal e As NewPageStartedEventArgs)

        Public ReadOnly Property PageSettings As New PageSettingsDef()
        Public ReadOnly Property PageHeader As New PageArea()
        Public ReadOnly Property PageFooter As New PageArea()
        Public ReadOnly Property Style As New Style()
        Public Property DefaultUnit As UnitTypeEnum = UnitTypeEnum.Inch

        Public ReadOnly Property CurrentPage As Integer
            Get
                Return mCurrentPage
            End Get
        End Property

        ' Letter paper less margins (hundredths of an inch) and header/footer, in DefaultUnit.
        Public ReadOnly Property BodyAreaSize As SizeF
            Get
                Dim m As System.Drawing.Printing.Margins = PageSettings.Margins
                Dim w As Double = If(PageSettings.Landscape, 11, 8.5) - (m.Left + m.Right) / 100.0
                Dim h As Double = If(PageSettings.Landscape, 8.5, 11) - (m.Top + m.Bottom) / 100.0 - PageHeader.Height - PageFooter.Height
                Dim k As Double = PerInch(DefaultUnit)
                Return New SizeF(CSng(w * k), CSng(h * k))
            End Get
        End Property

        Public Sub StartDoc()
            Blocks.Clear()
            HeaderBlock = Nothing
            FooterBlock = Nothing
            mCurrentPage = 1
            RaiseEvent NewPageStarted(Me, New NewPageStartedEventArgs())
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub EndDoc()
            HeaderBlock = Snapshot(PageHeader.RenderObject)
            FooterBlock = Snapshot(PageFooter.RenderObject)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub RenderBlock(ByVal ro As RenderObject)
            Dim b As DocBlock = Snapshot(ro)
            If b IsNot Nothing Then Blocks.Add(b)
        End Sub

        Public Sub RenderBlockText(ByVal text As String)
            Blocks.Add(New DocBlock With {.Text = text, .Align = AlignHorzEnum.NotSet})
        End Sub

        Public Sub RenderBlockText(ByVal text As String, ByVal font As Font, ByVal color As Color, ByVal align As AlignHorzEnum)
            Blocks.Add(New DocBlock With {.Text = text, .Font = font, .Color = color, .Align = align})
        End Sub

        ' Records a picture of the control, at most as wide as the page body (96 pixels an inch).
        Public Sub RenderBlockControlImage(ByVal ctl As Control)
            Dim w As Integer = Math.Max(1, ctl.Width), h As Integer = Math.Max(1, ctl.Height)
            Dim k As Double = Math.Min(1.0, BodyAreaSize.Width / PerInch(DefaultUnit) * 96 / w)
            Dim bw As Integer = Math.Max(1, CInt(w * k)), bh As Integer = Math.Max(1, CInt(h * k))
            Dim bmp As Bitmap
            Dim chart As Global.C1.Win.C1Chart.C1Chart = TryCast(ctl, Global.C1.Win.C1Chart.C1Chart)
            If chart IsNot Nothing Then
                bmp = chart.ToBitmap(bw, bh)
            Else
                bmp = New Bitmap(bw, bh)
                Dim oldSize As Size = ctl.Size
                ctl.Size = New Size(bw, bh)
                ctl.DrawToBitmap(bmp, New Rectangle(0, 0, bw, bh))
                ctl.Size = oldSize
            End If
            Blocks.Add(New DocBlock With {.Image = bmp})
        End Sub

        ' The recorded content as plain text: page header, blocks in order, page footer. A table
        ' gives one line per row with its cells separated by " | "; an image gives "[image]".
        Public Overrides Function ToString() As String
            Dim lines As New List(Of String)
            For Each b As DocBlock In AllBlocks()
                lines.Add(b.ToText())
            Next
            Return String.Join(Environment.NewLine, lines)
        End Function

        Friend Function AllBlocks() As List(Of DocBlock)
            Dim all As New List(Of DocBlock)
            If HeaderBlock IsNot Nothing Then all.Add(HeaderBlock)
            all.AddRange(Blocks)
            If FooterBlock IsNot Nothing Then all.Add(FooterBlock)
            Return all
        End Function

        Private Function Snapshot(ByVal ro As RenderObject) As DocBlock
            If ro Is Nothing Then Return Nothing
            If TypeOf ro Is RenderText Then
                Dim t As RenderText = DirectCast(ro, RenderText)
                Return New DocBlock With {.Text = t.Text, .Font = t.Style.Font, .Align = t.Style.TextAlignHorz}
            End If
            If TypeOf ro Is RenderImage Then Return New DocBlock With {.Image = DirectCast(ro, RenderImage).Image}
            Dim tbl As RenderTable = DirectCast(ro, RenderTable)
            Dim b As New DocBlock With {.Rows = New List(Of DocCell()), .RowHeightsIn = New List(Of Double)}
            b.TableAlign = If(tbl.Style.AlignInParent, Style.AlignInParent)
            Dim nCols As Integer = tbl.Columns.List.Count
            For Each part As TableBody In {tbl.Header, tbl.Body}
                For Each r As TableRow In part.Rows.List
                    nCols = Math.Max(nCols, r.Cells.Count)
                Next
            Next
            tbl.Columns.Grow(nCols)
            b.ColumnWidthsIn = tbl.Columns.List.Select(Function(c) c.WidthIn).ToArray()
            Dim grid As Boolean = Not tbl.Style.Borders.AllEmpty
            For Each part As TableBody In {tbl.Header, tbl.Body}
                For Each r As TableRow In part.Rows.List
                    Dim cells(nCols - 1) As DocCell
                    For c As Integer = 0 To nCols - 1
                        Dim col As TableColumn = tbl.Columns.List(c)
                        Dim tc As TableCell = If(c < r.Cells.Count, r.Cells(c), New TableCell())
                        If cells(c) IsNot Nothing Then Continue For
                        Dim chain As Style() = {If(tc.TextOrNothing Is Nothing, Nothing, tc.TextOrNothing.Style), tc.Style, r.StyleTableCell, col.StyleTableCell, tbl.StyleTableCell}
                        Dim d As New DocCell()
                        d.Text = If(tc.TextOrNothing Is Nothing, "", If(tc.TextOrNothing.Text, ""))
                        Dim img As RenderImage = TryCast(tc.RenderObject, RenderImage)
                        If img IsNot Nothing Then d.Image = img.Image
                        Dim inner As RenderText = TryCast(tc.RenderObject, RenderText)
                        If inner IsNot Nothing AndAlso d.Text = "" Then d.Text = inner.Text
                        d.Span = Math.Max(1, Math.Min(tc.SpanColumns, nCols - c))
                        d.Font = chain.Where(Function(s) s IsNot Nothing AndAlso s.Font IsNot Nothing).Select(Function(s) s.Font).FirstOrDefault()
                        d.BackColor = tc.Style.BackColor
                        d.Align = chain.Where(Function(s) s IsNot Nothing AndAlso s.TextAlignHorz <> AlignHorzEnum.NotSet).Select(Function(s) s.TextAlignHorz).FirstOrDefault()
                        d.VAlign = chain.Where(Function(s) s IsNot Nothing AndAlso s.AlignVert.HasValue).Select(Function(s) s.AlignVert).FirstOrDefault()
                        d.WordWrap = chain.Skip(1).All(Function(s) s.WordWrap)
                        d.IndentIn = tc.Style.Padding.LeftIn
                        Dim horzEmpty As Boolean = chain.Skip(1).Any(Function(s) s.BorderTableHorz.Empty)
                        Dim vertEmpty As Boolean = chain.Skip(1).Any(Function(s) s.BorderTableVert.Empty)
                        d.Outline = tc.Style.Borders.Explicit.HasValue AndAlso Not tc.Style.Borders.AllEmpty OrElse
                                    (grid AndAlso Not (horzEmpty AndAlso vertEmpty))
                        cells(c) = d
                        For k As Integer = 1 To d.Span - 1
                            cells(c + k) = New DocCell With {.Covered = True}
                        Next
                    Next
                    b.Rows.Add(cells)
                    b.RowHeightsIn.Add(r.HeightIn)
                Next
            Next
            Return b
        End Function
    End Class

End Namespace
