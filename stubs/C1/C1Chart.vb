' Stand-in for ComponentOne C1Chart: holds the chart groups, data series, axes and labels the code
' sets and draws them plainly (group 0 as bars unless its ChartType is XYPlot, group 1 as lines)
' with axis titles, value labels, data labels and a legend. The designer's PropBag is only kept.
' Like the real control it redraws whenever the code changes its series, data, axes or labels.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace C1.Win.C1Chart

    Public Enum ColorGeneration
        Standard = 1
    End Enum

    ' A group whose ChartType was never set is drawn as bars.
    Public Enum Chart2DTypeEnum
        XYPlot = 1
    End Enum

    Public Enum LabelCompassEnum
        North = 1
        South
        NorthWest
    End Enum

    ' Other values (1, 2, ...) draw a marker.
    Public Enum SymbolShapeEnum
        None = 0
    End Enum

    Public Enum FillTypeEnum
        Hatch = 1
    End Enum

    Public Enum HatchStyleEnum
        DarkUpwardDiagonal = 1
    End Enum

    Public Enum TickMarksEnum
        None = 0
    End Enum

    Public Enum AnnotationMethodEnum
        ValueLabels = 1
    End Enum

    Public Enum PrintScaleEnum
        Best = 1
        Height
        ScaleToFit
    End Enum

    Public Class ChartLabels
    End Class

    Public Class ChartDataArray
        Friend ReadOnly Values As New List(Of Object)
        Friend Chart As C1Chart
        Public Property DataType As Type

        Public Sub Add(ByVal value As Object)
            If DataType IsNot Nothing AndAlso value IsNot Nothing AndAlso TypeOf value Is IConvertible Then value = Convert.ChangeType(value, DataType)
            Values.Add(value)
            Chart?.Invalidate()
        End Sub

        Default Public Property Item(ByVal index As Integer) As Object
            Get
                Return Values(index)
            End Get
            Set(ByVal value As Object)
                Values(index) = value
                Chart?.Invalidate()
            End Set
        End Property

        Public ReadOnly Property Length As Integer
            Get
                Return Values.Count
            End Get
        End Property

        Public Function IndexOf(ByVal value As Object) As Integer
            Return Values.IndexOf(value)
        End Function
    End Class

    Public Class DataLabelDef
        Public Property Text As String = ""
        Public Property Compass As LabelCompassEnum = LabelCompassEnum.North
        Public Property Visible As Boolean
    End Class

    Public Class FillStyleDef
        Public Property Color1 As Color = Color.Empty
        Public Property Color2 As Color = Color.Empty
        Public Property FillType As FillTypeEnum
        Public Property HatchStyle As HatchStyleEnum = HatchStyleEnum.DarkUpwardDiagonal
    End Class

    Public Class LineStyleDef
        Public Property Color As Color = Color.Empty
        Public Property Thickness As Integer = 1
    End Class

    Public Class SymbolStyleDef
        Public Property Shape As SymbolShapeEnum = SymbolShapeEnum.None
        Public Property Color As Color = Color.Empty
    End Class

    Public Class ChartDataSeries
        Public ReadOnly Property X As New ChartDataArray()
        Public ReadOnly Property Y As New ChartDataArray()
        Public ReadOnly Property DataLabel As New DataLabelDef()
        Public ReadOnly Property FillStyle As New FillStyleDef()
        Public ReadOnly Property LineStyle As New LineStyleDef()
        Public ReadOnly Property SymbolStyle As New SymbolStyleDef()
        Public Property Label As String = ""
    End Class

    Public Class ChartDataSeriesCollection
        Implements IEnumerable(Of ChartDataSeries)
        Friend ReadOnly List As New List(Of ChartDataSeries)
        Friend Chart As C1Chart

        Public Function AddNewSeries() As ChartDataSeries
            Dim s As New ChartDataSeries()
            s.X.Chart = Chart : s.Y.Chart = Chart
            List.Add(s)
            Chart?.Invalidate()
            Return s
        End Function

        Public Sub Clear()
            List.Clear()
            Chart?.Invalidate()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ChartDataSeries) Implements IEnumerable(Of ChartDataSeries).GetEnumerator
            Return List.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class ChartDataDef
        Public ReadOnly Property SeriesList As New ChartDataSeriesCollection()
    End Class

    Public Class ChartGroup
        Public ReadOnly Property ChartData As New ChartDataDef()
        Public Property ChartType As Chart2DTypeEnum
    End Class

    Public Class ChartGroupsCollection
        Friend ReadOnly Groups As ChartGroup() = {New ChartGroup(), New ChartGroup()}

        Default Public ReadOnly Property Item(ByVal index As Integer) As ChartGroup
            Get
                Return Groups(index)
            End Get
        End Property
    End Class

    Public Class ValueLabelsCollection
        Friend ReadOnly List As New List(Of KeyValuePair(Of Double, String))
        Friend Chart As C1Chart

        Public Sub Add(ByVal value As Object, ByVal text As String)
            List.Add(New KeyValuePair(Of Double, String)(C1Chart.ToNumber(value), text))
            Chart?.Invalidate()
        End Sub

        Public Sub Clear()
            List.Clear()
            Chart?.Invalidate()
        End Sub
    End Class

    Public Class Axis
        Private ReadOnly mChart As C1Chart
        Private ReadOnly mKind As Integer  ' 0 = X, 1 = Y (group 0), 2 = Y2 (group 1)
        Private mMin, mMax As Double
        Private mAutoMin As Boolean = True
        Private mAutoMax As Boolean = True
        Public Property Text As String = ""
        Public Property TickMinor As TickMarksEnum
        Public Property AnnoMethod As AnnotationMethodEnum
        Public Property AnnotationRotation As Integer
        Public ReadOnly Property ValueLabels As New ValueLabelsCollection()
        Public Property AutoMinor As Boolean = True
        Public Property AutoMajor As Boolean = True
        Public Property Visible As Boolean = True

        Friend Sub New(ByVal chart As C1Chart, ByVal kind As Integer)
            mChart = chart
            mKind = kind
            ValueLabels.Chart = chart
        End Sub

        Public Sub SetMinMax(ByVal min As Object, ByVal max As Object)
            Me.Min = C1Chart.ToNumber(min)
            Me.Max = C1Chart.ToNumber(max)
        End Sub

        Public Property Min As Double
            Get
                Return If(mAutoMin, AutoRange().Item1, mMin)
            End Get
            Set(ByVal value As Double)
                mMin = value
                mAutoMin = False
                mChart.Invalidate()
            End Set
        End Property

        Public Property Max As Double
            Get
                Return If(mAutoMax, AutoRange().Item2, mMax)
            End Get
            Set(ByVal value As Double)
                mMax = value
                mAutoMax = False
                mChart.Invalidate()
            End Set
        End Property

        ' Turning AutoMax off keeps the maximum it had computed.
        Public Property AutoMax As Boolean
            Get
                Return mAutoMax
            End Get
            Set(ByVal value As Boolean)
                If mAutoMax AndAlso Not value Then mMax = AutoRange().Item2
                mAutoMax = value
                mChart.Invalidate()
            End Set
        End Property

        ' The data's range: X padded by half a step, Y from 0 (or below) up to a round number.
        Private Function AutoRange() As Tuple(Of Double, Double)
            Dim values As New List(Of Double)
            For g As Integer = 0 To 1
                If mKind = 0 OrElse mKind = g + 1 Then
                    For Each s As ChartDataSeries In mChart.ChartGroups(g).ChartData.SeriesList
                        For Each v As Object In If(mKind = 0, s.X, s.Y).Values
                            Dim d As Double = C1Chart.ToNumber(v)
                            If Not Double.IsNaN(d) AndAlso Not Double.IsInfinity(d) Then values.Add(d)
                        Next
                    Next
                End If
            Next
            If values.Count = 0 Then Return Tuple.Create(0.0, 10.0)
            Dim lo As Double = values.Min(), hi As Double = values.Max()
            If mKind = 0 Then
                Dim pad As Double = If(hi > lo, (hi - lo) / Math.Max(2, values.Distinct().Count() - 1) / 2, 1)
                Return Tuple.Create(lo - pad, hi + pad)
            End If
            lo = Math.Min(0, lo)
            If hi <= lo Then hi = lo + 1
            Dim stepSize As Double = Math.Pow(10, Math.Floor(Math.Log10(hi - lo)))
            For Each m As Double In {0.1, 0.2, 0.25, 0.5, 1}
                If Math.Ceiling(hi / (stepSize * m)) * stepSize * m - hi >= 0 AndAlso (hi - lo) / (stepSize * m) <= 10 Then
                    Return Tuple.Create(lo, Math.Ceiling(hi / (stepSize * m)) * stepSize * m)
                End If
            Next
            Return Tuple.Create(lo, Math.Ceiling(hi / stepSize) * stepSize)
        End Function
    End Class

    Public Class ChartAreaDef
        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
        Public ReadOnly Property AxisY2 As Axis

        Friend Sub New(ByVal chart As C1Chart)
            AxisX = New Axis(chart, 0)
            AxisY = New Axis(chart, 1)
            AxisY2 = New Axis(chart, 2)
        End Sub
    End Class

    Public Class C1Chart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.OrangeRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.Sienna, Color.DeepPink, Color.Teal}
        Public ReadOnly Property ChartGroups As New ChartGroupsCollection()
        Public ReadOnly Property ChartArea As ChartAreaDef
        Public Property ColorGeneration As ColorGeneration
        Public Property PropBag As String

        Public Sub New()
            ChartArea = New ChartAreaDef(Me)
            For Each g As ChartGroup In ChartGroups.Groups
                g.ChartData.SeriesList.Chart = Me
            Next
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Friend Shared Function ToNumber(ByVal v As Object) As Double
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Double.NaN
            If TypeOf v Is Date Then Return CDate(v).ToOADate()
            Dim d As Double
            If TypeOf v Is IConvertible AndAlso Double.TryParse(Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, d) Then Return d
            Return Double.NaN
        End Function

        ' Prints the chart on the default printer; with no printer, saves it as a picture in the
        ' user's Documents folder and says where.
        Public Sub PrintChart(ByVal scale As PrintScaleEnum)
            Try
                Using pd As New System.Drawing.Printing.PrintDocument()
                    pd.DefaultPageSettings.Landscape = True
                    AddHandler pd.PrintPage, Sub(s, e)
                                                 Dim r As Rectangle = e.MarginBounds
                                                 Dim k As Double = Math.Min(r.Width / Math.Max(1, Width), r.Height / Math.Max(1, Height))
                                                 If scale = PrintScaleEnum.Height Then k = r.Height / Math.Max(1, Height)
                                                 Dim w As Integer = Math.Min(r.Width, CInt(Width * k)), h As Integer = Math.Min(r.Height, CInt(Height * k))
                                                 If scale = PrintScaleEnum.ScaleToFit Then w = r.Width : h = r.Height
                                                 Draw(e.Graphics, New Rectangle(r.Left, r.Top, w, h))
                                             End Sub
                    If Not pd.PrinterSettings.IsValid Then Throw New InvalidOperationException("No printer.")
                    pd.Print()
                End Using
            Catch ex As Exception
                Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                System.IO.Directory.CreateDirectory(folder)
                Dim file As String = System.IO.Path.Combine(folder, If(String.IsNullOrEmpty(Name), "Chart", Name) & ".png")
                Using bmp As Bitmap = ToBitmap(Math.Max(400, Width), Math.Max(300, Height))
                    bmp.Save(file, System.Drawing.Imaging.ImageFormat.Png)
                End Using
                MessageBox.Show("No printer is set up here, so the chart was saved as " & file, "Print Chart")
            End Try
        End Sub

        Friend Function ToBitmap(ByVal w As Integer, ByVal h As Integer) As Bitmap
            Dim bmp As New Bitmap(w, h)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(If(BackColor.A = 255, BackColor, Color.White))
                Draw(g, New Rectangle(0, 0, w, h))
            End Using
            Return bmp
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        Private Function SeriesColor(ByVal s As ChartDataSeries, ByVal index As Integer, ByVal line As Boolean) As Color
            If line AndAlso Not s.LineStyle.Color.IsEmpty Then Return s.LineStyle.Color
            If Not s.FillStyle.Color1.IsEmpty Then Return s.FillStyle.Color1
            If Not s.LineStyle.Color.IsEmpty Then Return s.LineStyle.Color
            Return Palette(index Mod Palette.Length)
        End Function

        Private Function IsBars(ByVal g As Integer) As Boolean
            Return g = 0 AndAlso ChartGroups(0).ChartType <> Chart2DTypeEnum.XYPlot
        End Function

        Private Shared Function LabelText(ByVal pattern As String, ByVal y As Double) As String
            Return System.Text.RegularExpressions.Regex.Replace(pattern, "\{#YVAL(?::([^}]*))?\}", Function(m) If(m.Groups(1).Success, y.ToString(m.Groups(1).Value), y.ToString()))
        End Function

        Friend Sub Draw(ByVal g As Graphics, ByVal bounds As Rectangle)
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim f As Font = Font
            Dim all As New List(Of Tuple(Of ChartDataSeries, Integer, Integer)) ' series, group, index
            For gi As Integer = 0 To 1
                For Each s As ChartDataSeries In ChartGroups(gi).ChartData.SeriesList
                    all.Add(Tuple.Create(s, gi, all.Count))
                Next
            Next
            ' Legend on the right.
            Dim legendW As Single = 0
            For Each t As Tuple(Of ChartDataSeries, Integer, Integer) In all
                If t.Item1.Label <> "" Then legendW = Math.Max(legendW, g.MeasureString(t.Item1.Label, f).Width + 30)
            Next
            Dim ax As Axis = ChartArea.AxisX, ay As Axis = ChartArea.AxisY, ay2 As Axis = ChartArea.AxisY2
            Dim bottomPad As Single = 30 + If(ax.AnnoMethod = AnnotationMethodEnum.ValueLabels AndAlso ax.ValueLabels.List.Count > 0, CSng(Math.Sin(Math.Abs(ax.AnnotationRotation) * Math.PI / 180) * ax.ValueLabels.List.Select(Function(v) g.MeasureString(v.Value, f).Width).DefaultIfEmpty(0).Max()) + f.Height, f.Height)
            Dim plot As New RectangleF(bounds.Left + 70, bounds.Top + 15, bounds.Width - 90 - legendW, bounds.Height - 30 - bottomPad)
            If plot.Width < 20 OrElse plot.Height < 20 Then Return
            Dim xMin As Double = ax.Min, xMax As Double = ax.Max
            If xMax <= xMin Then xMax = xMin + 1
            Dim px As Func(Of Double, Single) = Function(v) CSng(plot.Left + (v - xMin) / (xMax - xMin) * plot.Width)
            Dim yRange As Func(Of Integer, Tuple(Of Double, Double)) = Function(gi) If(gi = 0, Tuple.Create(ay.Min, ay.Max), Tuple.Create(ay2.Min, ay2.Max))
            Dim py As Func(Of Integer, Double, Single) = Function(gi, v)
                                                             Dim r As Tuple(Of Double, Double) = yRange(gi)
                                                             Dim hi As Double = If(r.Item2 > r.Item1, r.Item2, r.Item1 + 1)
                                                             Return CSng(plot.Bottom - (Math.Max(r.Item1, Math.Min(hi, v)) - r.Item1) / (hi - r.Item1) * plot.Height)
                                                         End Function
            ' Y axis: about five round steps with grid lines.
            Dim raw As Double = Math.Max(1.0E-9, (ay.Max - ay.Min) / 5)
            Dim unit As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Dim yStep As Double = {1, 2, 2.5, 5, 10}.Select(Function(m) m * unit).First(Function(v) v >= raw * 0.999)
            For i As Integer = CInt(Math.Ceiling(ay.Min / yStep - 0.001)) To CInt(Math.Floor(ay.Max / yStep + 0.001))
                Dim v As Double = i * yStep
                Dim yy As Single = py(0, v)
                g.DrawLine(Pens.Gainsboro, plot.Left, yy, plot.Right, yy)
                Dim s As String = v.ToString("0.###")
                g.DrawString(s, f, Brushes.Black, plot.Left - 4 - g.MeasureString(s, f).Width, yy - f.Height / 2.0F)
            Next
            g.DrawRectangle(Pens.Black, plot.X, plot.Y, plot.Width, plot.Height)
            ' X axis annotations: the value labels, else six plain values.
            Dim annos As New List(Of KeyValuePair(Of Double, String))
            If ax.AnnoMethod = AnnotationMethodEnum.ValueLabels Then
                annos.AddRange(ax.ValueLabels.List)
            Else
                Dim isDate As Boolean = all.Any(Function(t) t.Item1.X.Values.Any(Function(v) TypeOf v Is Date))
                For i As Integer = 0 To 5
                    Dim v As Double = xMin + (xMax - xMin) * i / 5
                    annos.Add(New KeyValuePair(Of Double, String)(v, If(isDate, Date.FromOADate(v).ToString("MMM yy"), v.ToString("0.##"))))
                Next
            End If
            For Each a As KeyValuePair(Of Double, String) In annos
                If a.Key < xMin OrElse a.Key > xMax Then Continue For
                Dim xx As Single = px(a.Key)
                g.DrawLine(Pens.Black, xx, plot.Bottom, xx, plot.Bottom + 4)
                Dim st As GraphicsState = g.Save()
                g.TranslateTransform(xx, plot.Bottom + 6)
                g.RotateTransform(-ax.AnnotationRotation)
                Dim tw As Single = g.MeasureString(a.Value, f).Width
                g.DrawString(a.Value, f, Brushes.Black, If(ax.AnnotationRotation = 0, -tw / 2, -tw), If(ax.AnnotationRotation = 0, 0, -f.Height / 2))
                g.Restore(st)
            Next
            ' Axis titles.
            Using center As New StringFormat With {.Alignment = StringAlignment.Center}
                g.DrawString(ax.Text, f, Brushes.Black, plot.Left + plot.Width / 2, bounds.Bottom - f.Height - 4, center)
                Dim st As GraphicsState = g.Save()
                g.TranslateTransform(bounds.Left + 4, plot.Top + plot.Height / 2)
                g.RotateTransform(-90)
                g.DrawString(ay.Text, f, Brushes.Black, 0, 0, center)
                g.Restore(st)
            End Using
            ' Bars: group 0 side by side around each X value.
            Dim bars As List(Of Tuple(Of ChartDataSeries, Integer, Integer)) = all.Where(Function(t) IsBars(t.Item2)).ToList()
            Dim xs As List(Of Double) = bars.SelectMany(Function(t) t.Item1.X.Values.Select(Function(v) ToNumber(v))).Where(Function(v) Not Double.IsNaN(v)).Distinct().OrderBy(Function(v) v).ToList()
            Dim stepX As Double = (xMax - xMin) / 10
            For i As Integer = 1 To xs.Count - 1
                stepX = Math.Min(stepX, xs(i) - xs(i - 1))
            Next
            Dim slot As Single = CSng(stepX / (xMax - xMin) * plot.Width * 0.8)
            Dim labels As New List(Of Action)
            For bi As Integer = 0 To bars.Count - 1
                Dim s As ChartDataSeries = bars(bi).Item1
                Dim c As Color = SeriesColor(s, bars(bi).Item3, False)
                Dim bw As Single = slot / bars.Count
                Using br As Brush = If(s.FillStyle.FillType = FillTypeEnum.Hatch, New HatchBrush(HatchStyle.DarkUpwardDiagonal, If(s.FillStyle.Color2.IsEmpty, Color.White, s.FillStyle.Color2), c), CType(New SolidBrush(c), Brush))
                    For i As Integer = 0 To Math.Min(s.X.Length, s.Y.Length) - 1
                        Dim xv As Double = ToNumber(s.X(i)), yv As Double = ToNumber(s.Y(i))
                        If Double.IsNaN(xv) OrElse Double.IsNaN(yv) OrElse xv < xMin OrElse xv > xMax Then Continue For
                        Dim left As Single = px(xv) - slot / 2 + bi * bw
                        Dim top As Single = py(0, yv), baseY As Single = py(0, Math.Max(ay.Min, Math.Min(0, ay.Max)))
                        Dim r As New RectangleF(left, Math.Min(top, baseY), bw, Math.Abs(baseY - top))
                        g.FillRectangle(br, r)
                        g.DrawRectangle(Pens.DimGray, r.X, r.Y, r.Width, r.Height)
                        If s.DataLabel.Visible Then
                            Dim txt As String = LabelText(s.DataLabel.Text, yv), cx As Single = left + bw / 2, ty As Single = top
                            labels.Add(Sub() DrawLabel(g, f, txt, cx, ty, s.DataLabel.Compass))
                        End If
                    Next
                End Using
            Next
            ' Lines: every other series, against its own group's Y axis.
            For Each t As Tuple(Of ChartDataSeries, Integer, Integer) In all.Where(Function(a) Not IsBars(a.Item2))
                Dim s As ChartDataSeries = t.Item1
                Dim pts As New List(Of PointF)
                Dim values As New List(Of Double)
                For i As Integer = 0 To Math.Min(s.X.Length, s.Y.Length) - 1
                    Dim xv As Double = ToNumber(s.X(i)), yv As Double = ToNumber(s.Y(i))
                    If Double.IsNaN(xv) OrElse Double.IsNaN(yv) Then Continue For
                    pts.Add(New PointF(px(Math.Max(xMin, Math.Min(xMax, xv))), py(t.Item2, yv)))
                    values.Add(yv)
                Next
                Dim c As Color = SeriesColor(s, t.Item3, True)
                Using pen As New Pen(c, Math.Max(1, s.LineStyle.Thickness)), sb As New SolidBrush(If(s.SymbolStyle.Color.IsEmpty, c, s.SymbolStyle.Color))
                    If pts.Count > 1 Then g.DrawLines(pen, pts.ToArray())
                    For i As Integer = 0 To pts.Count - 1
                        Dim p As PointF = pts(i)
                        If s.SymbolStyle.Shape <> SymbolShapeEnum.None Then
                            Select Case CInt(s.SymbolStyle.Shape) Mod 3
                                Case 0 : g.FillPolygon(sb, {New PointF(p.X, p.Y - 5), New PointF(p.X + 5, p.Y + 4), New PointF(p.X - 5, p.Y + 4)})
                                Case 1 : g.FillEllipse(sb, p.X - 4, p.Y - 4, 8, 8)
                                Case Else : g.FillRectangle(sb, p.X - 4, p.Y - 4, 8, 8)
                            End Select
                        End If
                        If s.DataLabel.Visible Then
                            Dim txt As String = LabelText(s.DataLabel.Text, values(i)), q As PointF = p
                            labels.Add(Sub() DrawLabel(g, f, txt, q.X, q.Y, s.DataLabel.Compass))
                        End If
                    Next
                End Using
            Next
            For Each a As Action In labels
                a()
            Next
            ' Legend.
            Dim ly As Single = plot.Top
            For Each t As Tuple(Of ChartDataSeries, Integer, Integer) In all
                If t.Item1.Label = "" Then Continue For
                Dim lx As Single = plot.Right + 10
                Dim c As Color = SeriesColor(t.Item1, t.Item3, Not IsBars(t.Item2))
                If IsBars(t.Item2) Then
                    Using br As Brush = If(t.Item1.FillStyle.FillType = FillTypeEnum.Hatch, New HatchBrush(HatchStyle.DarkUpwardDiagonal, If(t.Item1.FillStyle.Color2.IsEmpty, Color.White, t.Item1.FillStyle.Color2), c), CType(New SolidBrush(c), Brush))
                        g.FillRectangle(br, lx, ly + 2, 14, f.Height - 4)
                    End Using
                    g.DrawRectangle(Pens.DimGray, lx, ly + 2, 14, f.Height - 4)
                Else
                    Using pen As New Pen(c, Math.Max(2, t.Item1.LineStyle.Thickness))
                        g.DrawLine(pen, lx, ly + f.Height / 2.0F, lx + 14, ly + f.Height / 2.0F)
                    End Using
                End If
                g.DrawString(t.Item1.Label, f, Brushes.Black, lx + 20, ly)
                ly += f.Height + 4
            Next
        End Sub

        Private Shared Sub DrawLabel(ByVal g As Graphics, ByVal f As Font, ByVal txt As String, ByVal x As Single, ByVal y As Single, ByVal compass As LabelCompassEnum)
            Dim sz As SizeF = g.MeasureString(txt, f)
            Dim p As PointF
            Select Case compass
                Case LabelCompassEnum.South : p = New PointF(x - sz.Width / 2, y + 2)
                Case LabelCompassEnum.NorthWest : p = New PointF(x - sz.Width, y - sz.Height)
                Case Else : p = New PointF(x - sz.Width / 2, y - sz.Height)
            End Select
            Using br As New SolidBrush(Color.FromArgb(200, Color.White))
                g.FillRectangle(br, p.X + 1, p.Y + 1, sz.Width - 2, sz.Height - 2)
            End Using
            g.DrawString(txt, f, Brushes.Black, p)
        End Sub
    End Class

End Namespace
