' Builds a printed report for one safety event with the C1PrintDocument library. PrintEvent is the
' entry point: it sets the page margins, opens the document, renders each section in a fixed order
' with blank spacer tables between them, and then closes the document. Each Print* function builds
' a RenderTable from the cSafetyEvent and returns it for the caller to render. PrintConditions and
' PrintRisk also render a spacer straight into Doc, so they must only run while the document is
' open. All sections share the module-level fonts, and the coloured risk line comes from
' CalculateEventRiskScore in the imported score module.
Option Strict On
Option Explicit On

Imports System.IO
Imports VelviLin.modSafetyEventScore

Module modEventReport
    ''' <summary>
    ''' Shared Font objects are created once per module and reused by every section of every report.
    ''' Each name gives the point size, and a trailing b, i or u marks bold, italic or underline, so
    ''' Arial8u is 8-point underlined.
    ''' </summary>
    Private Arial6 As New Font("Arial", 6, FontStyle.Regular)
    Private Arial6b As New Font("Arial", 6, FontStyle.Bold)
    Private Arial6i As New Font("Arial", 6, FontStyle.Italic)
    Private Arial8 As New Font("Arial", 8, FontStyle.Regular)
    Private Arial8b As New Font("Arial", 8, FontStyle.Bold)
    Private Arial8u As New Font("Arial", 8, FontStyle.Underline)
    Private Arial10 As New Font("Arial", 10, FontStyle.Regular)
    Private Arial10b As New Font("Arial", 10, FontStyle.Bold)
    Private Arial12 As New Font("Arial", 12, FontStyle.Regular)
    Private Arial12b As New Font("Arial", 12, FontStyle.Bold)

    'Page 1
    Public Function PrintConditions(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oEvent As cSafetyEvent) As C1.C1PrintDocument.RenderTable
        ' Two image objects hold the box bitmaps from the project resources, and each checkbox
        ' cell gets one of them. This keeps the table free of any drawing code for the boxes.
        Dim ctlChecked As New C1.C1PrintDocument.RenderImage(Doc)
        Dim ctlUnChecked As New C1.C1PrintDocument.RenderImage(Doc)
        ctlUnChecked.Image = My.Resources.bmpCheckBox
        ctlChecked.Image = My.Resources.bmpCheckedCheckBox
        ' The spacer goes directly into Doc instead of being returned. Because PrintEvent
        ' evaluates this call inside its own RenderBlock, the spacer lands just before the
        ' Conditions table.
        Doc.RenderBlock(PrintSpace(Doc))
        Dim Conditions As New C1.C1PrintDocument.RenderTable(Doc)
        ' The table is centred in the page. Cells default to centred text, and each label cell
        ' below overrides this to Near.
        Conditions.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center
        Conditions.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        Conditions.Style.Borders.AllEmpty = True
        Dim intRow, intCol As Integer
        Conditions.StyleTableCell.Font = Arial8
        'Set up 12 columns
        Conditions.Columns.AddSome(12)
        ' The twelve columns form six pairs: a 0.3in checkbox column followed by a 0.7in label
        ' column. That gives 6 × (0.3 + 0.7) = 6in of table width.
        Conditions.Columns(0).WidthStr = ".3in"
        Conditions.Columns(1).WidthStr = ".7in"

        Conditions.Columns(2).WidthStr = ".3in"
        Conditions.Columns(3).WidthStr = ".7in"

        Conditions.Columns(4).WidthStr = ".3in"
        Conditions.Columns(5).WidthStr = ".7in"

        Conditions.Columns(6).WidthStr = ".3in"
        Conditions.Columns(7).WidthStr = ".7in"

        Conditions.Columns(8).WidthStr = ".3in"
        Conditions.Columns(9).WidthStr = ".7in"

        Conditions.Columns(10).WidthStr = ".3in"
        Conditions.Columns(11).WidthStr = ".7in"

        Conditions.StyleTableCell.Font = Arial8
        ' Top and bottom padding are zeroed so the fixed 0.2in row height below is not eaten by
        ' cell padding.
        Conditions.StyleTableCell.Padding.TopStr = "0in"
        Conditions.StyleTableCell.Padding.BottomStr = "0in"

        ' The table has a single row. Odd columns hold the condition names, left-aligned so they
        ' sit next to their box, and each even column to the left holds that condition's checkbox.
        With Conditions.Body
            .Rows.AddSome(1)
            .Rows(0).HeightStr = "0.2in"
            CType(.Cell(0, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Day"
            CType(.Cell(0, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(0, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Night"
            CType(.Cell(0, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(0, 5), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Winter"
            CType(.Cell(0, 5), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(0, 7), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Spring"
            CType(.Cell(0, 7), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(0, 9), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Summer"
            CType(.Cell(0, 9), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(0, 11), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Fall"
            CType(.Cell(0, 11), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near

            ' A box is ticked only when the event flag equals exactly -1. Any other value, such as
            ' 0 or 1, draws the empty box. The same test is repeated for Night, Winter, Spring,
            ' Summer and Fall, each in the even column just left of its label.
            If oEvent.Day = -1 Then
                CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlChecked
            Else
                CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlUnChecked
            End If
            If oEvent.Night = -1 Then
                CType(.Cell(0, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlChecked
            Else
                CType(.Cell(0, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlUnChecked
            End If
            If oEvent.Winter = -1 Then
                CType(.Cell(0, 4), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlChecked
            Else
                CType(.Cell(0, 4), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlUnChecked
            End If
            If oEvent.Spring = -1 Then
                CType(.Cell(0, 6), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlChecked
            Else
                CType(.Cell(0, 6), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlUnChecked
            End If
            If oEvent.Summer = -1 Then
                CType(.Cell(0, 8), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlChecked
            Else
                CType(.Cell(0, 8), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlUnChecked
            End If
            If oEvent.Fall = -1 Then
                CType(.Cell(0, 10), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlChecked
            Else
                CType(.Cell(0, 10), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlUnChecked
            End If
        End With
        'Remove all borders except around checkboxes
        For intCol = 0 To 11
            ' intRow is never assigned, so it stays 0, which is the only row. The loop therefore
            ' clears the inner grid lines on all twelve cells, and the checkbox bitmaps supply the
            ' only visible outlines.
            Conditions.Body.Cell(intRow, intCol).StyleTableCell.BorderTableVert.Empty = True
            Conditions.Body.Cell(intRow, intCol).StyleTableCell.BorderTableHorz.Empty = True
        Next intCol
        ' Returning the table lets PrintEvent decide when to render it, after the spacer this
        ' function already emitted.
        Return Conditions
    End Function

    ''' <summary>
    ''' Builds a one-row line made of a colour swatch and the risk text, both taken from the risk
    ''' calculation in the score module. The system configuration is passed through to that
    ''' calculation.
    ''' </summary>
    Public Function PrintRiskScore(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oEvent As cSafetyEvent, systemConfiguration As cSystemConfiguration) As C1.C1PrintDocument.RenderTable
        Dim lColor As Color
        Dim strText As String
        Dim RiskScore As New C1.C1PrintDocument.RenderTable(Doc)
        RiskScore.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center
        RiskScore.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
        RiskScore.Style.Borders.AllEmpty = True
        RiskScore.StyleTableCell.Font = Arial8

        RiskScore.StyleTableCell.Padding.TopStr = "0in"
        RiskScore.StyleTableCell.Padding.BottomStr = "0in"

        'Set up 2 columns
        RiskScore.Columns.AddSome(2)
        RiskScore.Columns(0).WidthStr = ".3in"
        ' A 0.3in swatch plus a 6.5in text column gives 6.8in, close to the 7in width of the other
        ' sections.
        RiskScore.Columns(1).WidthStr = "6.5in"

        ' strText is reset before the call, and lColor starts at Color's default. Whatever the
        ' call leaves in these two variables is what gets printed.
        strText = ""
        ' CalculateEventRiskScore comes from the imported modSafetyEventScore. It receives the
        ' event and configuration and hands back the colour and the text through the two variables
        ' passed with them.
        Call CalculateEventRiskScore(oEvent, lColor, strText, systemConfiguration)
        'Remove CR from text
        strText = strText.Replace(vbCr, "")
        With RiskScore.Body
            .Rows.AddSome(1)

            ' The first cell has no text. It is a solid block filled with the computed colour and
            ' is the one cell that keeps its borders, so the swatch shows as an outlined square.
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = ""
            .Cell(0, 0).Style.BackColor = lColor
            .Cell(0, 0).Style.Borders.AllEmpty = False
            .Cell(0, 0).StyleTableCell.Font = Arial8b

            ' The text cell has all borders removed and uses bold 8-point type so the score reads
            ' as a heading-like line beside the swatch.
            .Cell(0, 1).Style.Borders.AllEmpty = True
            CType(.Cell(0, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = strText
            .Cell(0, 1).StyleTableCell.Font = Arial8b

        End With

        Return RiskScore
    End Function

    ''' <summary>
    ''' Builds the likelihood and severity grid: two checkbox lists side by side, with the event's
    ''' single Likelihood and Severity values deciding which box is ticked in each list.
    ''' </summary>
    Public Function PrintRisk(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oEvent As cSafetyEvent) As C1.C1PrintDocument.RenderTable
        Dim ctlChecked As New C1.C1PrintDocument.RenderImage(Doc)
        Dim ctlUnChecked As New C1.C1PrintDocument.RenderImage(Doc)

        ctlUnChecked.Image = My.Resources.bmpCheckBox
        ctlChecked.Image = My.Resources.bmpCheckedCheckBox
        ' As in PrintConditions, a spacer is rendered straight into Doc ahead of this table, so
        ' the call must happen after StartDoc.
        Doc.RenderBlock(PrintSpace(Doc))
        Dim Risk As New C1.C1PrintDocument.RenderTable(Doc)
        Risk.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center
        Risk.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        Risk.Style.Borders.AllEmpty = True
        Dim intRow, intCol As Integer

        Risk.StyleTableCell.Font = Arial8
        Risk.StyleTableCell.Padding.TopStr = "0in"
        Risk.StyleTableCell.Padding.BottomStr = "0in"

        'Set up 5 columns
        Risk.Columns.AddSome(5)

        ' The columns are a likelihood checkbox and label, a 0.25in gutter, then a severity
        ' checkbox and label. That totals 0.3 + 2.5 + 0.25 + 0.3 + 3.5 = 6.85in.
        Risk.Columns(0).WidthStr = ".3in"
        Risk.Columns(1).WidthStr = "2.5in"

        Risk.Columns(2).WidthStr = ".25in"
        Risk.Columns(3).WidthStr = ".3in"
        Risk.Columns(4).WidthStr = "3.5in"

        With Risk.Body
            ' There are six rows: row 0 holds the two headings, and rows 1 to 5 hold the five
            ' likelihood levels. Severity has only four categories, so it fills rows 1 to 4.
            .Rows.AddSome(6)
            ' Each heading spans its checkbox column and its label column, so "Likelihood" covers
            ' columns 0 to 1 and "Severity" covers columns 3 to 4, leaving column 2 as the gutter.
            .Cell(0, 0).SpanColumns = 2
            .Cell(0, 3).SpanColumns = 2

            .Cell(0, 0).StyleTableCell.Font = Arial8b
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Likelihood"

            .Cell(0, 3).StyleTableCell.Font = Arial8b
            CType(.Cell(0, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Severity"

            ' The likelihood labels run from most to least likely down column 1. This order must
            ' match the enum comparisons in rows 1 to 5 below, or the wrong box will be ticked.
            CType(.Cell(1, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "High - Often"
            CType(.Cell(1, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(2, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Medium - Occasional"
            CType(.Cell(2, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(3, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Low - Seldom"
            CType(.Cell(3, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(4, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Rare - Unlikley"
            CType(.Cell(4, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(5, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Very rare - Highly Unlikley"
            CType(.Cell(5, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near

            ' The severity labels run from most to least severe down column 4, in the same row
            ' order as the CategoryA to CategoryD checks below.
            CType(.Cell(1, 4), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Category A - Potential for loss of life or destruction of property"
            CType(.Cell(1, 4), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(2, 4), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Category B - Potential for serious injury or major damage"
            CType(.Cell(2, 4), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(3, 4), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Category C - Potential for minor injury or damage to property"
            CType(.Cell(3, 4), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(4, 4), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Category D - Trivial or inconvenience"
            CType(.Cell(4, 4), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            ' Row 5 has no fifth severity category. Its label is set empty and no image is placed
            ' in cell (5, 3), so that row shows only the likelihood option.
            CType(.Cell(5, 4), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = ""
            CType(.Cell(5, 4), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near

            ' Each row compares the one Likelihood value against a different enum member, so at
            ' most one likelihood box is ticked. If the value matches none of the five, every box
            ' is drawn empty.
            If oEvent.Likelihood = cSafetyEvent.eEventLikelihood.High Then
                CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlChecked
            Else
                CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlUnChecked
            End If
            If oEvent.Likelihood = cSafetyEvent.eEventLikelihood.Medium Then
                CType(.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlChecked
            Else
                CType(.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlUnChecked
            End If
            If oEvent.Likelihood = cSafetyEvent.eEventLikelihood.Low Then
                CType(.Cell(3, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlChecked
            Else
                CType(.Cell(3, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlUnChecked
            End If
            If oEvent.Likelihood = cSafetyEvent.eEventLikelihood.Rare Then
                CType(.Cell(4, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlChecked
            Else
                CType(.Cell(4, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlUnChecked
            End If
            If oEvent.Likelihood = cSafetyEvent.eEventLikelihood.VeryRare Then
                CType(.Cell(5, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlChecked
            Else
                CType(.Cell(5, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlUnChecked
            End If
            ' Severity works the same way over rows 1 to 4. A value outside CategoryA to CategoryD
            ' leaves all four boxes empty.
            If oEvent.Severity = cSafetyEvent.eEventSeverity.CategoryA Then
                CType(.Cell(1, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlChecked
            Else
                CType(.Cell(1, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlUnChecked
            End If
            If oEvent.Severity = cSafetyEvent.eEventSeverity.CategoryB Then
                CType(.Cell(2, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlChecked
            Else
                CType(.Cell(2, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlUnChecked
            End If
            If oEvent.Severity = cSafetyEvent.eEventSeverity.CategoryC Then
                CType(.Cell(3, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlChecked
            Else
                CType(.Cell(3, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlUnChecked
            End If
            If oEvent.Severity = cSafetyEvent.eEventSeverity.CategoryD Then
                CType(.Cell(4, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlChecked
            Else
                CType(.Cell(4, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderObject = ctlUnChecked
            End If
        End With
        'Remove all borders except around checkboxes
        For intCol = 0 To 4
            ' The nested loops visit all 5 × 6 = 30 cells and clear both inner grid directions, so
            ' only the checkbox bitmaps draw outlines in this table.
            For intRow = 0 To 5
                Risk.Body.Cell(intRow, intCol).StyleTableCell.BorderTableVert.Empty = True
                Risk.Body.Cell(intRow, intCol).StyleTableCell.BorderTableHorz.Empty = True
            Next intRow
        Next intCol
        Return Risk
    End Function

    ''' <summary>
    ''' Assembles the full report in a fixed order between StartDoc and EndDoc. Every section
    ''' builder is called as the argument of RenderBlock, so sections appear in exactly the order of
    ''' these lines.
    ''' </summary>
    Public Sub PrintEvent(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oEvent As cSafetyEvent, ByRef sysConfig As cSystemConfiguration)
        'Set margins
        Doc.PageSettings.Margins.Top = 25
        Doc.PageSettings.Margins.Bottom = 25
        Doc.PageSettings.Margins.Left = 50
        Doc.PageSettings.Margins.Right = 50

        ' The header and footer heights are set before StartDoc along with the margins, so the
        ' page layout is fixed before any content is rendered.
        Doc.PageHeader.Height = 0.1
        Doc.PageFooter.Height = 0.1

        'Print new incident - page 1

        Doc.StartDoc()
        ' The title block goes first. It shows the licensee, the event number and dates, and the
        ' area and category.
        Doc.RenderBlock(PrintHeader(Doc, sysConfig, oEvent))
        ' The spacer here is followed by PrintConditions, which renders its own spacer, so two
        ' 0.2in gaps sit between the header and the conditions row. PrintRisk likewise adds its
        ' own spacer, with no extra one before it.
        Doc.RenderBlock(PrintSpace(Doc))
        Doc.RenderBlock(PrintConditions(Doc, oEvent))
        Doc.RenderBlock(PrintRisk(Doc, oEvent))
        Doc.RenderBlock(PrintSpace(Doc))
        ' The risk score line sits under the risk grid, separated by one spacer, so the colour
        ' swatch reads as the result of the boxes above it.
        Doc.RenderBlock(PrintRiskScore(Doc, oEvent, sysConfig))

        Doc.RenderBlock(PrintSpace(Doc))
        ' From here on, each section is preceded by exactly one spacer table. To add a section,
        ' insert a PrintSpace/section pair before the EndDoc call.
        Doc.RenderBlock(PrintReportedBy(Doc, oEvent))
        Doc.RenderBlock(PrintSpace(Doc))
        Doc.RenderBlock(PrintPartiesInvolved(Doc, oEvent))
        Doc.RenderBlock(PrintSpace(Doc))
        Doc.RenderBlock(PrintOtherWitnesses(Doc, oEvent))
        Doc.RenderBlock(PrintSpace(Doc))
        Doc.RenderBlock(PrintEventHazard(Doc, oEvent))
        Doc.RenderBlock(PrintSpace(Doc))
        Doc.RenderBlock(PrintInvestigator(Doc, oEvent))
        Doc.RenderBlock(PrintSpace(Doc))
        Doc.RenderBlock(PrintProbableCause(Doc, oEvent))
        Doc.RenderBlock(PrintSpace(Doc))
        Doc.RenderBlock(PrintResolutionAction(Doc, oEvent))
        Doc.RenderBlock(PrintSpace(Doc))
        Doc.RenderBlock(PrintResolutionBy(Doc, oEvent))
        Doc.RenderBlock(PrintSpace(Doc))
        Doc.RenderBlock(PrintTrainingRequired(Doc, oEvent))
        Doc.RenderBlock(PrintSpace(Doc))
        Doc.RenderBlock(PrintTrainingBy(Doc, oEvent))
        Doc.RenderBlock(PrintSpace(Doc))
        Doc.RenderBlock(PrintProceduresAndDocuments(Doc, oEvent))
        Doc.RenderBlock(PrintSpace(Doc))
        Doc.RenderBlock(PrintEventClosedBy(Doc, oEvent))
        ' EndDoc finishes the document. Any RenderBlock call after this point, including the
        ' spacer inside PrintConditions or PrintRisk, would come after the document is closed.
        Doc.EndDoc()
    End Sub
    ''' <summary>
    ''' Returns a borderless one-cell table with a 0.2in row, used only as vertical space between
    ''' sections. A new table is made on every call because each rendered block needs its own
    ''' object.
    ''' </summary>
    Private Function PrintSpace(ByRef Doc As C1.C1PrintDocument.C1PrintDocument) As C1.C1PrintDocument.RenderTable
        Dim t As New C1.C1PrintDocument.RenderTable(Doc)
        ' Add a single non-empty column to the table:
        t.Columns.AddSome(1)
        t.Body.Rows.AddSome(1)
        t.Style.Borders.AllEmpty = True
        ' Both the table border and the inner grid lines are cleared, so nothing but the blank
        ' height shows.
        t.StyleTableCell.BorderTableHorz.Empty = True
        t.StyleTableCell.BorderTableVert.Empty = True

        With t.Body
            .Rows(0).HeightStr = "0.2in"
        End With
        Return t
    End Function
    ''' <summary>
    ''' This is the pattern used by every free-text section: one 7in column with a bold 10-point
    ''' heading row and a regular 10-point body row. The body text is copied from one event
    ''' property.
    ''' </summary>
    Private Function PrintPartiesInvolved(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oEvent As cSafetyEvent) As C1.C1PrintDocument.RenderTable
        Dim t As New C1.C1PrintDocument.RenderTable(Doc)
        t.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center
        t.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        t.Columns.AddSome(1)
        t.Body.Rows.AddSome(2)
        t.Columns(0).WidthStr = "7in"
        t.Style.Borders.AllEmpty = True

        With t.Body
            .Rows(0).HeightStr = "0.25in"
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10b
            .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Parties Involved"

            .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10
            ' The text is assigned only when the property is not Nothing. A Nothing value leaves
            ' the body cell empty, while an empty string is assigned as is, so both print a blank
            ' row under the heading.
            If Not IsNothing(oEvent.PartiesInvolved) Then CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.PartiesInvolved
        End With
        Return t
    End Function
    ''' <summary>
    ''' Free-text section for the resolution or action taken, filled from ResolutionAction with the
    ''' same Nothing guard and layout as the other text sections.
    ''' </summary>
    Private Function PrintResolutionAction(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oEvent As cSafetyEvent) As C1.C1PrintDocument.RenderTable
        Dim t As New C1.C1PrintDocument.RenderTable(Doc)
        t.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center
        t.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        t.Columns.AddSome(1)
        t.Body.Rows.AddSome(2)
        t.Columns(0).WidthStr = "7in"
        t.Style.Borders.AllEmpty = True

        With t.Body
            .Rows(0).HeightStr = "0.25in"
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10b
            .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Resolution/Action"

            .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10
            If Not IsNothing(oEvent.ResolutionAction) Then CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.ResolutionAction
        End With
        Return t
    End Function
    ''' <summary>
    ''' Three rows: a heading, the required-training text, and a bold status line that reports
    ''' either the completion date or that training is still outstanding.
    ''' </summary>
    Private Function PrintTrainingRequired(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oEvent As cSafetyEvent) As C1.C1PrintDocument.RenderTable
        Dim t As New C1.C1PrintDocument.RenderTable(Doc)
        t.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center
        t.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        t.Columns.AddSome(1)
        t.Body.Rows.AddSome(3)
        t.Columns(0).WidthStr = "7in"
        t.Style.Borders.AllEmpty = True

        With t.Body
            .Rows(0).HeightStr = "0.25in"
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10b
            .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Training Required"

            .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10
            If Not IsNothing(oEvent.TrainingRequired) Then CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.TrainingRequired

            .Cell(2, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(2, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10b
            .Cell(2, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            ' A TrainingCompleted value different from Nothing, which is the default of its type,
            ' is printed in dd-MMM-yyyy form, for example "Training Completed: 05-Mar-2021".
            ' Otherwise the fixed not-completed sentence is printed.
            If oEvent.TrainingCompleted <> Nothing Then
                CType(.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Training Completed: " & Format(oEvent.TrainingCompleted, "dd-MMM-yyyy")
            Else
                CType(.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Training has not been completed"
            End If

        End With
        Return t
    End Function
    ''' <summary>
    ''' The "Procedures and Documents" heading is filled from the ProcedureChange property. Keep
    ''' this mapping in mind when renaming either side.
    ''' </summary>
    Private Function PrintProceduresAndDocuments(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oEvent As cSafetyEvent) As C1.C1PrintDocument.RenderTable
        Dim t As New C1.C1PrintDocument.RenderTable(Doc)
        t.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center
        t.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        t.Columns.AddSome(1)
        t.Body.Rows.AddSome(2)
        t.Columns(0).WidthStr = "7in"
        t.Style.Borders.AllEmpty = True

        With t.Body
            .Rows(0).HeightStr = "0.25in"
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10b
            .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Procedures and Documents"

            .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10
            If Not IsNothing(oEvent.ProcedureChange) Then CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.ProcedureChange
        End With
        Return t
    End Function
    ''' <summary>
    ''' Four rows: a heading, the name of whoever closed the event, a review status line and an
    ''' open/closed status line. The two status lines are bold like the heading.
    ''' </summary>
    Private Function PrintEventClosedBy(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oEvent As cSafetyEvent) As C1.C1PrintDocument.RenderTable
        Dim t As New C1.C1PrintDocument.RenderTable(Doc)
        t.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center
        t.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        t.Columns.AddSome(1)
        t.Body.Rows.AddSome(4)
        t.Columns(0).WidthStr = "7in"
        t.Style.Borders.AllEmpty = True

        With t.Body
            .Rows(0).HeightStr = "0.25in"
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10b
            .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Closed By"

            .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10
            If Not IsNothing(oEvent.EventClosedBy) Then CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.EventClosedBy

            .Cell(2, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10b
            .Cell(2, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(2, 0).StyleTableCell.BorderTableHorz.Empty = True
            ' Unlike the training date, the review date is joined with & and not passed through
            ' Format. It therefore prints in its default string conversion, not in the dd-MMM-yyyy
            ' pattern used elsewhere.
            If oEvent.EventReviewedDate <> Nothing Then
                CType(.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Event Reviewed: " & oEvent.EventReviewedDate
            Else
                CType(.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Event has not been reviewed."
            End If

            .Cell(3, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(3, 0).StyleTableCell.BorderTableHorz.Empty = True

            .Cell(3, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(3, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10b
            ' When EventClosed holds its default value, the event is reported as open by its ID.
            ' For example, an event with SafetyEventID 42 prints "Event 42 is Open".
            If oEvent.EventClosed <> Nothing Then
                CType(.Cell(3, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Event Closed: " & oEvent.EventClosed
            Else
                CType(.Cell(3, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Event " & oEvent.SafetyEventID & " is Open"
            End If
        End With
        Return t
    End Function
    ''' <summary>
    ''' Free-text section listing other witnesses, built with the same two-row 7in layout and
    ''' Nothing guard as Parties Involved.
    ''' </summary>
    Private Function PrintOtherWitnesses(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oEvent As cSafetyEvent) As C1.C1PrintDocument.RenderTable
        Dim t As New C1.C1PrintDocument.RenderTable(Doc)
        t.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center
        t.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        t.Columns.AddSome(1)
        t.Body.Rows.AddSome(2)
        t.Columns(0).WidthStr = "7in"
        t.Style.Borders.AllEmpty = True

        With t.Body
            .Rows(0).HeightStr = "0.25in"
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10b
            .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Other Witnesses"

            .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10
            If Not IsNothing(oEvent.OtherWitnesses) Then CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.OtherWitnesses
        End With
        Return t
    End Function
    ''' <summary>
    ''' This is the contact block pattern shared with Reported By, Investigator and Training
    ''' Completed By: a heading row spanning four columns, an underlined label row (Name, Phone
    ''' Number, Title, E-Mail) and a value row filled from four event properties.
    ''' </summary>
    Private Function PrintResolutionBy(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oEvent As cSafetyEvent) As C1.C1PrintDocument.RenderTable
        Dim t As New C1.C1PrintDocument.RenderTable(Doc)
        t.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center
        t.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        t.Style.Borders.AllEmpty = True
        t.Columns.AddSome(4)
        t.Body.Rows.AddSome(3)
        ' Four 1.75in columns add up to 7in, the same width as the single-column text sections, so
        ' all blocks line up on the page.
        t.Columns(0).WidthStr = "1.75in"
        t.Columns(1).WidthStr = "1.75in"
        t.Columns(2).WidthStr = "1.75in"
        t.Columns(3).WidthStr = "1.75in"

        With t.Body
            .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
            ' The heading cell is the only cell that leaves its horizontal grid line on. Every
            ' cell in the two rows below clears both grid directions, so that line is the only
            ' rule drawn in the block.
            .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = False
            .Rows(0).HeightStr = "0.24in"
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10b
            .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Resolution By"
            ' The span is set after the heading text and style, and it makes the heading run
            ' across all four columns of the row.
            .Rows(0).Cell(0).SpanColumns = 4

            ' The label row uses underlined 8-point type so the captions read as column titles
            ' above the smaller values.
            .Rows(1).HeightStr = "0.22in"
            .Cell(1, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8u
            .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Name"
            CType(.Cell(1, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8u
            .Cell(1, 1).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Phone Number"
            .Cell(1, 1).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(1, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8u
            .Cell(1, 2).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Title"
            CType(.Cell(1, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8u
            .Cell(1, 3).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "E-Mail"
            .Cell(1, 0).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(1, 1).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(1, 2).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(1, 3).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(1, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(1, 1).StyleTableCell.BorderTableVert.Empty = True
            .Cell(1, 2).StyleTableCell.BorderTableVert.Empty = True
            .Cell(1, 3).StyleTableCell.BorderTableVert.Empty = True

            ' Each value cell is filled only when its property is not Nothing, so a missing phone
            ' number leaves just that column blank while the other three still print.
            .Rows(2).HeightStr = "0.22in"
            .Cell(2, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8
            .Cell(2, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            If Not IsNothing(oEvent.ResolutionActionByName) Then CType(.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.ResolutionActionByName
            CType(.Cell(2, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8
            .Cell(2, 1).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            If Not IsNothing(oEvent.ResolutionActionByPhonenumber) Then CType(.Cell(2, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.ResolutionActionByPhonenumber
            CType(.Cell(2, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8
            .Cell(2, 2).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            If Not IsNothing(oEvent.ResolutionActionByTitle) Then CType(.Cell(2, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.ResolutionActionByTitle
            CType(.Cell(2, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8
            .Cell(2, 3).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            If Not IsNothing(oEvent.ResolutionActionByEmail) Then CType(.Cell(2, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.ResolutionActionByEmail

            .Cell(2, 1).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(2, 2).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(2, 3).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(2, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(2, 1).StyleTableCell.BorderTableVert.Empty = True
            .Cell(2, 2).StyleTableCell.BorderTableVert.Empty = True
            .Cell(2, 3).StyleTableCell.BorderTableVert.Empty = True
        End With
        Return t
    End Function
    ''' <summary>
    ''' Contact block for whoever completed the training, using the same four-column layout and
    ''' Nothing guards as Resolution By, with values from the TrainingBy properties.
    ''' </summary>
    Private Function PrintTrainingBy(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oEvent As cSafetyEvent) As C1.C1PrintDocument.RenderTable
        Dim t As New C1.C1PrintDocument.RenderTable(Doc)
        t.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center
        t.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        t.Style.Borders.AllEmpty = True
        t.Columns.AddSome(4)
        t.Body.Rows.AddSome(3)
        t.Columns(0).WidthStr = "1.75in"
        t.Columns(1).WidthStr = "1.75in"
        t.Columns(2).WidthStr = "1.75in"
        t.Columns(3).WidthStr = "1.75in"

        With t.Body
            .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = False
            .Rows(0).HeightStr = "0.24in"
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10b
            .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Training Completed By"
            .Rows(0).Cell(0).SpanColumns = 4

            .Rows(1).HeightStr = "0.22in"
            .Cell(1, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8u
            .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Name"
            CType(.Cell(1, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8u
            .Cell(1, 1).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Phone Number"
            .Cell(1, 1).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(1, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8u
            .Cell(1, 2).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Title"
            CType(.Cell(1, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8u
            .Cell(1, 3).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "E-Mail"
            .Cell(1, 0).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(1, 1).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(1, 2).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(1, 3).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(1, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(1, 1).StyleTableCell.BorderTableVert.Empty = True
            .Cell(1, 2).StyleTableCell.BorderTableVert.Empty = True
            .Cell(1, 3).StyleTableCell.BorderTableVert.Empty = True

            .Rows(2).HeightStr = "0.22in"
            .Cell(2, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8
            .Cell(2, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            If Not IsNothing(oEvent.TrainingByName) Then CType(.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.TrainingByName
            CType(.Cell(2, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8
            .Cell(2, 1).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            If Not IsNothing(oEvent.TrainingByPhonenumber) Then CType(.Cell(2, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.TrainingByPhonenumber
            CType(.Cell(2, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8
            .Cell(2, 2).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            If Not IsNothing(oEvent.TrainingByTitle) Then CType(.Cell(2, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.TrainingByTitle
            CType(.Cell(2, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8
            .Cell(2, 3).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            If Not IsNothing(oEvent.TrainingByEmail) Then CType(.Cell(2, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.TrainingByEmail

            .Cell(2, 1).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(2, 2).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(2, 3).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(2, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(2, 1).StyleTableCell.BorderTableVert.Empty = True
            .Cell(2, 2).StyleTableCell.BorderTableVert.Empty = True
            .Cell(2, 3).StyleTableCell.BorderTableVert.Empty = True
        End With
        Return t
    End Function
    ''' <summary>
    ''' Contact block for the investigator, with values from the Investigator properties in the same
    ''' column order: name, phone, title, e-mail.
    ''' </summary>
    Private Function PrintInvestigator(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oEvent As cSafetyEvent) As C1.C1PrintDocument.RenderTable
        Dim t As New C1.C1PrintDocument.RenderTable(Doc)
        t.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center
        t.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        t.Style.Borders.AllEmpty = True
        t.Columns.AddSome(4)
        t.Body.Rows.AddSome(3)
        t.Columns(0).WidthStr = "1.75in"
        t.Columns(1).WidthStr = "1.75in"
        t.Columns(2).WidthStr = "1.75in"
        t.Columns(3).WidthStr = "1.75in"

        With t.Body
            .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = False
            .Rows(0).HeightStr = "0.24in"
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10b
            .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Investigator"
            .Rows(0).Cell(0).SpanColumns = 4

            .Rows(1).HeightStr = "0.22in"
            .Cell(1, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8u
            .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Name"
            CType(.Cell(1, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8u
            .Cell(1, 1).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Phone Number"
            .Cell(1, 1).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(1, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8u
            .Cell(1, 2).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Title"
            CType(.Cell(1, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8u
            .Cell(1, 3).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "E-Mail"
            .Cell(1, 0).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(1, 1).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(1, 2).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(1, 3).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(1, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(1, 1).StyleTableCell.BorderTableVert.Empty = True
            .Cell(1, 2).StyleTableCell.BorderTableVert.Empty = True
            .Cell(1, 3).StyleTableCell.BorderTableVert.Empty = True

            .Rows(2).HeightStr = "0.22in"
            .Cell(2, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8
            .Cell(2, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            If Not IsNothing(oEvent.InvestigatorName) Then CType(.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.InvestigatorName
            CType(.Cell(2, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8
            .Cell(2, 1).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            If Not IsNothing(oEvent.InvestigatorPhonenumber) Then CType(.Cell(2, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.InvestigatorPhonenumber
            CType(.Cell(2, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8
            .Cell(2, 2).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            If Not IsNothing(oEvent.InvestigatorTitle) Then CType(.Cell(2, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.InvestigatorTitle
            CType(.Cell(2, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8
            .Cell(2, 3).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            If Not IsNothing(oEvent.InvestigatorEmail) Then CType(.Cell(2, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.InvestigatorEmail

            .Cell(2, 1).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(2, 2).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(2, 3).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(2, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(2, 1).StyleTableCell.BorderTableVert.Empty = True
            .Cell(2, 2).StyleTableCell.BorderTableVert.Empty = True
            .Cell(2, 3).StyleTableCell.BorderTableVert.Empty = True
        End With
        Return t
    End Function
    ''' <summary>
    ''' Contact block for the person who reported the event. It is the first contact section
    ''' PrintEvent renders, directly after the risk score.
    ''' </summary>
    Private Function PrintReportedBy(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oEvent As cSafetyEvent) As C1.C1PrintDocument.RenderTable
        Dim t As New C1.C1PrintDocument.RenderTable(Doc)
        t.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center
        t.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        t.Style.Borders.AllEmpty = True
        t.Columns.AddSome(4)
        t.Body.Rows.AddSome(3)
        t.Columns(0).WidthStr = "1.75in"
        t.Columns(1).WidthStr = "1.75in"
        t.Columns(2).WidthStr = "1.75in"
        t.Columns(3).WidthStr = "1.75in"

        With t.Body
            .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = False
            .Rows(0).HeightStr = "0.24in"
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10b
            .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Reported By"
            .Rows(0).Cell(0).SpanColumns = 4

            .Rows(1).HeightStr = "0.22in"
            .Cell(1, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8u
            .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Name"
            CType(.Cell(1, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8u
            .Cell(1, 1).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Phone Number"
            .Cell(1, 1).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(1, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8u
            .Cell(1, 2).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Title"
            CType(.Cell(1, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8u
            .Cell(1, 3).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "E-Mail"
            .Cell(1, 0).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(1, 1).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(1, 2).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(1, 3).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(1, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(1, 1).StyleTableCell.BorderTableVert.Empty = True
            .Cell(1, 2).StyleTableCell.BorderTableVert.Empty = True
            .Cell(1, 3).StyleTableCell.BorderTableVert.Empty = True

            .Rows(2).HeightStr = "0.22in"
            .Cell(2, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8
            .Cell(2, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            If Not IsNothing(oEvent.ReportedByName) Then CType(.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.ReportedByName
            CType(.Cell(2, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8
            .Cell(2, 1).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            If Not IsNothing(oEvent.ReportedByPhonenumber) Then CType(.Cell(2, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.ReportedByPhonenumber
            CType(.Cell(2, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8
            .Cell(2, 2).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            If Not IsNothing(oEvent.ReportedByTitle) Then CType(.Cell(2, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.ReportedByTitle
            CType(.Cell(2, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial8
            .Cell(2, 3).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            If Not IsNothing(oEvent.ReportedByEmail) Then CType(.Cell(2, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.ReportedByEmail

            .Cell(2, 1).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(2, 2).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(2, 3).StyleTableCell.BorderTableHorz.Empty = True
            .Cell(2, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(2, 1).StyleTableCell.BorderTableVert.Empty = True
            .Cell(2, 2).StyleTableCell.BorderTableVert.Empty = True
            .Cell(2, 3).StyleTableCell.BorderTableVert.Empty = True
        End With
        Return t
    End Function
    ''' <summary>
    ''' The "Event / Hazard" section prints the WhatHappened description in the standard two-row
    ''' text layout.
    ''' </summary>
    Private Function PrintEventHazard(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oEvent As cSafetyEvent) As C1.C1PrintDocument.RenderTable
        Dim t As New C1.C1PrintDocument.RenderTable(Doc)
        t.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center
        t.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        t.Columns.AddSome(1)
        t.Body.Rows.AddSome(2)
        t.Columns(0).WidthStr = "7in"
        t.Style.Borders.AllEmpty = True

        With t.Body
            .Rows(0).HeightStr = "0.25in"
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10b
            .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Event / Hazard"

            .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10
            If Not IsNothing(oEvent.WhatHappened) Then CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.WhatHappened
        End With
        Return t
    End Function
    ''' <summary>
    ''' Free-text section for the probable cause, copied from ProbableCause with the same Nothing
    ''' guard as the other text sections.
    ''' </summary>
    Private Function PrintProbableCause(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oEvent As cSafetyEvent) As C1.C1PrintDocument.RenderTable
        Dim t As New C1.C1PrintDocument.RenderTable(Doc)
        t.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center
        t.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        t.Columns.AddSome(1)
        t.Body.Rows.AddSome(2)
        t.Columns(0).WidthStr = "7in"
        t.Style.Borders.AllEmpty = True

        With t.Body
            .Rows(0).HeightStr = "0.25in"
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10b
            .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
            .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = True
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Probable Cause"

            .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10
            If Not IsNothing(oEvent.ProbableCause) Then CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = oEvent.ProbableCause
        End With
        Return t
    End Function
    ''' <summary>
    ''' Builds the two-row title block: licensee, event number and event date on the first row, then
    ''' area, category and print time on the second. The event label may include a database name
    ''' taken from the command line.
    ''' </summary>
    Private Function PrintHeader(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef SysConfig As cSystemConfiguration, ByRef oEvent As cSafetyEvent) As C1.C1PrintDocument.RenderTable
        Dim t As New C1.C1PrintDocument.RenderTable(Doc)
        Dim strCommandline As String
        Dim strName As String = ""
        Dim intPos As Integer
        t.Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Center
        t.StyleTableCell.Font = Arial10b
        t.Style.Borders.AllEmpty = True
        t.StyleTableCell.BorderTableHorz.Empty = True
        t.StyleTableCell.BorderTableVert.Empty = True
        ' All cells are right-aligned and vertically centred by default, and no cell overrides
        ' this, so each header item sits at the right edge of its column.
        t.StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Far
        t.StyleTableCell.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Center
        t.Columns.AddSome(3)
        ' Columns of 2.5in, 2in and 2.5in give the same 7in width as the sections below.
        t.Columns(0).WidthStr = "2.5in"
        t.Columns(1).WidthStr = "2in"
        t.Columns(2).WidthStr = "2.5in"

        t.Body.Rows.AddSome(2)
        strCommandline = System.Environment.CommandLine()
        Dim Lic As String
        ' Database name, minus path
        Dim strDBName As String
        ' If Database name is specified, set to a variable for display.
        strDBName = ""
        ' GetCommandLineArgs puts the executable at index 0, so an upper bound of 1 means exactly
        ' one argument was passed. Any other count skips the database-name logic.
        Dim arg() As String = System.Environment.GetCommandLineArgs()
        If arg.GetUpperBound(0) = 1 Then
            ' The argument is used only if it names an existing file. Otherwise strDBName stays
            ' empty.
            If File.Exists(arg(1)) Then
                ' InStrRev finds the last backslash, and Mid (1-based) keeps everything after it.
                ' If there is no backslash, intPos is 0 and the whole argument is kept.
                intPos = InStrRev(arg(1), "\", , CompareMethod.Binary)
                Lic = Mid(arg(1), intPos + 1)
                ' UCase makes the match case-insensitive. For example, "data\Sample.mdb" becomes
                ' "Sample.mdb", ".MDB" is found at position 7, and Mid(Lic, 1, 6) gives "Sample".
                ' A name with no .mdb extension leaves strDBName empty.
                intPos = InStr(UCase(Lic), ".MDB")
                If intPos > 0 Then
                    strDBName = Mid(Lic, 1, intPos - 1)
                End If
            End If
        End If
        With t.Body
            .Rows(0).HeightStr = "0.3in"
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial12b
            ' The licensee name from the system configuration fills the top-left cell in bold
            ' 12-point type.
            CType(.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = SysConfig.Licensee

            CType(.Cell(0, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial12b
            ' This branch checks only the argument count, not whether a name was found. With one
            ' argument but no usable file, strDBName is empty and the text begins " Event: "
            ' followed by the event ID.
            If arg.GetUpperBound(0) = 1 Then
                CType(.Cell(0, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = strDBName & " Event: " & oEvent.SafetyEventID

            Else
                CType(.Cell(0, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "SMS Event: " & oEvent.SafetyEventID
            End If
            CType(.Cell(0, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial12b
            ' The event date uses the same dd-MMM-yyyy pattern as the training completion line, so
            ' dates on the report read consistently.
            CType(.Cell(0, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Date of Event: " & Format(oEvent.DateOfEvent, "dd-MMM-yyyy")

            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10
            ' SafetyArea and SafetyCategory must both be set before printing. Their Name is read
            ' with no Nothing check, unlike the text fields elsewhere in the report.
            CType(.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Area: " & oEvent.SafetyArea.Name

            CType(.Cell(1, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10
            CType(.Cell(1, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Category: " & oEvent.SafetyCategory.Name

            CType(.Cell(1, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Style.Font = Arial10
            ' The print time is taken from Now when the header is built, in 24-hour HH:mm followed
            ' by the date, so reprints of the same event show when each copy was made.
            CType(.Cell(1, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Printed: " & Format(Now(), "HH:mm dd-MMM-yyyy")

        End With
        Return t
    End Function


End Module
