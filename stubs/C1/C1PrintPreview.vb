' Stand-in for ComponentOne's print preview control (C1.Win.C1Preview.C1PrintPreview): shows the
' blocks a C1PrintDocument recorded (page header, texts, tables with their cells' text and
' images, control images, page footer) on one scrolling white page, so the report can be read.
Imports System.Drawing
Imports System.Windows.Forms
Imports C1.C1PrintDocument

Namespace C1.Win.C1Preview

    Public Class C1PrintPreview
        Inherits UserControl

        Private mDocument As Global.C1.C1PrintDocument.C1PrintDocument
        Private ReadOnly mPage As New PagePanel()

        Public Sub New()
            AutoScroll = True
            BackColor = Color.DarkGray
            Controls.Add(mPage)
        End Sub

        Public Property Document As Global.C1.C1PrintDocument.C1PrintDocument
            Get
                Return mDocument
            End Get
            Set(ByVal value As Global.C1.C1PrintDocument.C1PrintDocument)
                If mDocument IsNot Nothing Then RemoveHandler mDocument.Changed, AddressOf DocumentChanged
                mDocument = value
                If mDocument IsNot Nothing Then AddHandler mDocument.Changed, AddressOf DocumentChanged
                DocumentChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub DocumentChanged(ByVal sender As Object, ByVal e As EventArgs)
            mPage.Document = mDocument
            mPage.Relayout()
            PlacePage()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            PlacePage()
        End Sub

        Private Sub PlacePage()
            mPage.Location = New Point(Math.Max(10, (ClientSize.Width - mPage.Width) \ 2) + AutoScrollPosition.X, 10 + AutoScrollPosition.Y)
            AutoScrollMinSize = New Size(mPage.Width + 20, mPage.Height + 20)
        End Sub
    End Class

    ' The white page; the same code measures (g Is a measuring surface) and draws.
    Friend Class PagePanel
        Inherits Control

        Private Const Dpi As Single = 96
        Friend Document As Global.C1.C1PrintDocument.C1PrintDocument
        Private ReadOnly mDefaultFont As New Font("Arial", 10)

        Public Sub New()
            BackColor = Color.White
            DoubleBuffered = True
            Size = New Size(816, 300)
        End Sub

        Friend Sub Relayout()
            Dim w As Integer = 816, margin As Integer = 48
            If Document IsNot Nothing Then
                Dim m As System.Drawing.Printing.Margins = Document.PageSettings.Margins
                w = CInt(If(Document.PageSettings.Landscape, 11, 8.5) * Dpi)
                margin = CInt(m.Left * Dpi / 100)
            End If
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                Size = New Size(w, Math.Max(300, Render(g, w, margin, False)))
            End Using
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim margin As Integer = 48
            If Document IsNot Nothing Then margin = CInt(Document.PageSettings.Margins.Left * Dpi / 100)
            Render(e.Graphics, Width, margin, True)
        End Sub

        ' Lays out every block from the top; returns the height used.
        Private Function Render(ByVal g As Graphics, ByVal pageWidth As Integer, ByVal margin As Integer, ByVal draw As Boolean) As Integer
            Dim y As Single = margin
            If Document Is Nothing Then Return CInt(y)
            Dim bodyW As Single = pageWidth - 2 * margin
            Dim blocks As List(Of DocBlock) = Document.AllBlocks()
            For i As Integer = 0 To blocks.Count - 1
                Dim b As DocBlock = blocks(i)
                If b Is Document.FooterBlock Then y += 24
                If b.Image IsNot Nothing Then
                    Dim k As Single = Math.Min(1.0F, bodyW / b.Image.Width)
                    Dim sz As New SizeF(b.Image.Width * k, b.Image.Height * k)
                    If draw Then g.DrawImage(b.Image, margin + (bodyW - sz.Width) / 2, y, sz.Width, sz.Height)
                    y += sz.Height + 4
                ElseIf b.IsTable Then
                    y += DrawTable(g, b, margin, bodyW, y, draw)
                Else
                    Dim f As Font = If(b.Font, mDefaultFont)
                    Dim t As String = If(b.Text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
                    Dim h As Single = Math.Max(f.GetHeight(g), g.MeasureString(t, f, CInt(bodyW)).Height)
                    If draw AndAlso t.Trim(ChrW(10)) <> "" Then
                        Using fmt As StringFormat = Format(b.Align, Nothing, True), br As New SolidBrush(If(b.Color.IsEmpty, Color.Black, b.Color))
                            g.DrawString(t, f, br, New RectangleF(margin, y, bodyW, h), fmt)
                        End Using
                    End If
                    y += h
                End If
            Next
            Return CInt(y + margin)
        End Function

        Private Function DrawTable(ByVal g As Graphics, ByVal b As DocBlock, ByVal left As Single, ByVal bodyW As Single, ByVal top As Single, ByVal draw As Boolean) As Single
            Dim n As Integer = b.ColumnWidthsIn.Length
            If n = 0 Then Return 0
            ' Column widths: the given ones, the rest share what is left; shrink all to fit.
            Dim known As Double = b.ColumnWidthsIn.Where(Function(v) Not Double.IsNaN(v)).Sum() * Dpi
            Dim unset As Integer = b.ColumnWidthsIn.Count(Function(v) Double.IsNaN(v))
            Dim share As Double = If(unset > 0, Math.Max(48, (bodyW - known) / unset), 0)
            Dim widths As Single() = b.ColumnWidthsIn.Select(Function(v) CSng(If(Double.IsNaN(v), share, v * Dpi))).ToArray()
            Dim total As Single = widths.Sum()
            If total > bodyW Then
                Dim k As Single = bodyW / total
                widths = widths.Select(Function(v) v * k).ToArray()
                total = bodyW
            End If
            Dim x0 As Single = left
            Select Case b.TableAlign.GetValueOrDefault()
                Case AlignInParentHorzEnum.Center : x0 += (bodyW - total) / 2
                Case AlignInParentHorzEnum.Right, AlignInParentHorzEnum.Far : x0 += bodyW - total
            End Select
            Dim y As Single = top
            For r As Integer = 0 To b.Rows.Count - 1
                Dim row As DocCell() = b.Rows(r)
                Dim h As Single = If(Double.IsNaN(b.RowHeightsIn(r)), 0, CSng(b.RowHeightsIn(r) * Dpi))
                For pass As Integer = 0 To 1
                    Dim x As Single = x0
                    For c As Integer = 0 To n - 1
                        Dim cell As DocCell = row(c)
                        If cell.Covered Then Continue For
                        Dim w As Single = widths.Skip(c).Take(cell.Span).Sum()
                        Dim f As Font = If(cell.Font, mDefaultFont)
                        Dim indent As Single = CSng(cell.IndentIn * Dpi) + 2
                        Dim imgW As Single = 0, imgH As Single = 0
                        If cell.Image IsNot Nothing Then
                            imgH = Math.Min(cell.Image.Height, Math.Max(8, If(h > 0, h - 2, cell.Image.Height)))
                            imgW = cell.Image.Width * imgH / cell.Image.Height
                        End If
                        Dim textRect As New RectangleF(x + indent + If(cell.Text <> "" AndAlso imgW > 0, imgW + 2, 0), y + 1, Math.Max(4, w - indent - 2 - If(cell.Text <> "" AndAlso imgW > 0, imgW + 2, 0)), 0)
                        If pass = 0 Then
                            Dim th As Single = If(cell.Text = "", 0, g.MeasureString(cell.Text, f, New SizeF(textRect.Width, 10000), Format(cell.Align, cell.VAlign, cell.WordWrap)).Height)
                            h = Math.Max(h, Math.Max(th, imgH) + 2)
                        ElseIf draw Then
                            Dim cellRect As New RectangleF(x, y, w, h)
                            If Not cell.BackColor.IsEmpty Then
                                Using br As New SolidBrush(cell.BackColor)
                                    g.FillRectangle(br, cellRect)
                                End Using
                            End If
                            If cell.Image IsNot Nothing Then
                                Dim ix As Single = If(cell.Text <> "", x + indent, x + (w - imgW) / 2)
                                g.DrawImage(cell.Image, ix, y + (h - imgH) / 2, imgW, imgH)
                            End If
                            If cell.Text <> "" Then
                                textRect.Height = h - 2
                                Using fmt As StringFormat = Format(cell.Align, cell.VAlign, cell.WordWrap)
                                    g.DrawString(cell.Text, f, Brushes.Black, textRect, fmt)
                                End Using
                            End If
                            If cell.Outline Then g.DrawRectangle(Pens.Gray, x, y, w, h)
                        End If
                        x += w
                    Next
                Next
                y += h
            Next
            Return y - top
        End Function

        Private Shared Function Format(ByVal align As AlignHorzEnum, ByVal valign As AlignVertEnum?, ByVal wrap As Boolean) As StringFormat
            Dim fmt As New StringFormat()
            Select Case align
                Case AlignHorzEnum.Center : fmt.Alignment = StringAlignment.Center
                Case AlignHorzEnum.Far : fmt.Alignment = StringAlignment.Far
                Case Else : fmt.Alignment = StringAlignment.Near
            End Select
            If valign.HasValue Then fmt.LineAlignment = If(valign.Value = AlignVertEnum.Center, StringAlignment.Center, StringAlignment.Far)
            If Not wrap Then fmt.FormatFlags = StringFormatFlags.NoWrap
            Return fmt
        End Function
    End Class

End Namespace
