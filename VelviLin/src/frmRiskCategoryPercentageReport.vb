' Builds a month-by-month report of how one risk area's assessments split across score brackets,
' shown as a chart, a grid and a printable document. Two queries run against the database
' connection from the system configuration: one sums scores per month, the other gives each
' bracket's share of the month's assessment count. Each bracket becomes a chart series pre-filled
' with a zero for every month in range. The grid is then rebuilt by reading those series back, so
' LoadChartData must run before LoadDataViewFromChart. The date pickers and track bar keep the
' range a set number of months long, and printing renders the chart image and the grid into a C1
' print document with a header and footer on each page.
Imports System.Drawing.Printing
Imports C1.C1PrintDocument
Imports C1.Win.C1Chart
Imports ADODB
Imports System.Globalization

''' <summary>
''' The current range lives in mStartDate and mEndDate; every query, axis label, series point and
''' grid column is built from these two fields, which are refreshed at the top of LoadChartData.
''' </summary>
Public Class frmRiskCategoryPercentageReport
    Private mSystemConfig As cSystemConfiguration
    Private mRiskArea As cRiskArea

    Private mStartDate As Date
    Private mEndDate As Date

    ''' <summary>
    ''' Per-month accumulators indexed from 0 for the month of mStartDate; both are resized in
    ''' LoadChartData to one slot more than the number of months in range.
    ''' </summary>
    Private mMonthlyFlights() As Integer
    Private mMonthlyRisk() As Integer
    ''' <summary>
    ''' Running totals reset by LoadChartData; mTotalRisk is the sum of the monthly score totals,
    ''' and mTotalFlights is added to afterwards by LoadDataViewFromChart.
    ''' </summary>
    Private mTotalFlights As Integer = 0
    Private mTotalRisk As Integer = 0

    ''' <summary>
    ''' True when the start picker last had focus, so SetDates keeps the start fixed and moves the
    ''' end; False after the end picker gets focus, so the start is moved instead.
    ''' </summary>
    Private mLeftToRight As Boolean = True

    ''' <summary>
    ''' Symbol colours handed out in turn to new series, starting again from the first after the
    ''' fifth, independent of the bracket fill colour.
    ''' </summary>
    Private SecondaryColors() As Color = {Drawing.Color.Black, Color.Fuchsia, Color.Purple, Color.Cyan, Color.Gray}

    Public Sub New(ByVal RiskArea As cRiskArea, ByVal SystemConfiguration As cSystemConfiguration)

        InitializeComponent()

        ' The risk area and configuration are stored before the pickers are set, since a change to
        ' DateTimePicker1 runs its ValueChanged handler, which queries through both; the start is
        ' set eleven months before FirstDay(Now) to go with a track bar length of 12.
        mSystemConfig = SystemConfiguration
        mRiskArea = RiskArea

        DateTimePicker1.Value = FirstDay(Now).AddMonths(-11)
        TrackBar.Value = 12
    End Sub

    ''' <summary>
    ''' The grid is read from the chart series, so the chart has to be loaded first.
    ''' </summary>
    Private Sub frmRiskCategoryPercentageReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadChartData()
        LoadDataViewFromChart()
    End Sub

    Private Sub LoadChartData()
        Dim Months As Integer
        Dim Month As DateTime
        Dim BracketNumber As Integer
        Dim ScoreBracket As String
        Dim MonthlyPercentage As Double
        Dim MonthlyTotal As Integer
        Dim MonthIndex As Integer
        Dim LastBracketNumber As Integer = -1
        Dim LastScoreBracket As String = ""
        Dim SymbolIndex As Integer = 0
        Dim SymbolNumber As Integer = 1

        ' Every month loop below runs while a month-start cursor is before mEndDate, so the end
        ' picker's month is included. Example: with a start of 1 Jan and mEndDate falling after 1
        ' Dec, the cursors are 1 Jan through 1 Dec, giving 12 months.
        mStartDate = FirstDay(DateTimePicker1.Value)
        mEndDate = LastSecond(LastDay(DateTimePicker2.Value))

        MonthsLabel.Text = TrackBar.Value & " Months"

        Me.PercentageBreakdownChart.ColorGeneration = CType(-1, ColorGeneration)

        ' Series and axis labels are cleared so each reload rebuilds the chart for the new range
        ' rather than appending to the previous one.
        Me.PercentageBreakdownChart.ChartGroups(0).ChartData.SeriesList.Clear()

        Me.PercentageBreakdownChart.ChartArea.AxisX.ValueLabels.Clear()

        ' Build Monthly List
        Dim LocalRecordSet As New Recordset
        LocalRecordSet.LockType = LockTypeEnum.adLockOptimistic
        LocalRecordSet.CursorType = CursorTypeEnum.adOpenKeyset

        Months = 0
        Dim StartDateCursor As Date = mStartDate
        ' Adds one X-axis label per month, formatted like "Jan 23", and counts the months; Months
        ' then equals the number of series points and grid columns built later.
        While StartDateCursor < mEndDate
            Me.PercentageBreakdownChart.ChartArea.AxisX.ValueLabels.Add(StartDateCursor, StartDateCursor.ToString("MMM yy"))
            Months = Months + 1
            StartDateCursor = StartDateCursor.AddMonths(1)
        End While

        ' ReDim with Months as the upper bound gives Months + 1 slots, so the index of the last
        ' month, Months - 1, is always in range.
        ReDim mMonthlyFlights(Months)
        ReDim mMonthlyRisk(Months)
        mTotalFlights = 0
        mTotalRisk = 0

        ' Get monthly totals
        StartDateCursor = mStartDate
        ' Rows come back in yyyymm order, so the cursor and MonthIndex only ever move forward to
        ' reach each row's month; months missing from the result keep a total of 0.
        LocalRecordSet.Open(SqlSELTotalRiskMonthlyCounts(mRiskArea.RiskAreaID, mStartDate, mEndDate), mSystemConfig.DatabaseConnection)
        MonthIndex = 0
        While Not LocalRecordSet.EOF
            Month = Date.Parse(CStr(LocalRecordSet.Fields("Month").Value))
            ' Rows outside the range are skipped. The inner loop steps the cursor one month at a
            ' time until it equals the parsed month, so Date.Parse has to yield the same
            ' first-of-month value that the cursor holds.
            If Month < mEndDate And Month >= mStartDate Then
                While Month <> StartDateCursor
                    StartDateCursor = StartDateCursor.AddMonths(1)
                    MonthIndex = MonthIndex + 1
                End While
                MonthlyTotal = CInt(LocalRecordSet.Fields("TotalScore").Value)
                mMonthlyRisk(MonthIndex) = MonthlyTotal
                mTotalRisk = mTotalRisk + MonthlyTotal
            End If

            LocalRecordSet.MoveNext()
        End While
        LocalRecordSet.Close()

        ' Get Bracket Totals
        LocalRecordSet.Open(SqlSELRiskBracketMonthlyPercentages(mRiskArea.RiskAreaID, mStartDate, mEndDate), mSystemConfig.DatabaseConnection)

        ' Holds the series for the current bracket between rows; a new one is created only when
        ' the bracket changes.
        Dim sSeries As ChartDataSeries = Nothing
        Dim DateIndex As Integer

        While Not LocalRecordSet.EOF
            ' For each line, add month and percentage
            Month = Date.Parse(CStr(LocalRecordSet.Fields("Month").Value))
            BracketNumber = CInt(LocalRecordSet.Fields("BracketNumber").Value)
            ScoreBracket = CStr(LocalRecordSet.Fields("ScoreBracket").Value)
            MonthlyPercentage = CDbl(LocalRecordSet.Fields("MonthlyPercentage").Value)

            ' Bracket numbers are clamped to 1 through 4 so each series gets one of the four fill
            ' colours; for example, 0 becomes 1 and 7 becomes 4.
            If BracketNumber < 1 Then BracketNumber = 1
            If BracketNumber > 4 Then BracketNumber = 4

            ' Rounds to three decimals by a string round trip in the current culture; for example,
            ' 0.123456 becomes 0.123.
            MonthlyPercentage = CDbl(MonthlyPercentage.ToString("0.###"))

            ' Rows are ordered by ScoreBracket, so all months of one bracket arrive together, and
            ' a change in either the number or the name starts a new series.
            If BracketNumber <> LastBracketNumber Or ScoreBracket <> LastScoreBracket Then

                sSeries = PercentageBreakdownChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries
                sSeries.X.DataType = GetType(System.DateTime)
                sSeries.Y.DataType = GetType(System.Double)
                sSeries.Label = CStr(LocalRecordSet.Fields("ScoreBracket").Value)

                If DataLabelCheckBox.Checked Then
                    ' Shows the Y value as a percentage with at most one decimal; for example,
                    ' 0.123 shows as 12.3%.
                    sSeries.DataLabel.Text = "{#YVAL:0.#%}"
                    sSeries.DataLabel.Compass = LabelCompassEnum.NorthWest
                    sSeries.DataLabel.Visible = True
                End If

                ' Pre-fills every month with 0 so that months with no assessments in this bracket
                ' still plot and still appear in the grid.
                InitializeSeries(sSeries)

                sSeries.LineStyle.Thickness = 2
                Select Case BracketNumber
                    Case 1
                        sSeries.FillStyle.Color1 = Drawing.Color.Lime
                    Case 2
                        sSeries.FillStyle.Color1 = Drawing.Color.Blue
                    Case 3
                        sSeries.FillStyle.Color1 = Drawing.Color.Gold
                    Case 4
                        sSeries.FillStyle.Color1 = Drawing.Color.Red
                    Case Else
                        sSeries.FillStyle.Color1 = Drawing.Color.White
                End Select

                ' Shapes cycle from 1 to 6 and colours cycle through the five SecondaryColors, so
                ' the pairing shifts: the sixth series gets shape 6 with Black, and the seventh
                ' gets shape 1 with Fuchsia.
                sSeries.SymbolStyle.Shape = SymbolNumber
                SymbolNumber = SymbolNumber + 1
                If SymbolNumber > 6 Then SymbolNumber = 1

                sSeries.SymbolStyle.Color = SecondaryColors(SymbolIndex)
                SymbolIndex = SymbolIndex + 1
                If SymbolIndex > SecondaryColors.Length - 1 Then SymbolIndex = 0
            End If

            ' The point is found by its month rather than by row position, because within one
            ' bracket the query does not order rows by month.
            DateIndex = sSeries.X.IndexOf(Month)

            sSeries.Y(DateIndex) = MonthlyPercentage

            LastBracketNumber = BracketNumber
            LastScoreBracket = ScoreBracket

            LocalRecordSet.MoveNext()
        End While

        LocalRecordSet.Close()
        LocalRecordSet = Nothing

        Me.PercentageBreakdownChart.ChartArea.AxisX.Text = "Month"
        ' The X range starts a month before mStartDate and ends a second past mEndDate, and the
        ' axis shows the month labels added above instead of automatic annotation.
        Me.PercentageBreakdownChart.ChartArea.AxisX.SetMinMax(mStartDate.AddMonths(-1), mEndDate.AddSeconds(1))
        Me.PercentageBreakdownChart.ChartArea.AxisX.TickMinor = 0
        Me.PercentageBreakdownChart.ChartArea.AxisX.AnnoMethod = AnnotationMethodEnum.ValueLabels
        Me.PercentageBreakdownChart.ChartArea.AxisX.AnnotationRotation = 45

        Me.PercentageBreakdownChart.ChartArea.AxisY.Text = "Percentage"
        Me.PercentageBreakdownChart.ChartArea.AxisY.AutoMinor = False
        Me.PercentageBreakdownChart.ChartArea.AxisY.TickMinor = 0
        Me.PercentageBreakdownChart.ChartArea.AxisY.AutoMajor = True
        ' Y runs from 0 to 1 because MonthlyPercentage is a fraction of the month's count; the %
        ' formats scale it for display.
        Me.PercentageBreakdownChart.ChartArea.AxisY.Min = 0
        Me.PercentageBreakdownChart.ChartArea.AxisY.Max = 1
    End Sub

    ''' <summary>
    ''' Appends one X value per month from mStartDate up to mEndDate, each with Y 0, in the same
    ''' order as the axis labels and grid columns. It relies on LoadChartData having already set
    ''' both dates, and it expects a new series because it appends rather than replaces.
    ''' </summary>
    Private Sub InitializeSeries(ByRef series As ChartDataSeries)
        Dim DateCurser As Date
        DateCurser = mStartDate
        While DateCurser < mEndDate
            series.X.Add(DateCurser)
            series.Y.Add(0)
            DateCurser = DateCurser.AddMonths(1)
        End While
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the chart, with one column per month keyed yyyyMM and one row per
    ''' series headed by its label. It reads mStartDate, mEndDate and the mMonthlyFlights array
    ''' sized in LoadChartData, so it must run after that method for the same range.
    ''' </summary>
    Private Sub LoadDataViewFromChart()
        Dim RowIndex As Integer
        Dim ColIndex As Integer
        Dim DateCurser As Date = mStartDate
        Dim CellValue As Double

        ReportDataGridView.Rows.Clear()
        ReportDataGridView.Columns.Clear()

        While DateCurser < mEndDate
            ReportDataGridView.Columns.Add(DateCurser.ToString("yyyyMM"), DateCurser.ToString("MMM yyyy"))
            DateCurser = DateCurser.AddMonths(1)
        End While
        ' For each series...
        For Each Series As ChartDataSeries In PercentageBreakdownChart.ChartGroups(0).ChartData.SeriesList
            RowIndex = ReportDataGridView.Rows.Add()
            ReportDataGridView.Rows(RowIndex).HeaderCell.Value = Series.Label
            ColIndex = 0

            For Index As Integer = 0 To Series.X.Length - 1
                Dim PlanMonth As Date = CDate(Series.X(Index))
                CellValue = CDbl(Series.Y(Index))
                ' Series points are in month order, so ColIndex only moves forward to the column
                ' whose key matches; the scan stops at the last column if no key matches.
                While ReportDataGridView.Columns(ColIndex).Name <> PlanMonth.ToString("yyyyMM") And ColIndex < ReportDataGridView.Columns.Count - 1
                    ColIndex = ColIndex + 1
                End While

                ' Cells hold formatted text, for example 0.25 becomes "25%", and the print routine
                ' copies that text as it is.
                ReportDataGridView.Item(ColIndex, RowIndex).Value = CellValue.ToString("0.#%")
                mMonthlyFlights(ColIndex) += CellValue
                mTotalFlights = mTotalFlights + CellValue
            Next Index
        Next Series
    End Sub

    ''' <summary>
    ''' Builds a landscape C1 print document with the chart image above a table copied from the
    ''' grid, then shows it in a preview window that does not block this form. Headers and footers
    ''' are added by NewPage each time a page starts, and that handler is attached before StartDoc.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Dim Font8 As New Drawing.Font("Arial", 8, FontStyle.Regular)
        Dim Font9 As New Drawing.Font("Arial", 9, FontStyle.Bold)

        Dim Document As New C1PrintDocument

        AddHandler Document.NewPageStarted, AddressOf Me.NewPage

        Document.PageSettings.Landscape = True

        ' Header and footer height
        Document.PageHeader.Height = 0.5
        Document.PageFooter.Height = 0.25

        ' Margins
        Document.PageSettings.Margins.Top = 20
        Document.PageSettings.Margins.Bottom = 20
        Document.PageSettings.Margins.Left = (38)
        Document.PageSettings.Margins.Right = (38)

        '' Initialize document - required!
        Document.StartDoc()

        ' Align all elements to the center of the page
        Document.Style.AlignInParentHorz = AlignInParentHorzEnum.Center

        ' Print Chart Image
        '-------------------------
        ' Store current settings
        Dim backColor As Color = PercentageBreakdownChart.BackColor
        ' Colour, parent and size are saved because the chart is altered for rendering and has to
        ' be put back on the form afterwards.
        Dim parent As Windows.Forms.Control = PercentageBreakdownChart.Parent
        Dim sz As Size = PercentageBreakdownChart.Size
        ' Use specific size for printing
        Document.DefaultUnit = UnitTypeEnum.Twip

        ' Chart is plain
        PercentageBreakdownChart.BackColor = Color.White
        ' With the chart detached from its parent, it is resized to the body width and half the
        ' body height, measured while DefaultUnit is Twip; the size, parent and colour are
        ' restored right after rendering.
        PercentageBreakdownChart.Parent = Nothing
        PercentageBreakdownChart.Size = New Size(CInt(Document.BodyAreaSize.Width), CInt(Document.BodyAreaSize.Height / 2))
        ' Render chart
        Document.RenderBlockControlImage(PercentageBreakdownChart)
        ' Restore original property values
        PercentageBreakdownChart.Size = sz
        PercentageBreakdownChart.Parent = parent
        PercentageBreakdownChart.BackColor = backColor
        Document.DefaultUnit = UnitTypeEnum.Inch

        '-------------------------
        Dim DataGrigTable As New RenderTable(Document)
        ' Column 0 of the table holds the row labels, so each grid column lands one column further
        ' right, and body row 0 carries the month headers.
        DataGrigTable.Columns.Add()
        DataGrigTable.Body.Rows.Add()
        For Each Column As DataGridViewColumn In ReportDataGridView.Columns
            Dim ColumnIndex As Integer = DataGrigTable.Columns.Add()
            DataGrigTable.Body.Cell(0, ColumnIndex).RenderText.Text = Column.HeaderText
        Next

        DataGrigTable.StyleTableCell.TextAlignHorz = AlignHorzEnum.Far
        DataGrigTable.StyleTableCell.TextAlignVert = AlignVertEnum.Far

        DataGrigTable.StyleTableCell.Padding.TopStr = ("0in")
        DataGrigTable.StyleTableCell.Padding.BottomStr = ("0in")

        DataGrigTable.StyleTableCell.Font = Font8
        DataGrigTable.Columns(0).StyleTableCell.Font = Font9
        DataGrigTable.Columns(0).StyleTableCell.TextAlignHorz = AlignHorzEnum.Near

        DataGrigTable.Body.Rows(0).StyleTableCell.Font = Font9
        DataGrigTable.Body.Cell(0, 0).RenderText.Text = "Percentages"

        With DataGrigTable.Body
            For Each Row As DataGridViewRow In ReportDataGridView.Rows
                Dim RowIndex As Integer = .Rows.Add()
                .Cell(RowIndex, 0).RenderText.Text = CStr(Row.HeaderCell.Value)

                For Each Cell As DataGridViewCell In Row.Cells
                    If Not (Cell.Value Is Nothing) Then
                        ' Grid row r and column c map to table row r + 1 and column c + 1 because
                        ' of the header row and the label column; empty grid cells are left blank.
                        .Cell(Cell.RowIndex + 1, Cell.ColumnIndex + 1).RenderText.Text = CStr(Cell.Value)
                    End If
                Next
            Next
        End With

        ' Set the column widths
        DataGrigTable.Columns.AllWidths = "0.505in"
        ' With twelve months, the table is 1.44 + 12 × 0.505 = 7.5 inches wide.
        DataGrigTable.Columns(0).WidthStr = "1.44in"

        ' Render block element
        '-------------
        Document.RenderBlock(DataGrigTable)
        ' Finalize document
        Document.EndDoc()

        ' Preview document
        Dim frm As New frmPrintPreview()
        frm.C1PrintPreview.Document = Document
        frm.Text = "Risk Breakdown Report"
        frm.Show()
    End Sub

    ''' <summary>
    ''' Runs for each new page and builds fresh header and footer tables, so the footer's page
    ''' number is the one current when that page starts.
    ''' </summary>
    Private Sub NewPage(ByVal sender As C1PrintDocument, _
    ByVal e As NewPageStartedEventArgs)

        ' Set rendered content into Page.Header and 
        ' Page.Footer collections.
        sender.PageHeader.RenderObject = PrintHeader(sender)
        sender.PageFooter.RenderObject = PrintFooter(sender)
    End Sub

    ''' <summary>
    ''' Builds a borderless, right-aligned header with two rows: the risk area title and the date
    ''' range. The start shows only month and year, while the end also shows the day taken from
    ''' mEndDate.
    ''' </summary>
    Private Function PrintHeader(ByRef Doc As C1PrintDocument) As RenderTable
        Dim font12 As New Drawing.Font("Arial", 12, FontStyle.Bold)

        Dim blockRenderTable As New RenderTable(Doc)
        blockRenderTable.Columns.Add()
        blockRenderTable.Columns(0).Width = CDbl(Doc.BodyAreaSize.Width)
        blockRenderTable.Body.Rows.AddSome(2)
        blockRenderTable.Body.Rows(0).HeightStr = "0.25in"
        blockRenderTable.Body.Rows(1).HeightStr = "0.25in"

        blockRenderTable.Style.Borders.AllEmpty = True
        blockRenderTable.StyleTableCell.BorderTableHorz.Empty = True
        blockRenderTable.StyleTableCell.BorderTableVert.Empty = True

        blockRenderTable.StyleTableCell.Font = font12
        blockRenderTable.StyleTableCell.Padding.TopStr = ("0in")
        blockRenderTable.StyleTableCell.Padding.BottomStr = ("0in")
        blockRenderTable.StyleTableCell.Padding.LeftStr = ("0in")
        blockRenderTable.StyleTableCell.Padding.RightStr = ("0in")
        blockRenderTable.StyleTableCell.TextAlignVert = AlignVertEnum.Far
        blockRenderTable.StyleTableCell.TextAlignHorz = AlignHorzEnum.Far

        blockRenderTable.Style.AlignInParentHorz = AlignInParentHorzEnum.Far
        With blockRenderTable.Body
            .Cell(0, 0).RenderText.Text = "Monthly " & mRiskArea.Name & " Percentages"
            .Cell(1, 0).RenderText.Text = mStartDate.ToString("MMM-yyyy") & " to " & mEndDate.ToString("dd-MMM-yyyy")
        End With

        ' Return block to be printed in the header
        Return blockRenderTable
    End Function
    ''' <summary>
    ''' Builds a single centred line with the report title, the time of printing and
    ''' Doc.CurrentPage, read at the moment NewPage calls it.
    ''' </summary>
    Private Function PrintFooter(ByRef Doc As C1PrintDocument) As RenderTable
        Dim font9 As New Drawing.Font("Arial", 9, FontStyle.Regular)

        Dim blockRenderTable As New RenderTable(Doc)
        blockRenderTable.Columns.Add()
        blockRenderTable.Columns(0).Width = CDbl(Doc.BodyAreaSize.Width)

        blockRenderTable.Style.Borders.AllEmpty = True
        blockRenderTable.StyleTableCell.BorderTableHorz.Empty = True
        blockRenderTable.StyleTableCell.BorderTableVert.Empty = True

        blockRenderTable.StyleTableCell.Font = font9
        blockRenderTable.StyleTableCell.Padding.TopStr = ("0in")
        blockRenderTable.StyleTableCell.Padding.BottomStr = ("0in")
        blockRenderTable.StyleTableCell.Padding.LeftStr = ("0in")
        blockRenderTable.StyleTableCell.Padding.RightStr = ("0in")
        blockRenderTable.StyleTableCell.TextAlignVert = AlignVertEnum.Far
        blockRenderTable.StyleTableCell.TextAlignHorz = AlignHorzEnum.Center

        blockRenderTable.Style.AlignInParentHorz = AlignInParentHorzEnum.Far
        blockRenderTable.Body.Rows.Add()
        blockRenderTable.Body.Rows(0).HeightStr = "0.25in"
        blockRenderTable.Body.Cell(0, 0).RenderText.Text = "Monthly " & mRiskArea.Name & " Percentages" & "      Printed " & Now.ToString("dd-MMM-yyyy  HH:mm:ss") & "      Page " & CStr(Doc.CurrentPage)

        ' Return block to be printed in the footer
        Return blockRenderTable
    End Function

    ''' <summary>
    ''' Prints only the chart control, scaled to fit the page, without the print document, grid,
    ''' header or footer.
    ''' </summary>
    Private Sub PrintChartOnlyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintChartOnlyToolStripMenuItem.Click
        PercentageBreakdownChart.PrintChart(PrintScaleEnum.ScaleToFit)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub DateTimePicker1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.GotFocus
        mLeftToRight = True
    End Sub

    ''' <summary>
    ''' Snaps the start with FirstDay; if that changes the value, this handler runs again on the new
    ''' value. SetDates then moves the end picker (or, in right-to-left mode, rewrites the start),
    ''' and the chart and grid are reloaded.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        DateTimePicker1.Value = FirstDay(DateTimePicker1.Value)
        SetDates()
        LoadChartData()
        LoadDataViewFromChart()
    End Sub

    ''' <summary>
    ''' Scroll fires on user movement; the new length is applied through SetDates before both views
    ''' reload.
    ''' </summary>
    Private Sub TrackBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar.Scroll
        MonthsLabel.Text = TrackBar.Value & " Months"
        SetDates()
        LoadChartData()
        LoadDataViewFromChart()
    End Sub

    ''' <summary>
    ''' Keeps the range TrackBar.Value months long, counting both ends: with 12 and a start of Jan,
    ''' the end becomes Dec of the same year. Setting either picker runs its ValueChanged handler,
    ''' which calls back here; this settles because a picker raises ValueChanged only when its value
    ''' actually changes.
    ''' </summary>
    Private Sub SetDates()
        If mLeftToRight Then
            DateTimePicker2.Value = DateAdd(DateInterval.Month, TrackBar.Value - 1, DateTimePicker1.Value)
        Else
            DateTimePicker1.Value = DateAdd(DateInterval.Month, -1 * (TrackBar.Value - 1), DateTimePicker2.Value)
        End If
    End Sub

    Private Sub DateTimePicker2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker2.GotFocus
        mLeftToRight = False
    End Sub

    ''' <summary>
    ''' Does not reload by itself; the views refresh through DateTimePicker1_ValueChanged when
    ''' SetDates moves the start, or on the next scroll or start change.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        DateTimePicker2.Value = FirstDay(DateTimePicker2.Value)
        SetDates()
    End Sub

    ''' <summary>
    ''' Access-style query in which the MonthlyTotal derived table counts all of the area's
    ''' assessments per mm-yyyy month. The outer query counts each bracket's assessments in range
    ''' and divides by that month's count, joined on the month string. Example: 40 assessments in a
    ''' month, 10 of them in one bracket, give 0.25. Dates are written as #MM/dd/yyyy HH:mm:ss# in
    ''' the invariant culture so the literal does not depend on the machine's locale. Ordering by
    ''' bracket only is what lets LoadChartData group rows into series.
    ''' </summary>
    Private Function SqlSELRiskBracketMonthlyPercentages(ByVal RiskAreaID As Long, ByVal StartDate As Date, ByVal EndDate As Date) As String
        Dim SQL As String

        SQL = "SELECT " & vbCr
        SQL = SQL & "Format([UserDate1],'mm-yyyy') AS Month," & vbCr
        SQL = SQL & "RiskAssessment.ScoreBracket," & vbCr
        SQL = SQL & "RiskAssessment.BracketNumber," & vbCr
        SQL = SQL & "RiskAssessment.RiskAreaID," & vbCr
        SQL = SQL & "Count(RiskAssessment.RiskAssessmentID)/MonthlyTotal.RecordCount AS MonthlyPercentage" & vbCr
        SQL = SQL & "FROM RiskAssessment," & vbCr
        SQL = SQL & "(SELECT " & vbCr
        SQL = SQL & "Format([UserDate1],'mm-yyyy') AS Month," & vbCr
        SQL = SQL & "COUNT(*) AS RecordCount, RiskAssessment.RiskAreaID" & vbCr
        SQL = SQL & "FROM RiskAssessment" & vbCr
        SQL = SQL & "GROUP BY Format([UserDate1],'mm-yyyy'), RiskAssessment.RiskAreaID" & vbCr
        SQL = SQL & "HAVING (RiskAssessment.RiskAreaID = " & RiskAreaID & ")) as MonthlyTotal" & vbCr
        SQL = SQL & "WHERE RiskAssessment.UserDate1 >= #" & StartDate.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "#" & vbCr
        SQL = SQL & "AND RiskAssessment.UserDate1 < #" & EndDate.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "#" & vbCr
        SQL = SQL & "AND  MonthlyTotal.Month = Format([UserDate1],'mm-yyyy')" & vbCr
        SQL = SQL & "GROUP BY" & vbCr
        SQL = SQL & "Format([UserDate1],'mm-yyyy')," & vbCr
        SQL = SQL & "RiskAssessment.ScoreBracket," & vbCr
        SQL = SQL & "RiskAssessment.BracketNumber," & vbCr
        SQL = SQL & "RiskAssessment.RiskAreaID," & vbCr
        SQL = SQL & "MonthlyTotal.RecordCount" & vbCr
        SQL = SQL & "HAVING (RiskAssessment.RiskAreaID = " & RiskAreaID & ")" & vbCr
        SQL = SQL & "ORDER BY RiskAssessment.ScoreBracket;" & vbCr

        Return SQL
    End Function

    ''' <summary>
    ''' Sums Score per month for the area within the range. Grouping also by yyyymm lets the rows be
    ''' ordered by date, whereas ordering by the mm-yyyy text would put 01-2024 before 12-2023.
    ''' </summary>
    Private Function SqlSELTotalRiskMonthlyCounts(ByVal RiskAreaID As Long, ByVal StartDate As Date, ByVal EndDate As Date) As String
        Dim SQL As String

        SQL = "SELECT " & vbCr
        SQL = SQL & "Format([UserDate1],'mm-yyyy') AS Month," & vbCr
        SQL = SQL & "SUM(RiskAssessment.Score) as TotalScore" & vbCr
        SQL = SQL & "FROM RiskAssessment" & vbCr
        SQL = SQL & "WHERE RiskAssessment.UserDate1 >= #" & StartDate.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "#" & vbCr
        SQL = SQL & "AND RiskAssessment.UserDate1 < #" & EndDate.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "#" & vbCr
        SQL = SQL & "GROUP BY" & vbCr
        SQL = SQL & "Format([UserDate1],'mm-yyyy')," & vbCr
        SQL = SQL & "Format([UserDate1],'yyyymm')," & vbCr
        SQL = SQL & "RiskAssessment.RiskAreaID" & vbCr
        SQL = SQL & "HAVING (RiskAssessment.RiskAreaID = " & RiskAreaID & ")" & vbCr
        SQL = SQL & "ORDER BY Format([UserDate1],'yyyymm');" & vbCr

        Return SQL
    End Function

    ''' <summary>
    ''' Reuses the menu handler, so the button and the menu item produce the same document.
    ''' </summary>
    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        PrintToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Data labels are applied only when series are created, so both views are rebuilt to show or
    ''' hide them.
    ''' </summary>
    Private Sub DataLabelCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataLabelCheckBox.CheckedChanged
        LoadChartData()
        LoadDataViewFromChart()
    End Sub
End Class
