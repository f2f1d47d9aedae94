' Builds a printed IEP audit report with the C1PrintDocument library. PrintAudit sets the page
' margins, starts the document and renders a fixed sequence of blocks, then ends the document.
' Each block is a RenderTable built by one of the Print functions from fields of a cIEPAudit and,
' for the header and risk score, a cSystemConfiguration. Every builder creates its table against
' the same Doc, styles it with the module-level Arial fonts, fills fixed heading text plus audit
' values, and returns it for PrintAudit to render. PrintConditions and PrintRisk also render a
' spacer straight into Doc while they run, and PrintAudit calls them only after StartDoc. Checkbox
' images from the project resources mark which time-of-day, season, likelihood and severity
' options the audit holds.
Imports System.Drawing
Imports System.ComponentModel

Imports C1.C1PrintDocument

''' <summary>
''' The only shared state is the font fields below plus the Doc each function is handed. Every call
''' builds fresh tables, so one section's contents never depend on another's. The exceptions to pure
''' table-building are the spacers that PrintConditions and PrintRisk render themselves.
''' </summary>
Module modAuditReport
    ''' <summary>
    ''' Each font is created once for the module and reused by reference in every table built here,
    ''' so changing one field changes every section that uses it. The constructors show the number
    ''' as the point size and the suffix letter as bold, italic or underline.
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

    ''' <summary>
    ''' Builds one row of six checkbox and label pairs for Day, Night, Winter, Spring, Summer and
    ''' Fall. It first renders a spacer directly into Doc. Because PrintAudit renders its own spacer
    ''' just before calling this, the report gets two 0.2in gaps above the row. The table it returns
    ''' has not been rendered yet; the caller must pass it to RenderBlock.
    ''' </summary>
    Public Function PrintConditions(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oAudit As cIEPAudit) As RenderTable
        Dim img As RenderImage
        Dim imgbox As RenderImage
        Dim tblRisk As RenderTable

        ' One checked and one empty RenderImage are created per call. The same two objects are
        ' then assigned to every box cell below, with each cell taking whichever picture its flag
        ' selects.
        img = New RenderImage(Doc)
        imgbox = New RenderImage(Doc)

        imgbox.Image = My.Resources.bmpCheckBox
        img.Image = My.Resources.bmpCheckedCheckBox
        ' This spacer is rendered at once, ahead of the table the caller will render after this
        ' function returns, so it sits directly above the conditions row in the output.
        Doc.RenderBlock(PrintSpace(Doc))

        tblRisk = New RenderTable(Doc)
        With tblRisk
            ' The whole table is aligned to the right of its parent. Cell text defaults to
            ' centred, which suits the checkbox images; the label cells below override it to left.
            .Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right
            .StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
            .Style.Borders.AllEmpty = True
            .StyleTableCell.Font = Arial8

            'with all the columns ...
            .Columns.AddSome(12)
            ' Even columns (0, 2 ... 10) hold box images at .3in and odd columns hold labels at
            ' .7in, giving six 1in pairs, 6in in all. For example, Winter's box is column 4 and
            ' its label is column 5. Moving a label means moving its flag test to the column just
            ' before it.
            .Columns(0).WidthStr = ".3in"
            .Columns(1).WidthStr = ".7in"
            .Columns(2).WidthStr = ".3in"
            .Columns(3).WidthStr = ".7in"
            .Columns(4).WidthStr = ".3in"
            .Columns(5).WidthStr = ".7in"
            .Columns(6).WidthStr = ".3in"
            .Columns(7).WidthStr = ".7in"
            .Columns(8).WidthStr = ".3in"
            .Columns(9).WidthStr = ".7in"
            .Columns(10).WidthStr = ".3in"
            .Columns(11).WidthStr = ".7in"

            'Set font on tatble cells 
            .StyleTableCell.Font = Arial8
            ' Zero top and bottom padding means cell padding adds nothing to the fixed 0.2in row
            ' height set below.
            .StyleTableCell.Padding.TopStr = "0in"
            .StyleTableCell.Padding.BottomStr = "0in"

            Dim oTableBody As TableBody = .Body
            With oTableBody
                ' Only one body row is added, so every cell index that follows uses row 0.
                .Rows.AddSome(1)
                .Rows(0).HeightStr = "0.2in"

                'Set the text at rows
                .Cell(0, 1).RenderText.Text = "Day"
                .Cell(0, 1).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(0, 3).RenderText.Text = "Night"
                .Cell(0, 3).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(0, 5).RenderText.Text = "Winter"
                .Cell(0, 5).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(0, 7).RenderText.Text = "Spring"
                .Cell(0, 7).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(0, 9).RenderText.Text = "Summer"
                .Cell(0, 9).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(0, 11).RenderText.Text = "Fall"
                .Cell(0, 11).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left

                ' Each flag is compared with -1, the number VB gives True when converted. A flag
                ' holding True or -1 selects the checked image; any other value shows the empty
                ' box.
                If oAudit.Day = -1 Then
                    .Cell(0, 0).RenderObject = img
                Else
                    .Cell(0, 0).RenderObject = imgbox
                End If
                If oAudit.Night = -1 Then
                    .Cell(0, 2).RenderObject = img
                Else
                    .Cell(0, 2).RenderObject = imgbox
                End If
                If oAudit.Winter = -1 Then
                    .Cell(0, 4).RenderObject = img
                Else
                    .Cell(0, 4).RenderObject = imgbox
                End If
                If oAudit.Spring = -1 Then
                    .Cell(0, 6).RenderObject = img
                Else
                    .Cell(0, 6).RenderObject = imgbox
                End If
                If oAudit.Summer = -1 Then
                    .Cell(0, 8).RenderObject = img
                Else
                    .Cell(0, 8).RenderObject = imgbox
                End If
                If oAudit.Fall = -1 Then
                    .Cell(0, 10).RenderObject = img
                Else
                    .Cell(0, 10).RenderObject = imgbox
                End If

            End With


            ' Clearing both grid lines on all 12 cells, together with the table border cleared
            ' above, leaves only images and text. The row therefore reads as a line of checkboxes
            ' rather than a grid.
            For iCol As Integer = 0 To 11
                .Body.Cell(0, iCol).StyleTableCell.BorderTableVert.Empty = True
                .Body.Cell(0, iCol).StyleTableCell.BorderTableHorz.Empty = True
            Next

        End With
        Return tblRisk
    End Function

    ''' <summary>
    ''' Builds a two-cell row: a .3in swatch in the colour the risk calculation gives, then a 6.5in
    ''' label holding its text. X and Y are read after the CalculateAuditRiskScore call, which is
    ''' the only place they can receive values here. The swatch and label therefore show whatever
    ''' that call leaves in them.
    ''' </summary>
    Public Function PrintRiskScore(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oAudit As cIEPAudit, ByVal systemConfiguration As cSystemConfiguration) As RenderTable
        Dim X As Color
        Dim Y As String
        Dim tblRiskScore As RenderTable

        tblRiskScore = New RenderTable(Doc)
        With tblRiskScore
            .Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right
            .StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
            ' The table border is cleared, so any outline that prints comes only from the swatch
            ' cell's own border setting below.
            .Style.Borders.AllEmpty = True
            .StyleTableCell.Font = Arial8
            .StyleTableCell.Padding.TopStr = "0in"
            .StyleTableCell.Padding.BottomStr = "0in"
            .Columns.AddSome(2)
            .Columns(0).WidthStr = ".3in"
            .Columns(1).WidthStr = "6.5in"

            'Get the Background color to put at cell 0,0
            'Get the Risk from function in modIEPAuditScore

            Y = ""
            ' Y is set to an empty string just before this call. If the call leaves Y unchanged,
            ' the Replace below still has a string to work on and the label prints blank. X has no
            ' start value, so it stays the default Color structure if the call does not set it.
            CalculateAuditRiskScore(oAudit, X, Y, systemConfiguration)
            ' Only carriage returns are removed and line feeds stay. For example, "A" & vbCrLf &
            ' "B" becomes "A" & vbLf & "B".
            Y = Y.Replace(vbCr, "")

            With .Body
                .Rows.AddSome(1)
                .Cell(0, 0).RenderText.Text = ""
                ' The swatch cell takes the returned colour and is the only cell here with
                ' AllEmpty set to False, so it keeps a border around the colour. The text cell
                ' beside it has all borders cleared.
                .Cell(0, 0).Style.BackColor = X
                .Cell(0, 0).Style.Borders.AllEmpty = False
                .Cell(0, 0).StyleTableCell.Font = Arial8b
                .Cell(0, 1).Style.Borders.AllEmpty = True
                .Cell(0, 1).RenderText.Text = Y
                .Cell(0, 1).StyleTableCell.Font = Arial8b
            End With
        End With

        Return tblRiskScore

    End Function

    ''' <summary>
    ''' Builds the likelihood and severity grid. Row 0 holds two bold headings, each spanning a box
    ''' column and its label column. Rows 1 to 5 pair a checkbox with a fixed description on each
    ''' side. Like PrintConditions, it renders a spacer into Doc before building, so that spacer is
    ''' the only gap between the conditions row and this grid.
    ''' </summary>
    Public Function PrintRisk(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oAudit As cIEPAudit) As RenderTable
        Dim img As RenderImage
        Dim imgbox As RenderImage

        'Create an image to show a bullet with
        img = New RenderImage(Doc)
        imgbox = New RenderImage(Doc)

        'Load the images with their respective files
        imgbox.Image = My.Resources.bmpCheckBox
        img.Image = My.Resources.bmpCheckedCheckBox
        ' The spacer goes into Doc immediately, before the caller renders the table this function
        ' returns.
        Doc.RenderBlock(PrintSpace(Doc))

        Dim tblRisk As RenderTable
        tblRisk = New RenderTable(Doc)
        With tblRisk
            .Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right
            .StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
            .Style.Borders.AllEmpty = True
            .StyleTableCell.Font = Arial8
            .StyleTableCell.Padding.TopStr = "0in"
            .StyleTableCell.Padding.BottomStr = "0in"
            ' Columns 0 and 1 form the likelihood side (.3in box, 2.5in text) and column 2 is a
            ' .25in empty gap. Columns 3 and 4 form the severity side (.3in box, 3.5in text), for
            ' 6.85in in all.
            .Columns.AddSome(5)
            .Columns(0).WidthStr = ".3in"
            .Columns(1).WidthStr = "2.5in"
            .Columns(2).WidthStr = ".25in"
            .Columns(3).WidthStr = ".3in"
            .Columns(4).WidthStr = "3.5in"

            Dim oTableBody As TableBody = .Body
            With oTableBody
                .Rows.AddSome(6)
                ' Each heading spans its box column and its label column, so it starts above the
                ' boxes and runs across the descriptions.
                .Cell(0, 0).SpanColumns = 2
                .Cell(0, 3).SpanColumns = 2

                'Likelihood Heading
                .Cell(0, 0).StyleTableCell.Font = Arial8b
                .Cell(0, 0).RenderText.Text = "Likelihood"
                'Severity Heading
                .Cell(0, 3).StyleTableCell.Font = Arial8b
                .Cell(0, 3).RenderText.Text = "Severity"

                'Likelihood should be a series but for now we are hardcoding
                .Cell(1, 1).RenderText.Text = "High - Often"
                ' The row order of these labels must match the enum tests further down, which tick
                ' High in row 1 through VeryRare in row 5. Reordering the text without moving
                ' those tests would tick the wrong line.
                .Cell(1, 1).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(2, 1).RenderText.Text = "Medium - Occasional"
                .Cell(2, 1).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(3, 1).RenderText.Text = "Low - Seldom"
                .Cell(3, 1).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(4, 1).RenderText.Text = "Rare - Unlikley"
                .Cell(4, 1).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(5, 1).RenderText.Text = "Very rare - Highly Unlikley"
                .Cell(5, 1).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left

                'Severity should be a series but for now we are hardcoding
                .Cell(1, 4).RenderText.Text = "Category A - Potential for loss of life or destruction of property"
                .Cell(1, 4).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(2, 4).RenderText.Text = "Category B - Potential for serious injury or major damage"
                .Cell(2, 4).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(3, 4).RenderText.Text = "Category C - Potential for minor injury or damage to property"
                .Cell(3, 4).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(4, 4).RenderText.Text = "Category D - Trivial or inconvenience"
                .Cell(4, 4).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left

                ' "No Risk" has no severity enum value of its own. Its box is ticked by the
                ' combined test at the end of the severity checks.
                .Cell(5, 4).RenderText.Text = "No Risk"
                .Cell(5, 4).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left

                ' Each likelihood row is tested on its own against one enum value. For example,
                ' Likelihood = Medium puts the checked image in cell (2, 0). Rows whose value does
                ' not match get the empty box.
                If oAudit.Likelihood = cIEPAudit.eLikelihood.High Then
                    .Cell(1, 0).RenderObject = img
                Else
                    .Cell(1, 0).RenderObject = imgbox
                End If
                If oAudit.Likelihood = cIEPAudit.eLikelihood.Medium Then
                    .Cell(2, 0).RenderObject = img
                Else
                    .Cell(2, 0).RenderObject = imgbox
                End If
                If oAudit.Likelihood = cIEPAudit.eLikelihood.Low Then
                    .Cell(3, 0).RenderObject = img
                Else
                    .Cell(3, 0).RenderObject = imgbox
                End If
                If oAudit.Likelihood = cIEPAudit.eLikelihood.Rare Then
                    .Cell(4, 0).RenderObject = img
                Else
                    .Cell(4, 0).RenderObject = imgbox
                End If
                If oAudit.Likelihood = cIEPAudit.eLikelihood.VeryRare Then
                    .Cell(5, 0).RenderObject = img
                Else
                    .Cell(5, 0).RenderObject = imgbox
                End If

                ' Severity rows 1 to 4 map CategoryA to CategoryD in order, each tested separately
                ' in the same way as the likelihood side.
                If oAudit.Severity = cIEPAudit.eSeverity.CategoryA Then
                    .Cell(1, 3).RenderObject = img
                Else
                    .Cell(1, 3).RenderObject = imgbox
                End If
                If oAudit.Severity = cIEPAudit.eSeverity.CategoryB Then
                    .Cell(2, 3).RenderObject = img
                Else
                    .Cell(2, 3).RenderObject = imgbox
                End If
                If oAudit.Severity = cIEPAudit.eSeverity.CategoryC Then
                    .Cell(3, 3).RenderObject = img
                Else
                    .Cell(3, 3).RenderObject = imgbox
                End If
                If oAudit.Severity = cIEPAudit.eSeverity.CategoryD Then
                    .Cell(4, 3).RenderObject = img
                Else
                    .Cell(4, 3).RenderObject = imgbox
                End If
                ' The No Risk box is ticked only when Severity and Likelihood are both Unknown. If
                ' only one of them is Unknown, this box shows empty.
                If oAudit.Severity = cIEPAudit.eSeverity.Unknown And oAudit.Likelihood = cIEPAudit.eLikelihood.Unknown Then
                    .Cell(5, 3).RenderObject = img
                Else
                    .Cell(5, 3).RenderObject = imgbox
                End If

            End With

            'remove the borders on empty cell so we can look like we added graphics in for the risk 
            'score (when we are really doing a match between the audit opbject
            'and what is on the table ... 
            For iCol As Integer = 0 To 4
                ' The nested loop walks all 30 cells (6 rows by 5 columns), including those
                ' covered by the row 0 spans. It clears both grid lines in each, so only images
                ' and text remain.
                For iRow As Integer = 0 To 5
                    .Body.Cell(iRow, iCol).StyleTableCell.BorderTableVert.Empty = True
                    .Body.Cell(iRow, iCol).StyleTableCell.BorderTableHorz.Empty = True
                Next
            Next

        End With

        Return tblRisk

    End Function

    ''' <summary>
    ''' Produces the whole report into Doc: page settings first, then StartDoc, then every section
    ''' in a fixed order, then EndDoc. Each section function returns a table that is rendered here.
    ''' PrintConditions and PrintRisk also render a spacer themselves during the call, before this
    ''' method renders their table. PrintSpace blocks between the calls give 0.2in gaps.
    ''' </summary>
    Public Sub PrintAudit(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oAudit As cIEPAudit, ByRef sysConfig As cSystemConfiguration)

        ' Margins and the header and footer heights are all set before StartDoc is called. Header
        ' and footer get a height of only 0.1, and nothing in this module renders into them.
        Doc.PageSettings.Margins.Top = 25
        Doc.PageSettings.Margins.Bottom = 25
        Doc.PageSettings.Margins.Left = 50
        Doc.PageSettings.Margins.Right = 50

        Doc.PageHeader.Height = 0.1
        Doc.PageFooter.Height = 0.1

        ' Every RenderBlock call that follows happens between this call and EndDoc, including the
        ' spacers rendered inside PrintConditions and PrintRisk.
        Doc.StartDoc()

        ' The header comes first and reads lookups on the audit and the licensee from SysConfig
        ' without Nothing checks.
        Doc.RenderBlock(PrintHeader(Doc, sysConfig, oAudit))

        Doc.RenderBlock(PrintSpace(Doc))

        ' The spacer above and the one PrintConditions renders itself both land before this table,
        ' so the conditions row has two gaps above it. The spacer PrintRisk renders itself is the
        ' only gap between conditions and the risk grid.
        Doc.RenderBlock(PrintConditions(Doc, oAudit))

        Doc.RenderBlock(PrintRisk(Doc, oAudit))

        Doc.RenderBlock(PrintSpace(Doc))

        ' sysConfig is passed on to CalculateAuditRiskScore through PrintRiskScore. Besides the
        ' header, this is the only section that uses the configuration.
        Doc.RenderBlock(PrintRiskScore(Doc, oAudit, sysConfig))

        Doc.RenderBlock(PrintSpace(Doc))

        ' The contact and text sections follow in report order. PrintAuditTeamLeader fills its
        ' block from the AuditLeader fields of the audit.
        Doc.RenderBlock(PrintAuditTeamLeader(Doc, oAudit))

        Doc.RenderBlock(PrintSpace(Doc))

        Doc.RenderBlock(PrintPartiesInvolved(Doc, oAudit))

        Doc.RenderBlock(PrintSpace(Doc))

        Doc.RenderBlock(PrintOtherWitnesses(Doc, oAudit))

        Doc.RenderBlock(PrintSpace(Doc))

        Doc.RenderBlock(PrintAuditHazard(Doc, oAudit))

        Doc.RenderBlock(PrintSpace(Doc))

        ' Hazard and findings are rendered back to back with a spacer between, using the same
        ' two-row text layout.
        Doc.RenderBlock(PrintAuditFindings(Doc, oAudit))

        Doc.RenderBlock(PrintSpace(Doc))

        Doc.RenderBlock(PrintResolutionAction(Doc, oAudit))

        Doc.RenderBlock(PrintSpace(Doc))

        Doc.RenderBlock(PrintResolutionBy(Doc, oAudit))

        Doc.RenderBlock(PrintSpace(Doc))

        ' The training sections follow the resolution sections. PrintTrainingRequired also prints
        ' the completion status line.
        Doc.RenderBlock(PrintTrainingRequired(Doc, oAudit))

        Doc.RenderBlock(PrintSpace(Doc))

        Doc.RenderBlock(PrintTrainingBy(Doc, oAudit))

        Doc.RenderBlock(PrintSpace(Doc))

        Doc.RenderBlock(PrintProceduresAndDocuments(Doc, oAudit))

        Doc.RenderBlock(PrintSpace(Doc))

        ' The closing section with review and open or closed status is last. EndDoc follows
        ' immediately, so any new section must be rendered before that call.
        Doc.RenderBlock(PrintAuditClosedBy(Doc, oAudit))

        Doc.EndDoc()

    End Sub

    ''' <summary>
    ''' Returns a blank one-cell table used as a vertical gap: one column and one 0.2in row, with
    ''' the outer border and both grid lines cleared. A new table is built on every call, so each
    ''' gap is an independent block.
    ''' </summary>
    Private Function PrintSpace(ByRef Doc As C1.C1PrintDocument.C1PrintDocument) As RenderTable
        Dim tbl As RenderTable

        tbl = New RenderTable(Doc)
        tbl.Columns.AddSome(1)
        tbl.Body.Rows.AddSome(1)

        tbl.Style.Borders.AllEmpty = True
        tbl.StyleTableCell.BorderTableHorz.Empty = True
        tbl.StyleTableCell.BorderTableVert.Empty = True
        With tbl.Body
            .Rows(0).HeightStr = "0.2in"
        End With
        Return tbl
    End Function

    ''' <summary>
    ''' Builds a 7in wide block of two rows: the bold 10pt heading "Department or Leader being
    ''' audited" and, below it, the PartiesInvolved text in regular 10pt. The hazard, findings,
    ''' resolution action, procedures and other witnesses sections repeat this shape with only the
    ''' heading and field changed.
    ''' </summary>
    Private Function PrintPartiesInvolved(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oAudit As cIEPAudit) As RenderTable
        Dim tblLic As RenderTable

        tblLic = New RenderTable(Doc)
        With tblLic
            .Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right
            .StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center

            .Columns.AddSome(1)
            .Body.Rows.AddSome(2)

            .Columns(0).WidthStr = "7in"

            .Style.Borders.AllEmpty = True

            With .Body
                ' Only the heading row gets a fixed 0.25in height; this code sets no height for
                ' the text row.
                .Rows(0).HeightStr = "0.25in"

                .Cell(0, 0).RenderText.Style.Font = Arial10b
                .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                ' Only the heading cell has its grid lines cleared here. The text cell keeps
                ' whatever default cell borders the table gives it.
                .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(0, 0).RenderText.Text = "Department or Leader being audited"
                .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 0).RenderText.Style.Font = Arial10

                ' When PartiesInvolved is Nothing, no text is assigned, so the text row stays
                ' blank while the heading still prints.
                If Not IsNothing(oAudit.PartiesInvolved) Then
                    .Cell(1, 0).RenderText.Text = oAudit.PartiesInvolved
                End If

            End With
        End With
        Return tblLic
    End Function

    ''' <summary>
    ''' Same two-row layout as the parties section, headed "Action for Resolution" and filled from
    ''' ResolutionAction. A Nothing value leaves the text row blank under the heading.
    ''' </summary>
    Private Function PrintResolutionAction(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oAudit As cIEPAudit) As RenderTable
        Dim tblLic As RenderTable

        tblLic = New RenderTable(Doc)
        With tblLic
            .Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right
            .StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center

            .Columns.AddSome(1)
            .Body.Rows.AddSome(2)

            .Columns(0).WidthStr = "7in"

            .Style.Borders.AllEmpty = True

            With .Body
                .Rows(0).HeightStr = "0.25in"

                .Cell(0, 0).RenderText.Style.Font = Arial10b
                .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(0, 0).RenderText.Text = "Action for Resolution"

                .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 0).RenderText.Style.Font = Arial10

                If Not IsNothing(oAudit.ResolutionAction) Then
                    .Cell(1, 0).RenderText.Text = oAudit.ResolutionAction
                End If

            End With
        End With
        Return tblLic
    End Function

    ''' <summary>
    ''' Extends the heading-and-text layout with a third row. The TrainingRequired text sits in row
    ''' 1, and row 2 always holds a bold completion status line, so this section prints a status
    ''' even when the training text is Nothing.
    ''' </summary>
    Private Function PrintTrainingRequired(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oAudit As cIEPAudit) As RenderTable
        Dim tblLic As RenderTable

        tblLic = New RenderTable(Doc)
        With tblLic
            .Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right
            .StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center

            .Columns.AddSome(1)
            ' Three body rows here against two in the plain text sections; the extra row carries
            ' the completion status.
            .Body.Rows.AddSome(3)

            .Columns(0).WidthStr = "7in"

            .Style.Borders.AllEmpty = True

            With .Body
                .Rows(0).HeightStr = "0.25in"

                .Cell(0, 0).RenderText.Style.Font = Arial10b
                .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(0, 0).RenderText.Text = "Training Required"

                .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 0).RenderText.Style.Font = Arial10

                If Not IsNothing(oAudit.TrainingRequired) Then
                    .Cell(1, 0).RenderText.Text = oAudit.TrainingRequired
                End If

                ' The status row gets the heading's treatment, bold with no grid lines, so it
                ' reads as a caption rather than part of the text row above.
                .Cell(2, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(2, 0).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(2, 0).RenderText.Style.Font = Arial10b
                .Cell(2, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                'print training completed date if training has been completed
                If Not oAudit.TrainingCompleted = Nothing Then
                    .Cell(2, 0).RenderText.Text = "Training Completed: " & Format(oAudit.TrainingCompleted, "dd-MMM-yyyy")
                Else
                    .Cell(2, 0).RenderText.Text = "Training has not been completed"
                End If
            End With
        End With
        Return tblLic
    End Function

    ''' <summary>
    ''' Heading "Procedures and Documents" over text taken from the ProcedureChange field, in the
    ''' standard two-row layout. Nothing leaves the text row blank.
    ''' </summary>
    Private Function PrintProceduresAndDocuments(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oAudit As cIEPAudit) As RenderTable
        Dim tblLic As RenderTable

        tblLic = New RenderTable(Doc)
        With tblLic
            .Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right
            .StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center

            .Columns.AddSome(1)
            .Body.Rows.AddSome(2)

            .Columns(0).WidthStr = "7in"

            .Style.Borders.AllEmpty = True

            With .Body
                .Rows(0).HeightStr = "0.25in"

                .Cell(0, 0).RenderText.Style.Font = Arial10b
                .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(0, 0).RenderText.Text = "Procedures and Documents"

                .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 0).RenderText.Style.Font = Arial10

                If Not IsNothing(oAudit.ProcedureChange) Then
                    .Cell(1, 0).RenderText.Text = oAudit.ProcedureChange
                End If
            End With
        End With
        Return tblLic
    End Function

    ''' <summary>
    ''' Builds four rows: heading, the AuditClosedBy text, a review status line and an open or
    ''' closed status line. Both status lines always print something, choosing their wording by
    ''' whether the value equals Nothing.
    ''' </summary>
    Private Function PrintAuditClosedBy(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oAudit As cIEPAudit) As RenderTable
        Dim tblLic As RenderTable

        tblLic = New RenderTable(Doc)
        With tblLic
            .Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right
            .StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center

            .Columns.AddSome(1)
            ' Rows 2 and 3 are bold status captions without grid lines, styled like the heading
            ' rather than the text row.
            .Body.Rows.AddSome(4)

            .Columns(0).WidthStr = "7in"

            .Style.Borders.AllEmpty = True

            With .Body
                .Rows(0).HeightStr = "0.25in"

                .Cell(0, 0).RenderText.Style.Font = Arial10b
                .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(0, 0).RenderText.Text = "Closed By"

                .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 0).RenderText.Style.Font = Arial10
                If Not IsNothing(oAudit.AuditClosedBy) Then
                    .Cell(1, 0).RenderText.Text = oAudit.AuditClosedBy

                End If
                .Cell(2, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(2, 0).RenderText.Style.Font = Arial10b
                .Cell(2, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(2, 0).StyleTableCell.BorderTableHorz.Empty = True
                ' The reviewed value is joined with & and no format string. Its text therefore
                ' follows VB's default conversion for its type, not the dd-MMM-yyyy pattern used
                ' by the header and training sections.
                If oAudit.AuditReviewedDate <> Nothing Then
                    .Cell(2, 0).RenderText.Text = "Audit Reviewed: " & oAudit.AuditReviewedDate
                Else
                    .Cell(2, 0).RenderText.Text = "Audit has not been reviewed."
                End If
                .Cell(3, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(3, 0).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(3, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(3, 0).RenderText.Style.Font = Arial10b
                ' Same default-value test, written with Not. An unset AuditClosed prints the open
                ' message with the audit ID; for example, ID 42 gives "Audit 42 is Open". A set
                ' value is joined with & unformatted, like the review line.
                If Not oAudit.AuditClosed = Nothing Then
                    .Cell(3, 0).RenderText.Text = "Audit Closed: " & oAudit.AuditClosed
                Else
                    .Cell(3, 0).RenderText.Text = "Audit " & oAudit.IEPAuditID & " is Open"
                End If
            End With
        End With
        Return tblLic
    End Function

    ''' <summary>
    ''' Heading "Other Audit Team Members" over the OtherWitnesses field, in the same two-row 7in
    ''' layout as the other text sections. Nothing leaves the text row blank.
    ''' </summary>
    Private Function PrintOtherWitnesses(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oAudit As cIEPAudit) As RenderTable
        Dim tblLic As RenderTable

        tblLic = New RenderTable(Doc)
        With tblLic
            .Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right
            .StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center

            .Columns.AddSome(1)
            .Body.Rows.AddSome(2)

            .Columns(0).WidthStr = "7in"

            .Style.Borders.AllEmpty = True

            With .Body
                .Rows(0).HeightStr = "0.25in"

                .Cell(0, 0).RenderText.Style.Font = Arial10b
                .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(0, 0).RenderText.Text = "Other Audit Team Members"

                .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 0).RenderText.Style.Font = Arial10

                If Not IsNothing(oAudit.OtherWitnesses) Then
                    .Cell(1, 0).RenderText.Text = oAudit.OtherWitnesses
                End If
            End With
        End With
        Return tblLic
    End Function

    ''' <summary>
    ''' Builds a three-row contact block across four 1.75in columns (7in). It holds a bold heading
    ''' spanning all four columns, a row of underlined 8pt captions (Name, Phone Number, Title,
    ''' E-Mail), and a row of the matching ResolutionActionBy values. PrintTrainingBy,
    ''' PrintAuditLeader and PrintAuditTeamLeader repeat this layout with different headings and
    ''' fields.
    ''' </summary>
    Private Function PrintResolutionBy(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oAudit As cIEPAudit) As RenderTable
        Dim tblLic As RenderTable

        tblLic = New RenderTable(Doc)
        With tblLic
            .Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right
            .StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center

            .Style.Borders.AllEmpty = True

            .Columns.AddSome(4)
            .Body.Rows.AddSome(3)

            .Columns(0).WidthStr = "1.75in"
            .Columns(1).WidthStr = "1.75in"
            .Columns(2).WidthStr = "1.75in"
            .Columns(3).WidthStr = "1.75in"

            With .Body
                ' The heading cell clears its vertical grid line but sets the horizontal one to
                ' not empty. Every other cell styled in this block has both lines cleared.
                .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = False
                .Rows(0).HeightStr = "0.24in"
                .Cell(0, 0).RenderText.Style.Font = Arial10b
                .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(0, 0).RenderText.Text = "Resolution By"
                ' This span merges cells (0,0) to (0,3), so the heading runs across the full 7in.
                .Rows(0).Cell(0).SpanColumns = 4

                .Rows(1).HeightStr = "0.22in"

                .Cell(1, 0).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(1, 0).RenderText.Style.Font = Arial8u
                .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 0).RenderText.Text = "Name"

                .Cell(1, 1).RenderText.Style.Font = Arial8u
                .Cell(1, 1).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 1).RenderText.Text = "Phone Number"
                .Cell(1, 1).StyleTableCell.BorderTableHorz.Empty = True

                .Cell(1, 2).RenderText.Style.Font = Arial8u
                .Cell(1, 2).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 2).RenderText.Text = "Title"

                .Cell(1, 3).RenderText.Style.Font = Arial8u
                .Cell(1, 3).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 3).RenderText.Text = "E-Mail"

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
                .Cell(2, 0).RenderText.Style.Font = Arial8
                .Cell(2, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                ' Each value cell is filled only when its field is not Nothing. Missing contact
                ' details therefore leave blank cells while the captions above still print.
                If Not IsNothing(oAudit.ResolutionActionByName) Then
                    .Cell(2, 0).RenderText.Text = oAudit.ResolutionActionByName
                End If

                .Cell(2, 1).RenderText.Style.Font = Arial8
                .Cell(2, 1).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                If Not IsNothing(oAudit.ResolutionActionByPhonenumber) Then
                    .Cell(2, 1).RenderText.Text = oAudit.ResolutionActionByPhonenumber
                End If

                .Cell(2, 2).RenderText.Style.Font = Arial8
                .Cell(2, 2).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                If Not IsNothing(oAudit.ResolutionActionByTitle) Then
                    .Cell(2, 2).RenderText.Text = oAudit.ResolutionActionByTitle
                End If

                .Cell(2, 3).RenderText.Style.Font = Arial8
                .Cell(2, 3).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                If Not IsNothing(oAudit.ResolutionActionByEmail) Then
                    .Cell(2, 3).RenderText.Text = oAudit.ResolutionActionByEmail
                End If

                .Cell(2, 1).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(2, 2).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(2, 3).StyleTableCell.BorderTableHorz.Empty = True

                .Cell(2, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(2, 1).StyleTableCell.BorderTableVert.Empty = True
                .Cell(2, 2).StyleTableCell.BorderTableVert.Empty = True
                .Cell(2, 3).StyleTableCell.BorderTableVert.Empty = True

            End With
        End With
        Return tblLic
    End Function

    ''' <summary>
    ''' Same contact layout as PrintResolutionBy, headed "Training Completed By" and filled from the
    ''' TrainingBy name, phone number, title and e-mail fields.
    ''' </summary>
    Private Function PrintTrainingBy(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oAudit As cIEPAudit) As RenderTable
        Dim tblLic As RenderTable

        tblLic = New RenderTable(Doc)
        With tblLic
            .Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right
            .StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center

            .Style.Borders.AllEmpty = True

            .Columns.AddSome(4)
            .Body.Rows.AddSome(3)

            .Columns(0).WidthStr = "1.75in"
            .Columns(1).WidthStr = "1.75in"
            .Columns(2).WidthStr = "1.75in"
            .Columns(3).WidthStr = "1.75in"

            With .Body
                .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = False
                .Rows(0).HeightStr = "0.24in"
                .Cell(0, 0).RenderText.Style.Font = Arial10b
                .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(0, 0).RenderText.Text = "Training Completed By"
                .Rows(0).Cell(0).SpanColumns = 4

                .Rows(1).HeightStr = "0.22in"

                .Cell(1, 0).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(1, 0).RenderText.Style.Font = Arial8u
                .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 0).RenderText.Text = "Name"

                .Cell(1, 1).RenderText.Style.Font = Arial8u
                .Cell(1, 1).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 1).RenderText.Text = "Phone Number"
                .Cell(1, 1).StyleTableCell.BorderTableHorz.Empty = True

                .Cell(1, 2).RenderText.Style.Font = Arial8u
                .Cell(1, 2).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 2).RenderText.Text = "Title"

                .Cell(1, 3).RenderText.Style.Font = Arial8u
                .Cell(1, 3).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 3).RenderText.Text = "E-Mail"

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
                .Cell(2, 0).RenderText.Style.Font = Arial8
                .Cell(2, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                ' The value columns must stay in caption order (name, phone, title, e-mail),
                ' because the caption row above fixes what each column means.
                If Not IsNothing(oAudit.TrainingByName) Then
                    .Cell(2, 0).RenderText.Text = oAudit.TrainingByName
                End If

                .Cell(2, 1).RenderText.Style.Font = Arial8
                .Cell(2, 1).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                If Not IsNothing(oAudit.TrainingByPhonenumber) Then
                    .Cell(2, 1).RenderText.Text = oAudit.TrainingByPhonenumber
                End If

                .Cell(2, 2).RenderText.Style.Font = Arial8
                .Cell(2, 2).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                If Not IsNothing(oAudit.TrainingByTitle) Then
                    .Cell(2, 2).RenderText.Text = oAudit.TrainingByTitle
                End If

                .Cell(2, 3).RenderText.Style.Font = Arial8
                .Cell(2, 3).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                If Not IsNothing(oAudit.TrainingByEmail) Then
                    .Cell(2, 3).RenderText.Text = oAudit.TrainingByEmail
                End If

                .Cell(2, 1).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(2, 2).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(2, 3).StyleTableCell.BorderTableHorz.Empty = True

                .Cell(2, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(2, 1).StyleTableCell.BorderTableVert.Empty = True
                .Cell(2, 2).StyleTableCell.BorderTableVert.Empty = True
                .Cell(2, 3).StyleTableCell.BorderTableVert.Empty = True

            End With
        End With
        Return tblLic
    End Function

    ''' <summary>
    ''' Contact block headed "Audit Leader", in the shared four-column layout, that fills its values
    ''' from the Investigator name, phone number, title and e-mail fields.
    ''' </summary>
    Private Function PrintAuditLeader(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oAudit As cIEPAudit) As RenderTable
        Dim tblLic As RenderTable

        tblLic = New RenderTable(Doc)
        With tblLic
            .Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right
            .StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center

            .Style.Borders.AllEmpty = True

            .Columns.AddSome(4)
            .Body.Rows.AddSome(3)

            .Columns(0).WidthStr = "1.75in"
            .Columns(1).WidthStr = "1.75in"
            .Columns(2).WidthStr = "1.75in"
            .Columns(3).WidthStr = "1.75in"

            With .Body
                .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = False
                .Rows(0).HeightStr = "0.24in"
                .Cell(0, 0).RenderText.Style.Font = Arial10b
                .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(0, 0).RenderText.Text = "Audit Leader"
                .Rows(0).Cell(0).SpanColumns = 4

                .Rows(1).HeightStr = "0.22in"

                .Cell(1, 0).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(1, 0).RenderText.Style.Font = Arial8u
                .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 0).RenderText.Text = "Name"

                .Cell(1, 1).RenderText.Style.Font = Arial8u
                .Cell(1, 1).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 1).RenderText.Text = "Phone Number"
                .Cell(1, 1).StyleTableCell.BorderTableHorz.Empty = True

                .Cell(1, 2).RenderText.Style.Font = Arial8u
                .Cell(1, 2).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 2).RenderText.Text = "Title"

                .Cell(1, 3).RenderText.Style.Font = Arial8u
                .Cell(1, 3).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 3).RenderText.Text = "E-Mail"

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
                .Cell(2, 0).RenderText.Style.Font = Arial8
                .Cell(2, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                ' Values come from the Investigator fields rather than fields named after the
                ' heading, and each is guarded against Nothing on its own.
                If Not IsNothing(oAudit.InvestigatorName) Then
                    .Cell(2, 0).RenderText.Text = oAudit.InvestigatorName
                End If

                .Cell(2, 1).RenderText.Style.Font = Arial8
                .Cell(2, 1).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                If Not IsNothing(oAudit.InvestigatorPhonenumber) Then
                    .Cell(2, 1).RenderText.Text = oAudit.InvestigatorPhonenumber
                End If

                .Cell(2, 2).RenderText.Style.Font = Arial8
                .Cell(2, 2).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                If Not IsNothing(oAudit.InvestigatorTitle) Then
                    .Cell(2, 2).RenderText.Text = oAudit.InvestigatorTitle
                End If

                .Cell(2, 3).RenderText.Style.Font = Arial8
                .Cell(2, 3).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                If Not IsNothing(oAudit.InvestigatorEmail) Then
                    .Cell(2, 3).RenderText.Text = oAudit.InvestigatorEmail
                End If

                .Cell(2, 1).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(2, 2).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(2, 3).StyleTableCell.BorderTableHorz.Empty = True

                .Cell(2, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(2, 1).StyleTableCell.BorderTableVert.Empty = True
                .Cell(2, 2).StyleTableCell.BorderTableVert.Empty = True
                .Cell(2, 3).StyleTableCell.BorderTableVert.Empty = True

            End With
        End With
        Return tblLic
    End Function

    ''' <summary>
    ''' Contact block headed "Audit Team Leader", filled from the AuditLeader name, phone number,
    ''' title and e-mail fields. PrintAudit renders it right after the risk score row.
    ''' </summary>
    Private Function PrintAuditTeamLeader(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oAudit As cIEPAudit) As RenderTable
        Dim tblLic As RenderTable

        tblLic = New RenderTable(Doc)
        With tblLic
            .Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right
            .StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center

            .Style.Borders.AllEmpty = True

            .Columns.AddSome(4)
            .Body.Rows.AddSome(3)

            .Columns(0).WidthStr = "1.75in"
            .Columns(1).WidthStr = "1.75in"
            .Columns(2).WidthStr = "1.75in"
            .Columns(3).WidthStr = "1.75in"

            With .Body
                .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = False
                .Rows(0).HeightStr = "0.24in"
                .Cell(0, 0).RenderText.Style.Font = Arial10b
                .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(0, 0).RenderText.Text = "Audit Team Leader"
                .Rows(0).Cell(0).SpanColumns = 4

                .Rows(1).HeightStr = "0.22in"

                .Cell(1, 0).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(1, 0).RenderText.Style.Font = Arial8u
                .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 0).RenderText.Text = "Name"

                .Cell(1, 1).RenderText.Style.Font = Arial8u
                .Cell(1, 1).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 1).RenderText.Text = "Phone Number"
                .Cell(1, 1).StyleTableCell.BorderTableHorz.Empty = True

                .Cell(1, 2).RenderText.Style.Font = Arial8u
                .Cell(1, 2).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 2).RenderText.Text = "Title"

                .Cell(1, 3).RenderText.Style.Font = Arial8u
                .Cell(1, 3).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 3).RenderText.Text = "E-Mail"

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
                .Cell(2, 0).RenderText.Style.Font = Arial8
                .Cell(2, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                ' Each of the four values is checked for Nothing separately, so any combination of
                ' them can be absent without stopping the block from building.
                If Not IsNothing(oAudit.AuditLeaderName) Then
                    .Cell(2, 0).RenderText.Text = oAudit.AuditLeaderName
                End If

                .Cell(2, 1).RenderText.Style.Font = Arial8
                .Cell(2, 1).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                If Not IsNothing(oAudit.AuditLeaderPhonenumber) Then
                    .Cell(2, 1).RenderText.Text = oAudit.AuditLeaderPhonenumber
                End If

                .Cell(2, 2).RenderText.Style.Font = Arial8
                .Cell(2, 2).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                If Not IsNothing(oAudit.AuditLeaderTitle) Then
                    .Cell(2, 2).RenderText.Text = oAudit.AuditLeaderTitle
                End If

                .Cell(2, 3).RenderText.Style.Font = Arial8
                .Cell(2, 3).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                If Not IsNothing(oAudit.AuditLeaderEmail) Then
                    .Cell(2, 3).RenderText.Text = oAudit.AuditLeaderEmail
                End If

                .Cell(2, 1).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(2, 2).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(2, 3).StyleTableCell.BorderTableHorz.Empty = True

                .Cell(2, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(2, 1).StyleTableCell.BorderTableVert.Empty = True
                .Cell(2, 2).StyleTableCell.BorderTableVert.Empty = True
                .Cell(2, 3).StyleTableCell.BorderTableVert.Empty = True

            End With
        End With
        Return tblLic
    End Function

    ''' <summary>
    ''' Heading "Audit / Hazard" over the AuditDescription text, in the standard two-row 7in layout.
    ''' Nothing leaves the text row blank.
    ''' </summary>
    Private Function PrintAuditHazard(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oAudit As cIEPAudit) As RenderTable
        Dim tblLic As RenderTable

        tblLic = New RenderTable(Doc)
        With tblLic
            .Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right
            .StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center

            .Columns.AddSome(1)
            .Body.Rows.AddSome(2)

            .Columns(0).WidthStr = "7in"

            .Style.Borders.AllEmpty = True

            With .Body
                .Rows(0).HeightStr = "0.25in"

                .Cell(0, 0).RenderText.Style.Font = Arial10b
                .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(0, 0).RenderText.Text = "Audit / Hazard"

                .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 0).RenderText.Style.Font = Arial10

                If Not IsNothing(oAudit.AuditDescription) Then
                    .Cell(1, 0).RenderText.Text = oAudit.AuditDescription
                End If

            End With
        End With
        Return tblLic
    End Function

    ''' <summary>
    ''' Heading "Audit Findings" over the AuditFindings text, in the same two-row layout as the
    ''' hazard section that PrintAudit renders just before it.
    ''' </summary>
    Private Function PrintAuditFindings(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef oAudit As cIEPAudit) As RenderTable
        Dim tblLic As RenderTable

        tblLic = New RenderTable(Doc)
        With tblLic
            .Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right
            .StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center

            .Columns.AddSome(1)
            .Body.Rows.AddSome(2)

            .Columns(0).WidthStr = "7in"

            .Style.Borders.AllEmpty = True

            With .Body
                .Rows(0).HeightStr = "0.25in"

                .Cell(0, 0).RenderText.Style.Font = Arial10b
                .Cell(0, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(0, 0).StyleTableCell.BorderTableVert.Empty = True
                .Cell(0, 0).StyleTableCell.BorderTableHorz.Empty = True
                .Cell(0, 0).RenderText.Text = "Audit Findings"

                .Cell(1, 0).StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .Cell(1, 0).RenderText.Style.Font = Arial10

                If Not IsNothing(oAudit.AuditFindings) Then
                    .Cell(1, 0).RenderText.Text = oAudit.AuditFindings
                End If
            End With
        End With
        Return tblLic

    End Function

    ''' <summary>
    ''' Builds the two-row title block across columns of 2.5, 2 and 2.5 inches (7in). Row 0, in 12pt
    ''' bold, shows the licensee from the configuration, the audit ID and the audit date. Row 1, in
    ''' 10pt, shows area, specifics and the time of printing. None of these values is checked for
    ''' Nothing before use, unlike the text sections.
    ''' </summary>
    Private Function PrintHeader(ByRef Doc As C1.C1PrintDocument.C1PrintDocument, ByRef SysConfig As cSystemConfiguration, ByRef oAudit As cIEPAudit) As RenderTable
        Dim tblLic As RenderTable

        tblLic = New RenderTable(Doc)
        With tblLic
            .Style.AlignInParentHorz = C1.C1PrintDocument.AlignInParentHorzEnum.Right
            .StyleTableCell.Font = Arial10b
            .Style.Borders.AllEmpty = True
            .StyleTableCell.BorderTableHorz.Empty = True
            .StyleTableCell.BorderTableVert.Empty = True
            .StyleTableCell.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
            ' Text in every cell is set to left and bottom alignment, so each entry sits at the
            ' foot of its row; row 0 is fixed at 0.3in.
            .StyleTableCell.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Bottom

            .Columns.AddSome(3)
            .Columns(0).WidthStr = "2.5in"
            .Columns(1).WidthStr = "2in"
            .Columns(2).WidthStr = "2.5in"

            ' Two body rows are added before any cell is addressed, since the cells below use rows
            ' 0 and 1.
            .Body.Rows.AddSome(2)
            With .Body
                .Rows(0).HeightStr = "0.3in"
                .Cell(0, 0).RenderText.Style.Font = Arial12b
                .Cell(0, 0).RenderText.Text = SysConfig.Licensee
                .Cell(0, 1).RenderText.Style.Font = Arial12b
                ' The ID is joined with &, so a numeric ID is converted to text; for example, 42
                ' gives "IEP Audit: 42".
                .Cell(0, 1).RenderText.Text = "IEP Audit: " & oAudit.IEPAuditID
                .Cell(0, 2).RenderText.Style.Font = Arial12b
                ' DateOfAudit uses the same dd-MMM-yyyy pattern as the training completion line.
                .Cell(0, 2).RenderText.Text = "Date of Audit: " & Format(oAudit.DateOfAudit, "dd-MMM-yyyy")

                .Cell(1, 0).RenderText.Style.Font = Arial10
                ' GetMisc(True) and IEPCategory(True) are read through their returned objects'
                ' Name with no Nothing check. Both calls must return an object for the header to
                ' build.
                .Cell(1, 0).RenderText.Text = "Area: " & oAudit.GetMisc(True).Name
                .Cell(1, 1).RenderText.Style.Font = Arial10
                .Cell(1, 1).RenderText.Text = "Specifics: " & oAudit.IEPCategory(True).Name
                .Cell(1, 2).RenderText.Style.Font = Arial10
                ' Now is formatted as 24-hour hours and minutes followed by the date, so each
                ' print shows when it was produced rather than a stored value.
                .Cell(1, 2).RenderText.Text = "Printed: " & Format(Now, "HH:mm dd-MMM-yyyy")

            End With
        End With
        Return tblLic
    End Function

End Module
