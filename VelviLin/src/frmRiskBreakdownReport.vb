''' <summary>
''' Charts how many risk assessments for one risk area fell into each score bracket per month, with
''' mitigated and unmitigated assessments shown as separate bars, and lists the same counts in a
''' grid for printing. LoadChartData runs two queries: bracket counts become chart series, and
''' monthly score sums go into mMonthlyRisk. LoadDataViewFromChart then reads those series back into
''' grid rows and fills mMonthlyFlights and mTotalFlights, so it must always follow LoadChartData.
''' The print handler builds a landscape report from the chart image, the grid and both monthly
''' arrays. The two date pickers and the trackbar keep the span a whole number of months, and each
''' change redraws the chart.
''' </summary>
Public Class frmRiskBreakdownReport

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs the risk area and configuration before anything else, because changing DateTimePicker1
    ''' runs its ValueChanged handler, which queries with mRiskArea and mSystemConfig.
    ''' </summary>
    Sub New(ByVal RiskArea As cRiskArea, ByVal SystemConfiguration As cSystemConfiguration)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mSystemConfig = SystemConfiguration
        mRiskArea = RiskArea

        ' Starts on the first day of the month eleven months back, so with the trackbar at 12 the
        ' span ends in the current month. For example, if today falls in June, the span runs from
        ' July of the previous year to June.
        DateTimePicker1.Value = modDateSupport.FirstDay(Now()).AddMonths(-11)
        TrackBar.Value = 12

    End Sub

    ''' <summary>
    ''' Supplies the database connection used by both queries.
    ''' </summary>
    Private mSystemConfig As cSystemConfiguration
    ''' <summary>
    ''' Supplies the area ID used to filter both queries and the name used in the printed header and
    ''' footer.
    ''' </summary>
    Private mRiskArea As cRiskArea

    Private mStartDate As Date          'The start date for our chart
    Private mEndDate As Date            'The end date for our chart
    ''' <summary>
    ''' Indexed by month column from the start month, with one spare slot at the end. It is resized
    ''' in LoadChartData and summed in LoadDataViewFromChart.
    ''' </summary>
    Private mMonthlyFlights() As Integer    'A count of number of flights each month that fired the risk area checklist
    ''' <summary>
    ''' Also indexed by month from the start month, and filled from the second query in
    ''' LoadChartData. Months with no assessments stay 0.
    ''' </summary>
    Private mMonthlyRisk() As Integer       'The sum of the total risk for each flight that fired the checklist
    ''' <summary>
    ''' Grand totals over the whole span, used for the overall average printed at the bottom of the
    ''' report.
    ''' </summary>
    Private mTotalFlights As Integer = 0
    Private mTotalRisk As Integer = 0
    ''' <summary>
    ''' Records which picker the user last focused. SetDates keeps that picker fixed and moves the
    ''' other one.
    ''' </summary>
    Private mLeftToRight As Boolean = True
    ''' <summary>
    ''' The grid is built from the chart series, so the chart has to be loaded first.
    ''' </summary>
    Private Sub frmRiskBreakdownReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadChartData()
        LoadDataViewFromChart()
    End Sub

    ''' <summary>
    ''' Rebuilds the chart from scratch each time: it clears the series, adds one series per run of
    ''' rows that share a bracket and mitigated flag, sets up the axes, and then loads the monthly
    ''' risk totals.
    ''' </summary>
    Private Sub LoadChartData()

        mStartDate = FirstDay(DateTimePicker1.Value)
        ' The span covers whole months, and both queries use >= and < against these bounds.
        mEndDate = LastSecond(LastDay(DateTimePicker2.Value))
        ' Keeps the label in step with the trackbar whenever the chart reloads.
        MonthsLabel.Text = TrackBar.Value & " Months"

        HazardChart.ColorGeneration = C1.Win.C1Chart.ColorGeneration.Standard
        ' Clearing the series first makes each reload replace the bars instead of adding to them.
        HazardChart.ChartGroups(0).ChartData.SeriesList.Clear()

        Dim rs As New ADODB.Recordset
        rs.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rs.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        ' Rows come ordered by score bracket, then mitigated first, then month, so each bracket
        ' and mitigated pair arrives as an unbroken run of months.
        rs.Open(SqlSELRiskBracketMonthlyCounts(mRiskArea.RiskAreaID, mStartDate, mEndDate), mSystemConfig.DatabaseConnection)

        Dim Series As C1.Win.C1Chart.ChartDataSeries = Nothing
        Dim LastBracket As Integer = -1
        Dim LastBracketString As String = ""
        Dim LastMitigated As Boolean = False
        Dim NextSeries As Boolean
        Dim tC1 As Color = Color.Transparent
        Dim aScoreBracket As String
        Dim aBracketNumber As Integer
        Dim aMonth As Date
        Dim aCount As Integer
        Dim aMitigated As Boolean
        Dim aSeriesColor() As Color = {Color.Transparent, Color.Transparent, Color.Transparent, Color.Transparent}

        Do Until rs.EOF
            ' The Month column is month and year only, so the parsed date should fall on a first
            ' of the month. The totals loop below compares it for equality against first-of-month
            ' dates.
            aMonth = Date.Parse(CStr(rs.Fields("Month").Value))
            aBracketNumber = CType(rs.Fields("BracketNumber").Value, Integer)
            aScoreBracket = CType(rs.Fields("ScoreBracket").Value, String)
            aMitigated = CType(rs.Fields("Mitigated").Value, Boolean)
            aCount = CType(rs.Fields("IDCount").Value, Integer)

            ' Clamping to 1 to 4 keeps the index into the four-entry aSeriesColor array in range.
            If aBracketNumber < 1 Then aBracketNumber = 1
            If aBracketNumber > 4 Then aBracketNumber = 4
            ' A new series starts whenever the bracket number, the bracket text or the mitigated
            ' flag changes. For example, rows (Low, unmitigated, Jan), (Low, unmitigated, Feb) and
            ' (Low, mitigated, Jan) give two series with two points and one point.
            NextSeries = (Not aBracketNumber = LastBracket) Or (Not aScoreBracket = LastBracketString) Or (Not aMitigated = LastMitigated)

            If NextSeries Then
                'Set up a new series for this month and this CI
                Series = HazardChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                Series.X.DataType = GetType(Date)
                Series.Y.DataType = GetType(Integer)
                If DataLabelCheckBox.Checked Then
                    Series.DataLabel.Text = "{#YVAL:0}"
                    Series.DataLabel.Compass = C1.Win.C1Chart.LabelCompassEnum.South
                    Series.DataLabel.Visible = True
                End If

                ' The series label becomes the row header in the grid and the printed tables.
                If Not aMitigated Then
                    Series.Label = rs.Fields("ScoreBracket").Value
                Else
                    Series.Label = rs.Fields("ScoreBracket").Value & ", Mitigated"
                End If

                ' Each bracket gets a base colour, with a darker shade of that colour for
                ' mitigated assessments.
                Select Case aBracketNumber
                    Case 1
                        'No risk bracket
                        If Not aMitigated Then
                            Series.FillStyle.Color1 = Color.Lime
                        Else
                            Series.FillStyle.Color1 = Color.Green
                        End If
                    Case 2
                        'low risk bracket
                        If Not aMitigated Then
                            Series.FillStyle.Color1 = Color.Blue
                        Else
                            Series.FillStyle.Color1 = Color.DarkBlue
                        End If
                    Case 3
                        'High risk bracket
                        If Not aMitigated Then
                            Series.FillStyle.Color1 = Color.Yellow
                        Else
                            Series.FillStyle.Color1 = Color.Gold
                        End If
                    Case 4
                        'DO NOT FLY bracket
                        If Not aMitigated Then
                            Series.FillStyle.Color1 = Color.Red
                        Else
                            Series.FillStyle.Color1 = Color.DarkRed
                        End If
                    Case Else
                        'Must be 0 - white
                        If Not aMitigated Then
                            Series.FillStyle.Color1 = Color.White
                        Else
                            Series.FillStyle.Color1 = Color.LightGray
                        End If
                End Select

                ' The hatch colour advances only when the bracket itself changes, not when only
                ' the mitigated flag changes. A mitigated series therefore keeps the tC1 of the
                ' unmitigated series just before it.
                If (Not aBracketNumber = LastBracket) Or (Not aScoreBracket = LastBracketString) Then
                    'MIstigated or not, we want the same ColorC2 for the same bracketnumber
                    'so set the C2 value to the brushtype color
                    tC1 = aSeriesColor(aBracketNumber - 1)
                    If aSeriesColor(aBracketNumber - 1) = Color.Transparent Then
                        aSeriesColor(aBracketNumber - 1) = Color.White
                    ElseIf aSeriesColor(aBracketNumber - 1).ToArgb = Color.Black.ToArgb Then
                        aSeriesColor(aBracketNumber - 1) = Color.White
                    Else
                        'First need to get the arbg value
                        Dim aArgb As Integer = aSeriesColor(aBracketNumber - 1).ToArgb
                        ' Subtracting &H555555 from the ARGB value darkens each channel by the
                        ' same step. Starting from White (FFFFFFFF), the colour goes to FFAAAAAA,
                        ' then FF555555, then FF000000, and the Black check above wraps it back to
                        ' White.
                        aSeriesColor(aBracketNumber - 1) = Color.FromArgb(aArgb - &H555555)
                    End If

                End If
                ' Only a second or later distinct score bracket text within the same bracket
                ' number gets hatching, which tells it apart from the first one.
                If Not tC1 = Color.Transparent Then
                    Series.FillStyle.FillType = C1.Win.C1Chart.FillTypeEnum.Hatch
                    Series.FillStyle.HatchStyle = C1.Win.C1Chart.HatchStyleEnum.DarkUpwardDiagonal
                    Series.FillStyle.Color2 = tC1
                End If
            End If
            ' The first row always starts a series because LastBracket starts at -1, so Series is
            ' set before any point is added.
            Series.X.Add(aMonth)
            Series.Y.Add(aCount)

            LastBracket = aBracketNumber
            LastBracketString = aScoreBracket
            LastMitigated = aMitigated
            rs.MoveNext()
        Loop
        rs.Close()

        'Now fix up the axes
        HazardChart.ChartArea.AxisX.Text = "Month"
        ' Padding the axis by a month before the start and a second past the end keeps the first
        ' and last bars from sitting on the axis edges.
        HazardChart.ChartArea.AxisX.SetMinMax(mStartDate.AddMonths(-1), mEndDate.AddSeconds(1))
        HazardChart.ChartArea.AxisX.TickMinor = C1.Win.C1Chart.TickMarksEnum.None
        HazardChart.ChartArea.AxisX.AnnoMethod = C1.Win.C1Chart.AnnotationMethodEnum.ValueLabels
        HazardChart.ChartArea.AxisX.AnnotationRotation = 45

        'Set up the value labels
        HazardChart.ChartArea.AxisX.ValueLabels.Clear()
        Dim nLabels As Integer = 0
        Dim ADate As Date = mStartDate
        ' One value label for each month start in the span. nLabels ends as the number of months,
        ' for example 12 for a twelve-month span.
        Do While ADate < mEndDate
            HazardChart.ChartArea.AxisX.ValueLabels.Add(ADate, ADate.ToString("MMM yy"))
            nLabels += 1
            ADate = ADate.AddMonths(1)
        Loop

        'We need to establish the daily score axis
        HazardChart.ChartArea.AxisY.Text = "Flights"
        HazardChart.ChartArea.AxisY.AutoMinor = False
        HazardChart.ChartArea.AxisY.TickMinor = C1.Win.C1Chart.TickMarksEnum.None
        HazardChart.ChartArea.AxisY.AutoMajor = True
        HazardChart.ChartArea.AxisY.AutoMax = True
        HazardChart.Invalidate()            'Force a full redraw immediately
        ' Auto-scaling picks a maximum first. Fixing it afterwards lets the minimum of 0 and the
        ' floor of 10 below take effect.
        HazardChart.ChartArea.AxisY.AutoMax = False

        'Make sure the chart starts at 0
        HazardChart.ChartArea.AxisY.Min = 0
        If HazardChart.ChartArea.AxisY.Max < 10 Then HazardChart.ChartArea.AxisY.Max = 10

        ' ReDim with n gives indices 0 to n, which is one slot per month column plus one.
        ReDim mMonthlyFlights(nLabels)
        ReDim mMonthlyRisk(nLabels)
        ' Resetting here is what keeps LoadDataViewFromChart from adding onto the totals of a
        ' previous load.
        mTotalFlights = 0
        mTotalRisk = 0

        'Now load the total monthly risk into the array
        ADate = mStartDate
        ' The same recordset object is reopened for the second query once the first has been
        ' closed.
        rs.Open(SqlSELTotalRiskMonthlyCounts(mRiskArea.RiskAreaID, mStartDate, mEndDate), mSystemConfig.DatabaseConnection)
        Dim aIndex As Integer = 0
        Dim aTotal As Integer
        Dim aTestDate As Date
        Do Until rs.EOF
            aTestDate = Date.Parse(CStr(rs.Fields("Month").Value))
            ' ADate and aIndex step forward until they reach this row's month, so months with no
            ' rows keep 0. For example, rows for the 1st and 4th months set indices 0 and 3, and
            ' indices 1 and 2 stay 0. Since rows come in month order, the walk only moves forward.
            If aTestDate < mEndDate And aTestDate >= mStartDate Then
                'Deal with any months that have not fired the checklist having no bar so not in q
                Do Until aTestDate = ADate
                    ADate = ADate.AddMonths(1)
                    aIndex += 1
                Loop
                aTotal = CType(rs.Fields("TotalScore").Value, Integer)
                mMonthlyRisk(aIndex) = aTotal
                mTotalRisk += aTotal
            End If
            rs.MoveNext()
        Loop
        rs.Close()

        rs = Nothing

    End Sub

    ''' <summary>
    ''' Rebuilds the grid with one column per month and one row per chart series. It also adds each
    ''' point into mMonthlyFlights and mTotalFlights, so calling it twice without LoadChartData in
    ''' between would double those totals.
    ''' </summary>
    Private Sub LoadDataViewFromChart()
        Dim LastColumn As Integer

        ReportDataGridView.Rows.Clear()
        ReportDataGridView.Columns.Clear()
        Dim tDate As Date = mStartDate
        Do While tDate < mEndDate
            ' The yyyyMM column name is the key used to match chart points to columns. The header
            ' shows the readable month.
            ReportDataGridView.Columns.Add(tDate.ToString("yyyyMM"), tDate.ToString("MMM yyyy"))
            tDate = tDate.AddMonths(1)
        Loop

        For Each mrS As C1.Win.C1Chart.ChartDataSeries In HazardChart.ChartGroups(0).ChartData.SeriesList
            ' LastColumn holds the index of the row just added, and every value for this series is
            ' written into that row.
            LastColumn = ReportDataGridView.Rows.Add()
            ReportDataGridView.Rows(LastColumn).HeaderCell.Value = mrS.Label

            'Note you can vary x-axis just by sending min and max to axis.
            Dim aDate As Date
            Dim aValue As Integer
            ' mColumn is not reset between points. Points come in month order, so the search only
            ' moves forward, and it stops at the last column if no name matches.
            Dim mColumn As Integer = 0
            For mIndex As Integer = 0 To mrS.X.Length - 1
                aDate = CType(mrS.X.Item(mIndex), Date)
                aValue = CType(mrS.Y.Item(mIndex), Integer)

                Do While (Not ReportDataGridView.Columns(mColumn).Name = aDate.ToString("yyyyMM")) And mColumn < ReportDataGridView.Columns.Count - 1
                    mColumn += 1
                Loop
                ReportDataGridView(mColumn, LastColumn).Value = aValue
                ' Totals are indexed by grid column, which is the same month order as
                ' mMonthlyRisk.
                mMonthlyFlights(mColumn) += aValue
                mTotalFlights += aValue
            Next
        Next
    End Sub

    ''' <summary>
    ''' Builds a print document with a header and footer on every page, the chart scaled to half the
    ''' body height, a table of counts with a totals row, the same table reused for percentages and
    ''' average risk, and finally the overall average. The result opens in a preview window.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Dim SmallFont As New Font("Arial", 8, FontStyle.Regular)
        Dim LargeBoldFont As New Font("Arial", 9, FontStyle.Bold)
        Dim Doc As New C1.C1PrintDocument.C1PrintDocument
        AddHandler Doc.NewPageStarted, AddressOf NewPage
        Doc.PageSettings.Landscape = True
        Doc.PageHeader.Height = 0.5
        Doc.PageFooter.Height = 0.25
        Doc.PageSettings.Margins.Top = 20
        Doc.PageSettings.Margins.Bottom = 20
        Doc.PageSettings.Margins.Left = 38
        Doc.PageSettings.Margins.Right = 38
        Doc.StartDoc()
        Doc.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right

        'First we need to temporarily save the original values of the backgroundcoliur
        'and the parent of the chart. We will use these later
        Dim origColor As Color = HazardChart.BackColor

        Dim origParent As Control = HazardChart.Parent
        Dim origSize As Size = HazardChart.Size

        ' Point units make BodyAreaSize come back in points, and those point values size the chart
        ' image below.
        Doc.DefaultUnit = C1.C1PrintDocument.UnitTypeEnum.Point

        HazardChart.BackColor = Color.White             'so that the image with have the same color as the panel.
        ' Detaching the chart lets it be resized for the page without disturbing the form layout.
        ' Its size, parent and colour are put back straight after the image is rendered.
        HazardChart.Parent = Nothing
        HazardChart.Size = New Size(CInt(Doc.BodyAreaSize.Width), CInt(Doc.BodyAreaSize.Height / 2))
        Doc.RenderBlockControlImage(HazardChart)
        HazardChart.Size = origSize
        HazardChart.Parent = origParent
        HazardChart.BackColor = origColor

        Doc.DefaultUnit = C1.C1PrintDocument.UnitTypeEnum.Inch

        Dim tbl As New C1.C1PrintDocument.RenderTable(Doc)
        ' Column 0 holds row headers and row 0 holds month headers, so grid cell (row r, column c)
        ' maps to table cell (r+1, c+1).
        tbl.Columns.Add()
        tbl.Body.Rows.Add()
        For Each tDataColumn As DataGridViewColumn In ReportDataGridView.Columns
            Dim aColumn As Integer = tbl.Columns.Add
            tbl.Body.Cell(0, aColumn).RenderText.Text = tDataColumn.HeaderText
        Next

        tbl.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        tbl.StyleTableCell.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Center
        tbl.StyleTableCell.Padding.TopStr = "0in"
        tbl.StyleTableCell.Padding.BottomStr = "0in"

        tbl.StyleTableCell.Font = SmallFont
        tbl.Columns(0).StyleTableCell.Font = LargeBoldFont
        tbl.Columns(0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.NotSet
        tbl.Body.Rows(0).StyleTableCell.Font = LargeBoldFont
        tbl.Body.Cell(0, 0).RenderText.Text = "Breakdown"
        With tbl.Body
            For Each tDataRow As DataGridViewRow In ReportDataGridView.Rows
                Dim aRow As Integer = .Rows.Add
                .Cell(aRow, 0).RenderText.Text = tDataRow.HeaderCell.Value
                For Each tCell As DataGridViewCell In tDataRow.Cells
                    If Not tCell.Value Is Nothing Then
                        ' Empty grid cells are left blank, meaning that series had no assessments
                        ' that month.
                        .Cell(tCell.RowIndex + 1, tCell.ColumnIndex + 1).RenderText.Text = tCell.Value
                    End If
                Next
            Next
            Dim aTotalFlightsRow As Integer = .Rows.Add
            .Cell(aTotalFlightsRow, 0).RenderText.Text = "Totals"
            For aMonth As Integer = 0 To ReportDataGridView.Columns.Count - 1
                ' This row uses the monthly flight totals that LoadDataViewFromChart built.
                .Cell(aTotalFlightsRow, aMonth + 1).RenderText.Text = mMonthlyFlights(aMonth)
            Next
        End With

        tbl.Columns.AllWidths = "0.505in"
        tbl.Columns(0).WidthStr = "1.44in"
        Doc.RenderBlock(tbl)
        Doc.RenderBlockText(vbCr)

        'Render percentage proportion of flights.
        tbl.Body.Rows.RemoveAt(tbl.Body.Rows.Count - 1)
        tbl.Body.Cell(0, 0).RenderText.Text = "Percentage of Flights"
        With tbl.Body
            Dim aPercentRow As Integer
            For tIndex As Integer = 0 To ReportDataGridView.Rows.Count - 1
                Dim tDataRow As DataGridViewRow = ReportDataGridView.Rows(tIndex)
                For Each tCell As DataGridViewCell In tDataRow.Cells
                    .Cell(tCell.RowIndex + 1, tCell.ColumnIndex + 1).Style.Padding = New C1.C1PrintDocument.UnitRectangle(1, 1, 1, 1, C1.C1PrintDocument.UnitTypeEnum.Point)

                    If Not tCell.Value Is Nothing Then
                        ' The divisor is the month's total over all series. For example, 3 of 12
                        ' flights prints as 25%.
                        Dim aPercentage As Double = tCell.Value / mMonthlyFlights(tCell.ColumnIndex)
                        .Cell(tCell.RowIndex + 1, tCell.ColumnIndex + 1).RenderText.Text = aPercentage.ToString("0.#%")
                    End If
                Next
            Next

            ' This row takes the place of the removed totals row.
            aPercentRow = .Rows.Add
            .Cell(aPercentRow, 0).RenderText.Text = "Average Risk for Month"

            For tColumn As Integer = 0 To ReportDataGridView.Columns.Count - 1
                If mMonthlyFlights(tColumn) > 0 Then
                    ' Months with no flights are skipped so there is no division by zero. For
                    ' example, a risk sum of 150 over 12 flights prints 12.5.
                    .Cell(aPercentRow, tColumn + 1).RenderText.Text = Format(mMonthlyRisk(tColumn) / mMonthlyFlights(tColumn), "#0.#")
                End If
            Next
        End With
        Doc.RenderBlock(tbl)
        Doc.RenderBlockText(vbCr)

        Dim aAverageRisk As Double = 0
        ' Stays 0 when the span has no flights.
        If mTotalFlights > 0 Then aAverageRisk = mTotalRisk / mTotalFlights
        Dim AverageRiskString As String = "Average Risk Score  " & mStartDate.ToString("dd-MMM-yyyy") & _
                "  to  " & mEndDate.ToString("dd-MMM-yyyy") & ":  " & aAverageRisk.ToString("0.#")
        Doc.RenderBlockText(AverageRiskString, LargeBoldFont, Color.Black, C1.C1PrintDocument.AlignHorzEnum.Center)

        Doc.EndDoc()
        Dim PrintPreviewForm As New frmPrintPreview
        PrintPreviewForm.C1PrintPreview.Document = Doc
        PrintPreviewForm.Text = "Risk Breakdown Report"
        PrintPreviewForm.Show()
    End Sub
    ''' <summary>
    ''' Runs for every new page and builds a fresh header and footer, so each footer shows that
    ''' page's number.
    ''' </summary>
    Private Sub NewPage(ByVal sender As C1.C1PrintDocument.C1PrintDocument, ByVal e As C1.C1PrintDocument.NewPageStartedEventArgs)
        sender.PageHeader.RenderObject = PrintHeader(sender)
        sender.PageFooter.RenderObject = PrintFooter(sender)
    End Sub
    ''' <summary>
    ''' Builds a two-row, borderless, centred title block: the area name on the first row and the
    ''' date span on the second.
    ''' </summary>
    Private Function PrintHeader(ByRef Doc As C1.C1PrintDocument.C1PrintDocument) As C1.C1PrintDocument.RenderTable
        Dim aHeaderFont As New Font("Arial", 12, FontStyle.Bold)

        Dim aTbl As New C1.C1PrintDocument.RenderTable(Doc)
        aTbl.Columns.Add()
        aTbl.Columns(0).Width = Doc.BodyAreaSize.Width
        aTbl.Body.Rows.AddSome(2)
        aTbl.Body.Rows(0).HeightStr = "0.25in"
        aTbl.Body.Rows(1).HeightStr = "0.25in"
        aTbl.Style.Borders.AllEmpty = True
        aTbl.StyleTableCell.BorderTableHorz.Empty = True
        aTbl.StyleTableCell.BorderTableVert.Empty = True
        aTbl.StyleTableCell.Font = aHeaderFont
        aTbl.StyleTableCell.Padding.TopStr = "0in"
        aTbl.StyleTableCell.Padding.BottomStr = "0in"
        aTbl.StyleTableCell.Padding.LeftStr = "0in"
        aTbl.StyleTableCell.Padding.RightStr = "0in"
        aTbl.StyleTableCell.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Center
        aTbl.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        aTbl.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center

        'set the Title of the Report

        With aTbl.Body
            .Cell(0, 0).RenderText.Text = "Monthly " & mRiskArea.Name & " Breakdown"
            ' mEndDate is the last second of the end month, so it prints as that month's last day.
            .Cell(1, 0).RenderText.Text = mStartDate.ToString("MMM-yyyy") & " to " & mEndDate.ToString("dd-MMM-yyyy")
        End With

        Return aTbl
    End Function

    ''' <summary>
    ''' Builds a one-row, left-aligned footer with the area name, the print time and Doc.CurrentPage
    ''' at the moment the page starts.
    ''' </summary>
    Private Function PrintFooter(ByRef Doc As C1.C1PrintDocument.C1PrintDocument) As C1.C1PrintDocument.RenderTable
        Dim aFooterFont As New Font("Arial", 9, FontStyle.Regular)

        Dim aTbl As New C1.C1PrintDocument.RenderTable(Doc)
        aTbl.Columns.Add()
        aTbl.Columns(0).Width = Doc.BodyAreaSize.Width
        aTbl.Style.Borders.AllEmpty = True
        aTbl.StyleTableCell.BorderTableHorz.Empty = True
        aTbl.StyleTableCell.BorderTableVert.Empty = True
        aTbl.StyleTableCell.Font = aFooterFont
        aTbl.StyleTableCell.Padding.TopStr = "0in"
        aTbl.StyleTableCell.Padding.BottomStr = "0in"
        aTbl.StyleTableCell.Padding.LeftStr = "0in"
        aTbl.StyleTableCell.Padding.RightStr = "0in"
        aTbl.StyleTableCell.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Center
        aTbl.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
        aTbl.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center

        aTbl.Body.Rows.Add()
        aTbl.Body.Rows(0).HeightStr = "0.25in"
        aTbl.Body.Cell(0, 0).RenderText.Text = mRiskArea.Name & " Risk Breakdown      Printed " & Now().ToString("dd-MMM-yyyy  HH:mm:ss") _
            & "      Page " & Doc.CurrentPage

        Return aTbl
    End Function

    Private Sub PrintChartOnlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintChartOnlyToolStripMenuItem.Click
        ' Prints only the chart, scaled to the page height, without the tables.
        HazardChart.PrintChart(C1.Win.C1Chart.PrintScaleEnum.Height)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Focusing the start picker makes later span changes keep the start fixed and move the end.
    ''' </summary>
    Private Sub DateTimePicker1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.GotFocus
        mLeftToRight = True
    End Sub

    ''' <summary>
    ''' Snapping to the first day sets Value again, which re-enters this handler once; the second
    ''' pass finds no further change. SetDates may then move DateTimePicker2, and that handler calls
    ''' SetDates again with the same result, so nothing more changes.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        DateTimePicker1.Value = FirstDay(DateTimePicker1.Value)
        SetDates()
        LoadChartData()
        LoadDataViewFromChart()
    End Sub

    ''' <summary>
    ''' Changing the span length keeps whichever picker was last focused and moves the other, then
    ''' reloads.
    ''' </summary>
    Private Sub TrackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar.Scroll
        MonthsLabel.Text = TrackBar.Value & " Months"
        SetDates()
        LoadChartData()
        LoadDataViewFromChart()
    End Sub
    ''' <summary>
    ''' A trackbar value of N covers N months including both ends, so the other picker moves by N-1
    ''' months. For example, 12 puts the end 11 months after the start.
    ''' </summary>
    Private Sub SetDates()
        If mLeftToRight Then
            DateTimePicker2.Value = DateAdd(DateInterval.Month, (TrackBar.Value - 1), DateTimePicker1.Value)
        Else
            DateTimePicker1.Value = DateAdd(DateInterval.Month, (-1 * (TrackBar.Value - 1)), DateTimePicker2.Value)
        End If
    End Sub
    ''' <summary>
    ''' Focusing the end picker makes later span changes keep the end fixed and move the start.
    ''' </summary>
    Private Sub DateTimePicker2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker2.GotFocus
        mLeftToRight = False
    End Sub
    ''' <summary>
    ''' No reload here. When the end is fixed, SetDates moves DateTimePicker1, and its ValueChanged
    ''' handler does the reload.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        DateTimePicker2.Value = FirstDay(DateTimePicker2.Value)
        SetDates()
    End Sub

    ''' <summary>
    ''' Counts assessments per month, score bracket and mitigated flag for one area. An assessment
    ''' counts as mitigated when TotalOfHazardsRemoved is above 0. The #-delimited date literals are
    ''' written in invariant month/day/year form so the query text does not depend on the user's
    ''' culture. The ORDER BY is what lets LoadChartData split rows into series.
    ''' </summary>
    Private Function SqlSELRiskBracketMonthlyCounts(ByVal RiskAreaID As Long, ByVal StartDate As Date, ByVal EndDate As Date) As String
        Dim tSql As String = "SELECT " & vbCr
        tSql &= "Format([UserDate1],'mm-yyyy') AS Month," & vbCr
        tSql &= "RiskAssessment.ScoreBracket," & vbCr
        tSql &= "RiskAssessment.BracketNumber," & vbCr
        tSql &= "IIf([TotalOfHazardsRemoved] > 0, True, False) AS Mitigated," & vbCr
        tSql &= "RiskAssessment.RiskAreaID," & vbCr
        tSql &= "Count(RiskAssessment.RiskAssessmentID) AS IDCount" & vbCr
        tSql &= "FROM RiskAssessment" & vbCr
        tSql &= "WHERE RiskAssessment.UserDate1 >= #" & StartDate.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#" & vbCr
        tSql &= "AND RiskAssessment.UserDate1 < #" & EndDate.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#" & vbCr
        tSql &= "GROUP BY" & vbCr
        tSql &= "Format([UserDate1],'mm-yyyy')," & vbCr
        tSql &= "RiskAssessment.ScoreBracket," & vbCr
        tSql &= "RiskAssessment.BracketNumber," & vbCr
        tSql &= "IIf([TotalOfHazardsRemoved] > 0,True,False)," & vbCr
        ' Grouping by the yyyymm form as well allows the ORDER BY to sort months in calendar order
        ' rather than by the month-first text.
        tSql &= "Format([UserDate1],'yyyymm')," & vbCr
        tSql &= "RiskAssessment.RiskAreaID" & vbCr
        tSql &= "HAVING (RiskAssessment.RiskAreaID = " & RiskAreaID & ")" & vbCr
        tSql &= "ORDER BY RiskAssessment.ScoreBracket, IIf([TotalOfHazardsRemoved] > 0, True, False) DESC, Format([UserDate1],'yyyymm');" & vbCr

        Return tSql
    End Function
    ''' <summary>
    ''' Sums Score per month with no split by bracket. The month ordering is what the index walk in
    ''' LoadChartData relies on.
    ''' </summary>
    Private Function SqlSELTotalRiskMonthlyCounts(ByVal RiskAreaID As Long, ByVal StartDate As Date, ByVal EndDate As Date) As String
        'This query returns the Monthly total risk for the RiskAreaID for the time period
        'Results are ordered by Month for easy use

        Dim tSql As String = "SELECT " & vbCr
        tSql &= "Format([UserDate1],'mm-yyyy') AS Month," & vbCr
        tSql &= "SUM(RiskAssessment.Score) as TotalScore" & vbCr
        tSql &= "FROM RiskAssessment" & vbCr
        tSql &= "WHERE RiskAssessment.UserDate1 >= #" & StartDate.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#" & vbCr
        tSql &= "AND RiskAssessment.UserDate1 < #" & EndDate.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#" & vbCr
        tSql &= "GROUP BY" & vbCr
        tSql &= "Format([UserDate1],'mm-yyyy')," & vbCr
        tSql &= "Format([UserDate1],'yyyymm')," & vbCr
        tSql &= "RiskAssessment.RiskAreaID" & vbCr
        tSql &= "HAVING (RiskAssessment.RiskAreaID = " & RiskAreaID & ")" & vbCr
        tSql &= "ORDER BY Format([UserDate1],'yyyymm');" & vbCr

        Return tSql
    End Function

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        ' The toolbar button shares the menu item's report code.
        PrintToolStripMenuItem_Click(sender, e)
    End Sub


    Private Sub DataLabelCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataLabelCheckBox.CheckedChanged
        ' The data label setting is applied only when series are created, so the chart is rebuilt
        ' to show or hide the labels.
        LoadChartData()
        LoadDataViewFromChart()
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
