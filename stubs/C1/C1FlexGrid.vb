' Stand-in for ComponentOne C1FlexGrid, built on DataGridView: row 0 is the column header row and
' data rows are 1..Rows.Count-1; cells hold data, user data and an image (drawn over the cell);
' rows whose AllowMerging is set show runs of equal cells as one band; edit events wrap
' DataGridView's; MouseRow follows the mouse.
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1FlexGrid

    Public Enum AllowMergingEnum
        Spill = 1
        Free
    End Enum

    Public Enum SelectionModeEnum
        Row = 1
    End Enum

    ' A column without ImageAlign shows images at the left.
    Public Enum ImageAlignEnum
        CenterCenter = 1
    End Enum

    Public Class RowColEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
        Public Property Cancel As Boolean

        Friend Sub New(ByVal row As Integer, ByVal col As Integer)
            Me.Row = row
            Me.Col = col
        End Sub
    End Class

    Public Class HitTestInfo
        Public ReadOnly Property Row As Integer

        Friend Sub New(ByVal row As Integer)
            Me.Row = row
        End Sub
    End Class

    Public Class CellStyle
        Friend ReadOnly GridStyle As New DataGridViewCellStyle()

        Public Property Font As Font
            Get
                Return GridStyle.Font
            End Get
            Set(ByVal value As Font)
                GridStyle.Font = value
            End Set
        End Property
    End Class

    Public Class CellStyleCollection
        Private ReadOnly mStyles As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)

        ' Adding a name that exists returns that style.
        Public Function Add(ByVal name As String) As CellStyle
            If Not mStyles.ContainsKey(name) Then mStyles(name) = New CellStyle()
            Return mStyles(name)
        End Function
    End Class

    Public Class Column
        Friend ReadOnly GridColumn As DataGridViewColumn
        Public Property AllowMerging As Boolean
        Public Property ImageAlign As ImageAlignEnum

        Friend Sub New(ByVal c As DataGridViewColumn)
            GridColumn = c
            c.Tag = Me
        End Sub

        Public Property Name As String
            Get
                Return GridColumn.Name
            End Get
            Set(ByVal value As String)
                GridColumn.Name = value
            End Set
        End Property

        Public Property Caption As String
            Get
                Return GridColumn.HeaderText
            End Get
            Set(ByVal value As String)
                GridColumn.HeaderText = value
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return GridColumn.Width
            End Get
            Set(ByVal value As Integer)
                GridColumn.Width = Math.Max(2, value)
            End Set
        End Property

        Public Property AllowSorting As Boolean
            Get
                Return GridColumn.SortMode <> DataGridViewColumnSortMode.NotSortable
            End Get
            Set(ByVal value As Boolean)
                GridColumn.SortMode = If(value, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
            End Set
        End Property

        Public Property AllowEditing As Boolean
            Get
                Return Not GridColumn.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                GridColumn.ReadOnly = Not value
            End Set
        End Property
    End Class

    Public Class ColumnCollection
        Implements IEnumerable
        Private ReadOnly mGrid As DataGridView

        Friend Sub New(ByVal grid As DataGridView)
            mGrid = grid
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mGrid.Columns.Count
            End Get
        End Property

        Public Function Add() As Column
            Dim c As New DataGridViewTextBoxColumn() With {.SortMode = DataGridViewColumnSortMode.NotSortable}
            mGrid.Columns.Add(c)
            Return New Column(c)
        End Function

        Public Sub Remove(ByVal index As Integer)
            mGrid.Columns.RemoveAt(index)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mGrid.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) CType(c.Tag, Column)).GetEnumerator()
        End Function
    End Class

    Public Class Row
        Friend ReadOnly GridRow As DataGridViewRow
        Private mStyle As CellStyle
        Public Property AllowMerging As Boolean

        Friend Sub New(ByVal r As DataGridViewRow)
            GridRow = r
            r.Tag = Me
        End Sub

        Default Public Property Item(ByVal col As Integer) As Object
            Get
                Return GridRow.Cells(col).Value
            End Get
            Set(ByVal value As Object)
                GridRow.Cells(col).Value = value
            End Set
        End Property

        ' The grid's row number: data rows start at 1.
        Public ReadOnly Property Index As Integer
            Get
                Return GridRow.Index + 1
            End Get
        End Property

        Public Property Height As Integer
            Get
                Return GridRow.Height
            End Get
            Set(ByVal value As Integer)
                GridRow.Height = Math.Max(2, value)
            End Set
        End Property

        Public Property Style As CellStyle
            Get
                Return mStyle
            End Get
            Set(ByVal value As CellStyle)
                mStyle = value
                GridRow.DefaultCellStyle = If(value Is Nothing, New DataGridViewCellStyle(), value.GridStyle)
            End Set
        End Property
    End Class

    ' Count includes the header row 0.
    Public Class RowCollection
        Private ReadOnly mGrid As DataGridView

        Friend Sub New(ByVal grid As DataGridView)
            mGrid = grid
        End Sub

        Public Property Count As Integer
            Get
                Return mGrid.Rows.Count + 1
            End Get
            Set(ByVal value As Integer)
                If mGrid.Columns.Count = 0 Then Return ' no data rows without columns
                While mGrid.Rows.Count > Math.Max(0, value - 1)
                    mGrid.Rows.RemoveAt(mGrid.Rows.Count - 1)
                End While
                While mGrid.Rows.Count < value - 1
                    Add()
                End While
            End Set
        End Property

        Public Property DefaultSize As Integer
            Get
                Return mGrid.RowTemplate.Height
            End Get
            Set(ByVal value As Integer)
                mGrid.RowTemplate.Height = value
            End Set
        End Property

        Public Function Add() As Row
            Dim i As Integer = mGrid.Rows.Add()
            Return New Row(mGrid.Rows(i))
        End Function

        Public Sub Remove(ByVal index As Integer)
            mGrid.Rows.RemoveAt(index - 1)
        End Sub
    End Class

    Public Class C1FlexGrid
        Inherits DataGridView

        Private Class CellExtra
            Friend UserData As Object
            Friend Image As Image
        End Class

        Private mMouseRow As Integer = -1
        Private mSelectionMode As SelectionModeEnum
        Private mEditControl As Control
        Public ReadOnly Property Cols As ColumnCollection
        Public Shadows ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Styles As New CellStyleCollection()
        Public Property AllowMerging As AllowMergingEnum
        Public Property ColumnInfo As String

        Public Event BeforeEdit(ByVal sender As Object, ByVal e As RowColEventArgs)
        Public Event StartEdit(ByVal sender As Object, ByVal e As RowColEventArgs)
        Public Event AfterEdit(ByVal sender As Object, ByVal e As RowColEventArgs)
        Public Event ChangeEdit As EventHandler

        Public Sub New()
            Cols = New ColumnCollection(Me)
            Rows = New RowCollection(Me)
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            RowHeadersVisible = False
            ShowCellToolTips = False
            MultiSelect = False
            BackgroundColor = SystemColors.Window
        End Sub

        Public Shadows Property SelectionMode As SelectionModeEnum
            Get
                Return mSelectionMode
            End Get
            Set(ByVal value As SelectionModeEnum)
                mSelectionMode = value
                MyBase.SelectionMode = If(value = SelectionModeEnum.Row, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.CellSelect)
            End Set
        End Property

        ' The current cell; -1 when there is none.
        Public Property Row As Integer
            Get
                Return If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex + 1)
            End Get
            Set(ByVal value As Integer)
                If value >= 1 AndAlso value <= MyBase.Rows.Count AndAlso ColumnCount > 0 Then CurrentCell = Me(Math.Max(0, Col), value - 1)
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return If(CurrentCell Is Nothing, -1, CurrentCell.ColumnIndex)
            End Get
            Set(ByVal value As Integer)
                If value >= 0 AndAlso value < ColumnCount AndAlso MyBase.Rows.Count > 0 Then CurrentCell = Me(value, Math.Max(0, Row - 1))
            End Set
        End Property

        Public ReadOnly Property MouseRow As Integer
            Get
                Return mMouseRow
            End Get
        End Property

        Public Shadows Function HitTest(ByVal x As Integer, ByVal y As Integer) As Global.C1.Win.C1FlexGrid.HitTestInfo
            Return New Global.C1.Win.C1FlexGrid.HitTestInfo(GridRow(x, y))
        End Function

        ' The grid row at a point: 0 is the header, -1 is outside the cells.
        Private Function GridRow(ByVal x As Integer, ByVal y As Integer) As Integer
            Dim h As DataGridView.HitTestInfo = MyBase.HitTest(x, y)
            Select Case h.Type
                Case DataGridViewHitTestType.ColumnHeader : Return 0
                Case DataGridViewHitTestType.Cell : Return h.RowIndex + 1
                Case Else : Return -1
            End Select
        End Function

        Private Function Extra(ByVal row As Integer, ByVal col As Integer, ByVal create As Boolean) As CellExtra
            If row < 1 OrElse row > MyBase.Rows.Count OrElse col < 0 OrElse col >= ColumnCount Then
                If create Then Throw New ArgumentOutOfRangeException("row/col", row & "," & col)
                Return Nothing
            End If
            Dim cell As DataGridViewCell = MyBase.Rows(row - 1).Cells(col)
            If cell.Tag Is Nothing AndAlso create Then cell.Tag = New CellExtra()
            Return TryCast(cell.Tag, CellExtra)
        End Function

        Public Sub Clear()
            For Each r As DataGridViewRow In MyBase.Rows
                For Each c As DataGridViewCell In r.Cells
                    c.Value = Nothing
                    c.Tag = Nothing
                Next
            Next
            Invalidate()
        End Sub

        Public Function GetData(ByVal row As Integer, ByVal col As Integer) As Object
            If row = 0 Then Return Columns(col).HeaderText
            Return MyBase.Rows(row - 1).Cells(col).Value
        End Function

        Public Sub SetData(ByVal row As Integer, ByVal col As Integer, ByVal value As Object)
            If row = 0 Then
                Columns(col).HeaderText = CStr(value)
            Else
                MyBase.Rows(row - 1).Cells(col).Value = value
            End If
        End Sub

        Public Function GetUserData(ByVal row As Integer, ByVal col As Integer) As Object
            Dim x As CellExtra = Extra(row, col, False)
            Return If(x Is Nothing, Nothing, x.UserData)
        End Function

        Public Sub SetUserData(ByVal row As Integer, ByVal col As Integer, ByVal data As Object)
            Extra(row, col, True).UserData = data
        End Sub

        Public Sub SetCellImage(ByVal row As Integer, ByVal col As Integer, ByVal img As Image)
            Extra(row, col, True).Image = img
            InvalidateCell(col, row - 1)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            mMouseRow = GridRow(e.X, e.Y)
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            mMouseRow = -1
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
            Dim a As New RowColEventArgs(e.RowIndex + 1, e.ColumnIndex)
            RaiseEvent BeforeEdit(Me, a)
            If Not a.Cancel Then RaiseEvent StartEdit(Me, a)
            e.Cancel = a.Cancel
            MyBase.OnCellBeginEdit(e)
        End Sub

        Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellEndEdit(e)
            RaiseEvent AfterEdit(Me, New RowColEventArgs(e.RowIndex + 1, e.ColumnIndex))
        End Sub

        Protected Overrides Sub OnEditingControlShowing(ByVal e As DataGridViewEditingControlShowingEventArgs)
            MyBase.OnEditingControlShowing(e)
            If mEditControl IsNot Nothing Then RemoveHandler mEditControl.TextChanged, AddressOf EditTextChanged
            mEditControl = e.Control
            AddHandler mEditControl.TextChanged, AddressOf EditTextChanged
        End Sub

        Private Sub EditTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            If IsCurrentCellInEditMode Then RaiseEvent ChangeEdit(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnCellDoubleClick(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso Not IsCurrentCellInEditMode AndAlso Not Columns(e.ColumnIndex).ReadOnly Then BeginEdit(True)
        End Sub

        ' After the grid paints: merged bands of equal cells, then cell images.
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            For r As Integer = 0 To MyBase.Rows.Count - 1
                Dim gr As DataGridViewRow = MyBase.Rows(r)
                If GetRowDisplayRectangle(r, True).Height = 0 Then Continue For
                Dim wr As Global.C1.Win.C1FlexGrid.Row = TryCast(gr.Tag, Global.C1.Win.C1FlexGrid.Row)
                If AllowMerging <> 0 AndAlso wr IsNot Nothing AndAlso wr.AllowMerging Then
                    Dim c As Integer = 0
                    While c < ColumnCount
                        Dim text As String = Convert.ToString(gr.Cells(c).Value)
                        Dim last As Integer = c
                        While text <> "" AndAlso last + 1 < ColumnCount AndAlso Convert.ToString(gr.Cells(last + 1).Value) = text
                            last += 1
                        End While
                        If last > c Then
                            Dim rect As Rectangle = GetCellDisplayRectangle(c, r, False)
                            For k As Integer = c + 1 To last
                                rect = Rectangle.Union(rect, GetCellDisplayRectangle(k, r, False))
                            Next
                            Dim sel As Boolean = gr.Selected OrElse (CurrentCell IsNot Nothing AndAlso CurrentCell.RowIndex = r AndAlso MyBase.SelectionMode = DataGridViewSelectionMode.FullRowSelect)
                            Dim pick As Func(Of Func(Of DataGridViewCellStyle, Color), Color, Color) = Function(get1, fallback) {get1(gr.DefaultCellStyle), get1(DefaultCellStyle), fallback}.First(Function(v) Not v.IsEmpty)
                            Dim bc As Color = If(sel, pick(Function(st) st.SelectionBackColor, SystemColors.Highlight), pick(Function(st) st.BackColor, SystemColors.Window))
                            Dim fc As Color = If(sel, pick(Function(st) st.SelectionForeColor, SystemColors.HighlightText), pick(Function(st) st.ForeColor, SystemColors.ControlText))
                            Using bg As New SolidBrush(bc), fg As New SolidBrush(fc), fmt As New StringFormat With {.LineAlignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.NoWrap}
                                g.FillRectangle(bg, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
                                g.DrawString(text, If(gr.DefaultCellStyle.Font, Font), fg, New RectangleF(rect.X + 2, rect.Y, rect.Width - 4, rect.Height), fmt)
                            End Using
                        End If
                        c = last + 1
                    End While
                End If
                For c As Integer = 0 To ColumnCount - 1
                    Dim x As CellExtra = TryCast(gr.Cells(c).Tag, CellExtra)
                    If x Is Nothing OrElse x.Image Is Nothing Then Continue For
                    Dim rect As Rectangle = GetCellDisplayRectangle(c, r, False)
                    If rect.Width = 0 Then Continue For
                    Dim col As Column = TryCast(Columns(c).Tag, Column)
                    Dim iw As Integer = Math.Min(x.Image.Width, rect.Width - 2), ih As Integer = Math.Min(x.Image.Height, rect.Height - 2)
                    Dim ix As Integer = If(col IsNot Nothing AndAlso col.ImageAlign = ImageAlignEnum.CenterCenter, rect.X + (rect.Width - iw) \ 2, rect.X + 2)
                    g.DrawImage(x.Image, ix, rect.Y + (rect.Height - ih) \ 2, iw, ih)
                Next
            Next
        End Sub
    End Class

End Namespace
