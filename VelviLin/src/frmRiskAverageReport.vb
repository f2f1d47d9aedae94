Imports C1.C1PrintDocument

Public Class frmRiskAverageReport
    Private mSystemConfig As cSystemConfiguration
    Private mRiskArea As cRiskArea

    Private mStartDate As DateTime
    Private mEndDate As DateTime

    ''' <summary>
    ''' Totals across every month in the range feed the overall average, so it is weighted by
    ''' flights, e.g. months of 10/2 and 3/1 give 13/3 = 4.33, not the mean of 5 and 3.
    ''' </summary>
    Private mTotalFlights As Integer = 0
    Private mTotalRisk As Integer = 0

    ''' <summary>
    ''' True means DateTimePicker1 is the anchor and DateTimePicker2 follows the bar; False means
    ''' DateTimePicker2 is the anchor and DateTimePicker1 follows it.
    ''' </summary>
    Private mLeftToRight As Boolean = True

    Public Sub New(ByVal RiskArea As cRiskArea, ByVal SystemConfiguration As cSystemConfiguration)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mSystemConfig = SystemConfiguration
        ' Both fields must be assigned before DateTimePicker1.Value is set below, because its
        ' ValueChanged handler loads chart data using mRiskArea and mSystemConfig.
        mRiskArea = RiskArea

        ' Starts the range 11 months before the current month so that, with the bar at 12, the
        ' chart spans the current month and the 11 before it.
        DateTimePicker1.Value = FirstDay(Now).AddMonths(-11)
        TrackBar.Value = 12

        'Begin with check marked 
        DataLabelCheckBox.Checked = True

    End Sub

    '==================================================================
    'Load the chart data when the form is loaded
    '==================================================================
    Private Sub frmRiskAverageReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadChartData()
    End Sub

    Private Sub LoadChartData()
        Dim RS As ADODB.Recordset
        Dim SQLText As String
        Dim CurrentDate As DateTime
        Dim PlotDate As DateTime
        Dim MonthlyScore As Integer
        Dim Average As Double
        Dim MonthlyFlights As Integer

        'Initialise the start and end date
        mStartDate = FirstDay(DateTimePicker1.Value)
        mEndDate = LastSecond(LastDay(DateTimePicker2.Value))

        MonthsLabel.Text = TrackBar.Value & " Months"

        'Upate the chart 
        AverageRiskChart.ColorGeneration = -1 'Not CFG_USE_COLOURS

        'Remove any old series data from Chart
        AverageRiskChart.ChartGroups(0).ChartData.SeriesList.Clear()

        'Reset totals
        mTotalFlights = 0
        ' These totals are rebuilt on every reload; without the reset they would accumulate across
        ' ranges.
        mTotalRisk = 0

        'Get the data
        SQLText = SqlSELTotalRiskMonthlyCounts(mRiskArea.RiskAreaID, mStartDate, mEndDate)
        RS = New ADODB.Recordset
        RS.LockType = ADODB.LockTypeEnum.adLockOptimistic
        RS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset

        RS.Open(SQLText, mSystemConfig.DatabaseConnection)

        'Set up the initial series
        With AverageRiskChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries
            .FillStyle.Color1 = Color.CornflowerBlue
            .Label = "Averages by month"
            ' Labels are set only when a series is created, so toggling the checkbox needs a full
            ' reload.
            If DataLabelCheckBox.Checked = True Then
                .DataLabel.Text = "{#YVAL:0.#}"
                .DataLabel.Compass = C1.Win.C1Chart.LabelCompassEnum.North
                .DataLabel.Visible = True
            End If


            'Add the data to the series
            While Not RS.EOF
                ' The query returns Month as 'mm-yyyy' text, so it is parsed back into a date for
                ' the X value.
                CurrentDate = Date.Parse(RS.Fields("Month").Value)

                MonthlyScore = RS.Fields("TotalScore").Value
                MonthlyFlights = RS.Fields("Flights").Value

                ' VB "/" on two Integers yields a Double, so 17 / 4 gives 4.25. Flights comes from
                ' COUNT, so each returned group has at least one.
                Average = MonthlyScore / MonthlyFlights

                mTotalRisk += MonthlyScore
                mTotalFlights += MonthlyFlights

                .X.Add(CurrentDate)
                .Y.Add(Average)

                RS.MoveNext()

            End While

        End With

        'Close the Recordset
        RS.Close()
        RS = Nothing

        'Add the overall average
        With AverageRiskChart.ChartGroups(1)
            .ChartType = C1.Win.C1Chart.Chart2DTypeEnum.XYPlot
            ' Group 1 is rebuilt on each reload, so its old average line is cleared first.
            .ChartData.SeriesList.Clear()
        End With


        With AverageRiskChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries
            .LineStyle.Color = Color.Red
            .LineStyle.Thickness = 2
            .SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.None
            .Label = "Overall Average"
            If DataLabelCheckBox.Checked = True Then
                .DataLabel.Text = "{#YVAL:0.#}"
                .DataLabel.Compass = C1.Win.C1Chart.LabelCompassEnum.North
                .DataLabel.Visible = True
            End If
            Dim CurLabel As C1.Win.C1Chart.ChartLabels
            CurLabel = New C1.Win.C1Chart.ChartLabels
            ' The line is two points at the same Y value, placed 15 days before the first month
            ' and 15 days before the end of the range, so it runs flat across the plotted months.
            .X.Add(mStartDate.AddDays(-15))
            ' With no rows both totals are zero, and 0 / 0 gives NaN rather than an exception.
            .Y.Add(mTotalRisk / mTotalFlights)
            .X.Add(mEndDate.AddSeconds(1).AddDays(-15))
            .Y.Add(mTotalRisk / mTotalFlights)

        End With

        'Set the value axis display details
        With AverageRiskChart.ChartArea
            .AxisX.Text = "Month"
            ' Starting one month early leaves room before the first bar.
            .AxisX.SetMinMax(mStartDate.AddMonths(-1), mEndDate.AddSeconds(1))
            .AxisX.TickMinor = C1.Win.C1Chart.TickMarksEnum.None
            .AxisX.AnnoMethod = C1.Win.C1Chart.AnnotationMethodEnum.ValueLabels
            .AxisX.AnnotationRotation = 45
            'Removed labels
            .AxisX.ValueLabels.Clear()
            PlotDate = mStartDate
            ' The strict comparison gives one label per month from the start month through the end
            ' month.
            Do While PlotDate < mEndDate
                .AxisX.ValueLabels.Add(PlotDate, PlotDate.ToString("MMM yy"))
                PlotDate = PlotDate.AddMonths(1)
            Loop
            .AxisY.Text = "Flights"

            'Note that I am overriding the display here...
            .AxisY.AutoMinor = False
            .AxisY.TickMinor = C1.Win.C1Chart.TickMarksEnum.None
            .AxisY.AutoMajor = True
            .AxisY.AutoMax = True
            AverageRiskChart.Invalidate() 'Sets the maximum - then turns off the scroll to it every time
            .AxisY.AutoMax = False

            ' New code to add min max and annotations to the values
            .AxisY.Min = 0
            ' The Y maximum is frozen after the automatic pass and never set below 10.
            If .AxisY.Max < 10 Then .AxisY.Max = 10

            ' New to fix origin shifting
            .AxisY2.Visible = False
            ' In C1Chart, group 1 is drawn against AxisY2. Matching its range keeps the average
            ' line on the same scale as the bars.
            .AxisY2.Min = .AxisY.Min
            .AxisY2.Max = .AxisY.Max
        End With

    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Dim DefaultTheme As New Font("Arial", 9, FontStyle.Bold)
        Dim OldBackColor As Color
        Dim ReportText As String
        Dim OldSize As Size
        Dim PrintDoc As New C1PrintDocument

        With PrintDoc
            ' The handler is attached before StartDoc so the first page also gets a header and
            ' footer.
            AddHandler .NewPageStarted, AddressOf NewPage

            .PageSettings.Landscape = True

            .PageHeader.Height = 0.5
            .PageFooter.Height = 0.25

            'Set up the standard sized margins
            .PageSettings.Margins.Top = 20
            .PageSettings.Margins.Bottom = 20
            .PageSettings.Margins.Left = 38
            .PageSettings.Margins.Right = 38

            'Start the doc 
            .StartDoc()
            .Style.AlignInParentHorz = AlignInParentHorzEnum.Right

            'Store any settings you make (to be changed for print and then reset)
            OldBackColor = AverageRiskChart.BackColor

            'Elevate the Parent to allow resizing (then it will be reset)
            Dim ChartParent As Control = AverageRiskChart.Parent

            'Store the size to be reset
            OldSize = AverageRiskChart.Size

            'Set the unit to twips for the print doc so it all fits on the page
            .DefaultUnit = UnitTypeEnum.Twip

            'Set the printout to print on a white background
            AverageRiskChart.BackColor = Color.White

            'Make sure the chart doesn't attempt to resize or move during the printing process
            AverageRiskChart.Parent = Nothing
            'Resize the chart to be the 
            AverageRiskChart.Size = New Size(.BodyAreaSize.Width, CInt(.BodyAreaSize.Height / 2))

            'Render the chart
            'This destroys the node structure of the chart but a call to (Refresh) allows an Image render, not a vector render
            .RenderBlockControlImage(AverageRiskChart)

            'Reset the chart back to its orginal settings  
            AverageRiskChart.Size = OldSize
            ' Size is restored before the chart is reparented, so the docked layout applies to the
            ' original size.
            AverageRiskChart.Parent = ChartParent
            AverageRiskChart.BackColor = OldBackColor

            'revert the units back to inches for the text output
            .DefaultUnit = UnitTypeEnum.Inch

            'Set up the ReportText
            ReportText = "Average Risk Score  " & mStartDate.ToString("dd-MMM-yyyy") & "  to  " & mEndDate.ToString("dd-MMM-yyyy") & ":  " & (mTotalRisk / mTotalFlights).ToString("0.#")
            'Now write some text 
            .RenderBlockText(ReportText, DefaultTheme, Color.Black, AlignHorzEnum.Center)

            'Stop rendering
            .EndDoc()

            ' The preview form is shown modelessly and keeps PrintDoc as its document.
            With New frmPrintPreview
                .C1PrintPreview.Document = PrintDoc
                .Text = "Average Risk Report"
                .Show()
            End With

        End With
    End Sub

    '================================================================
    'Called at the start of each new page of a document
    '================================================================
    Private Sub NewPage(ByVal sender As C1.C1PrintDocument.C1PrintDocument, ByVal e As C1.C1PrintDocument.NewPageStartedEventArgs)
        ' Header and footer are rebuilt for each page so the footer shows the page number current
        ' when that page starts.
        sender.PageHeader.RenderObject = PrintHeader(sender)
        sender.PageFooter.RenderObject = PrintFooter(sender)
    End Sub

    Private Function PrintHeader(ByRef Doc As C1.C1PrintDocument.C1PrintDocument) As RenderTable
        Dim DefaultTheme As New Font("Arial", 12, FontStyle.Bold)
        Dim HeaderTable As New RenderTable(Doc)

        With HeaderTable
            'Overall box size - full width of body area
            .Columns.Add()
            .Columns(0).Width = Doc.BodyAreaSize.Width

            .Body.Rows.AddSome(2)
            .Body.Rows(0).HeightStr = "0.25in"
            .Body.Rows(1).HeightStr = "0.25in"

            'Set up table borders
            .Style.Borders.AllEmpty = True
            .StyleTableCell.BorderTableHorz.Empty = True
            .StyleTableCell.BorderTableVert.Empty = True

            'Set up fonts etc
            .StyleTableCell.Font = DefaultTheme

            'Set up padding
            .StyleTableCell.Padding.TopStr = "0in"
            .StyleTableCell.Padding.BottomStr = "0in"
            .StyleTableCell.Padding.LeftStr = "0in"
            .StyleTableCell.Padding.RightStr = "0in"

            .StyleTableCell.TextAlignVert = AlignVertEnum.Bottom
            .StyleTableCell.TextAlignHorz = AlignHorzEnum.Center

            .Style.AlignInParentHorz = AlignInParentHorzEnum.Center

            'Enter the text 
            With .Body
                .Cell(0, 0).RenderText.Text = "Monthly " & mRiskArea.Name & " Averages"
                ' The start shows only the month, while the end shows the full date of the range
                ' end.
                .Cell(1, 0).RenderText.Text = mStartDate.ToString("MMM-yyyy") & " to " & mEndDate.ToString("dd-MMM-yyyy")
            End With
        End With

        Return (HeaderTable)

    End Function

    Private Function PrintFooter(ByRef Doc As C1.C1PrintDocument.C1PrintDocument) As RenderTable
        Dim DefaultTheme As New Font("Arial", 9, FontStyle.Regular)
        Dim FooterTable As New RenderTable(Doc)

        With FooterTable
            'Overall box size - full width of body area
            .Columns.Add()
            .Columns(0).Width = Doc.BodyAreaSize.Width

            'Set up the entire table with no border to start with
            .Style.Borders.AllEmpty = True

            'Table cell borders
            .StyleTableCell.BorderTableHorz.Empty = True
            .StyleTableCell.BorderTableVert.Empty = True
            'Set up fonts etc
            .StyleTableCell.Font = DefaultTheme

            'Set up padding
            .StyleTableCell.Padding.TopStr = "0in"
            .StyleTableCell.Padding.BottomStr = "0in"
            .StyleTableCell.Padding.LeftStr = "0in"
            .StyleTableCell.Padding.RightStr = "0in"

            .StyleTableCell.TextAlignVert = AlignVertEnum.Bottom
            .StyleTableCell.TextAlignHorz = AlignHorzEnum.Far

            'Use the centre of the page footer as a guide for alignment
            .Style.AlignInParentHorz = AlignInParentHorzEnum.Center

            .Body.Rows.Add()
            .Body.Rows(0).HeightStr = "0.25in"
            .Body.Cell(0, 0).RenderText.Text = "Monthly " & mRiskArea.Name & " Averages      Printed " & Now.ToString("dd-MMM-yyyy  HH:mm:ss") & "      Page " & Doc.CurrentPage
        End With

        Return (FooterTable)

    End Function

    Private Sub PrintChartOnlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintChartOnlyToolStripMenuItem.Click
        AverageRiskChart.PrintChart(C1.Win.C1Chart.PrintScaleEnum.Best)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub DateTimePicker1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.GotFocus
        'Indicates that the pickers have been used to change the dates 
        'Used to modify the behaviour of the datepickers in relation to the bar.
        mLeftToRight = True
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' Reassigning Value raises ValueChanged again only if the value differs, so the second
        ' pass makes no further change.
        DateTimePicker1.Value = FirstDay(DateTimePicker1.Value)
        SetDates()
        LoadChartData()
    End Sub

    Private Sub TrackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar.Scroll
        MonthsLabel.Text = TrackBar.Value & " Months"
        SetDates()
        LoadChartData()
    End Sub

    Private Sub SetDates()
        'Handle the limits of the track bar here
        'Each time they are modified check to see if they have gone over the limits
        If mLeftToRight = True Then
            ' A bar value of N spans N months inclusive, e.g. Jan-2024 with 12 gives Dec-2024.
            DateTimePicker2.Value = DateAdd(DateInterval.Month, TrackBar.Value - 1, DateTimePicker1.Value)
        Else
            ' For example, Dec-2024 with 12 gives Jan-2024.
            DateTimePicker1.Value = DateAdd(DateInterval.Month, -1 * (TrackBar.Value - 1), DateTimePicker2.Value)
        End If
    End Sub

    Private Sub DateTimePicker2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker2.GotFocus
        'Indicates that the pickers have been used to change the dates 
        'Used to modify the behaviour of the datepickers in relation to the bar.
        mLeftToRight = False
    End Sub
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        DateTimePicker2.Value = FirstDay(DateTimePicker2.Value)
        ' The chart is reloaded here only indirectly, when SetDates moves DateTimePicker1 and its
        ' ValueChanged handler runs.
        SetDates()
    End Sub
    ''' <summary>
    ''' The start bound is inclusive and the end bound exclusive. The risk area is filtered in HAVING after grouping by month
    ''' text and area.
    ''' </summary>
    Private Function SqlSELTotalRiskMonthlyCounts(ByVal RiskAreaID As Long, ByVal StartDate As DateTime, ByVal EndDate As DateTime) As String
        Dim SQLText As String

        SQLText = "SELECT " & vbCr
        SQLText = SQLText & "Format([UserDate1],'mm-yyyy') AS Month," & vbCr
        SQLText = SQLText & "SUM(RiskAssessment.Score) as TotalScore," & vbCr
        SQLText = SQLText & "COUNT(RiskAssessment.RiskAssessmentID) as Flights" & vbCr
        SQLText = SQLText & "FROM RiskAssessment" & vbCr
        SQLText = SQLText & "WHERE RiskAssessment.UserDate1 >= #" & StartDate.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#" & vbCr
        SQLText = SQLText & "AND RiskAssessment.UserDate1 < #" & EndDate.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#" & vbCr
        SQLText = SQLText & "GROUP BY" & vbCr
        SQLText = SQLText & "Format([UserDate1],'mm-yyyy')," & vbCr
        SQLText = SQLText & "RiskAssessment.RiskAreaID" & vbCr
        SQLText = SQLText & "HAVING (RiskAssessment.RiskAreaID = " & RiskAreaID & ")" & vbCr
        SQLText = SQLText & "ORDER BY Format([UserDate1],'mm-yyyy');" & vbCr

        Return (SQLText)

    End Function

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        ' The toolbar button shares the menu's preview report.
        PrintToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The whole chart is rebuilt because data labels are applied only while series are being
    ''' added.
    ''' </summary>
    Private Sub DataLabelCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataLabelCheckBox.CheckedChanged
        LoadChartData()
    End Sub


End Class
