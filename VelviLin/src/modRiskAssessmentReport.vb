' Builds a printed risk assessment report on a C1PrintDocument. PrintRiskAssessment is the public
' entry point. It stores the assessment description in a module field, hooks a per-page handler,
' and then renders three stacked tables in order. These are a header of assessment fields and the
' score bracket, a body listing each detail item under category headings, and optional footer text
' read from the database. NewPage rebuilds the page footer each time a page starts and reads the
' stored description, so that field must be set before StartDoc. The fonts are module-level fields
' shared by every report this module prints.
Option Explicit On
Imports System.Data.SqlClient
Imports C1.C1PrintDocument
Imports C1.Win.C1FlexGrid

Module modRiskAssessmentReport

    ''' <summary>
    ''' Description of the assessment being printed; PrintFooter reads it on every page because the
    ''' page event gives no access to the assessment itself.
    ''' </summary>
    Private mDescription As String
    Private Arial6 As New System.Drawing.Font("Arial", 6.0F, System.Drawing.FontStyle.Regular)
    Private Arial6b As New System.Drawing.Font("Arial", 6.0F, System.Drawing.FontStyle.Bold)
    Private Arial6i As New System.Drawing.Font("Arial", 6.0F, System.Drawing.FontStyle.Italic)
    Private Arial8 As New System.Drawing.Font("Arial", 8.0F, System.Drawing.FontStyle.Regular)
    Private Arial8b As New System.Drawing.Font("Arial", 8.0F, System.Drawing.FontStyle.Bold)
    Private Arial8u As New System.Drawing.Font("Arial", 8.0F, System.Drawing.FontStyle.Underline)
    Private Arial10 As New System.Drawing.Font("Arial", 10.0F, System.Drawing.FontStyle.Regular)
    Private Arial10b As New System.Drawing.Font("Arial", 10.0F, System.Drawing.FontStyle.Bold)
    Private Arial12 As New System.Drawing.Font("Arial", 12.0F, System.Drawing.FontStyle.Regular)
    Private Arial12b As New System.Drawing.Font("Arial", 12.0F, System.Drawing.FontStyle.Bold)

    ''' <summary>
    ''' Fills Doc in place between StartDoc and EndDoc, taking database-backed values such as the
    ''' licensee and footer text through the assessment's connection.
    ''' </summary>
    Public Sub PrintRiskAssessment(ByRef Doc As C1PrintDocument, ByRef RiskAssessment As cRiskAssessment)

        ' Set before StartDoc so that any page footer built while rendering already has the
        ' description to show.
        mDescription = RiskAssessment.Description

        Dim SysConfig As New cSystemConfiguration(RiskAssessment.dbConnection)

        Doc.PageSettings.Margins.Top = 25
        Doc.PageSettings.Margins.Bottom = 25
        Doc.PageSettings.Margins.Left = 25
        Doc.PageSettings.Margins.Right = 25

        Doc.PageHeader.Height = 0.1
        Doc.PageFooter.Height = 0.2

        ' A handler builds each page's footer, rather than one fixed footer, so the page number
        ' and printed time are taken when that page begins.
        AddHandler Doc.NewPageStarted, AddressOf NewPage

        Doc.StartDoc()
        ' The blocks render top to bottom in this order, each table flowing after the previous
        ' one.
        Doc.RenderBlock(PrintHeader(Doc, SysConfig, RiskAssessment))
        Doc.RenderBlock(PrintBody(Doc, RiskAssessment))
        Doc.RenderBlock(PrintReportFooter(Doc, RiskAssessment))
        Doc.EndDoc()

    End Sub


    Private Function PrintReportFooter(ByRef doc As C1PrintDocument, ByRef riskAssessment As cRiskAssessment) As RenderTable

        Dim T As New RenderTable(doc)
        Dim Document As New cDocument(riskAssessment.dbConnection)

        ' The footer text is a stored txt document named after the assessment type's Name plus
        ' RiskAssessmentReportFooter. When no record is found, the table comes back with no
        ' columns or rows, so the report ends without footer text.
        If Document.ReadFromDatabase(riskAssessment.RiskAssessmentType(True).Name & "RiskAssessmentReportFooter", "txt") = dcDocument.ReadStatus.RecordFound Then
            With T
                .Style.AlignInParentHorz = AlignInParentHorzEnum.Right
                .StyleTableCell.Font = Arial10b
                .Style.Borders.AllEmpty = True
                .StyleTableCell.TextAlignHorz = AlignHorzEnum.Near
                .StyleTableCell.TextAlignVert = AlignVertEnum.Center
                .StyleTableCell.WordWrap = True

                .Columns.AddSome(1)
                ' The single wide cell lets long stored text wrap across the page instead of being
                ' clipped.
                .Columns(0).WidthStr = "7.5in"

                .Body.Rows.AddSome(1)
                .Body.Cell(0, 0).RenderText.Text = Document.Content
            End With
        End If

        Return T

    End Function

    ''' <summary>
    ''' Builds the six-column detail table: a gray header row, then each detail item preceded by a
    ''' category heading row whenever its category changes, and finally a total row.
    ''' </summary>
    Private Function PrintBody(ByRef Doc As C1PrintDocument, ByRef RiskAssessment As cRiskAssessment) As RenderTable


        Dim T As New RenderTable(Doc)
        Dim CheckedBox As New RenderImage(Doc)
        CheckedBox.Image = My.Resources.bmpCheckedCheckBox

        Dim UnCheckedBox As New RenderImage(Doc)
        UnCheckedBox.Image = My.Resources.bmpCheckBox


        With T
            .Style.AlignInParentHorz = AlignInParentHorzEnum.Right
            .StyleTableCell.Font = Arial10b
            .CanSplit = True
            .StyleTableCell.TextAlignHorz = AlignHorzEnum.Near
            .StyleTableCell.TextAlignVert = AlignVertEnum.Center
            .StyleTableCell.ImageAlign.StretchHorz = False
            .StyleTableCell.ImageAlign.StretchVert = False
            .StyleTableCell.TextAlignVert = AlignVertEnum.Center
            .StyleTableCell.WordWrap = True

            ' The widths sum to 7.6in: checkbox, description, risk value, hazard removed, type
            ' value and remarks.
            .Columns.AddSome(6)
            .Columns(0).WidthStr = ".5in"
            .Columns(1).WidthStr = "3.7in"
            .Columns(2).WidthStr = ".6in"
            .Columns(3).WidthStr = ".8in"
            .Columns(4).WidthStr = "1in"
            .Columns(5).WidthStr = "1in"

            Dim RowCount As Integer = RiskAssessment.RiskAssessmentType(True).RiskCategories.Count + RiskAssessment.Detail.Count + 1
            Dim RiskCategory As String = ""
            Dim RowIndex As Integer

            ' The Description caption spans the checkbox and description columns. Column 4's
            ' caption carries the assessment type name.
            With .Header
                .Rows.AddSome(1)

                .Rows(RowIndex).HeightStr = "0.5in"

                .Cell(RowIndex, 0).SpanColumns = 2
                .Cell(RowIndex, 0).RenderText.Text = "Description"
                .Cell(RowIndex, 2).RenderText.Text = "Risk Value"
                .Cell(RowIndex, 3).StyleTableCell.WordWrap = True
                .Cell(RowIndex, 3).RenderText.Text = "Hazard Removed"
                .Cell(RowIndex, 4).RenderText.Text = RiskAssessment.RiskAssessmentType(True).Name & " Value"
                .Cell(RowIndex, 5).RenderText.Text = "Remarks"

                .Cell(RowIndex, 0).Style.BackColor = System.Drawing.Color.LightGray
                .Cell(RowIndex, 2).Style.BackColor = System.Drawing.Color.LightGray
                .Cell(RowIndex, 3).Style.BackColor = System.Drawing.Color.LightGray
                .Cell(RowIndex, 4).Style.BackColor = System.Drawing.Color.LightGray
                .Cell(RowIndex, 5).Style.BackColor = System.Drawing.Color.LightGray

            End With

            With .Body

                Dim I As Integer

                While I < RiskAssessment.Detail.Count

                    .Rows.AddSome(1)

                    ' Headings are emitted on each change of category, not once per distinct
                    ' category, so a category that reappears after another one gets a second
                    ' heading.
                    Dim HasNewRiskCategory As Boolean = RiskAssessment.Detail.Item(I).RiskCriteria(True).RiskCategory(True).Description <> RiskCategory

                    If HasNewRiskCategory Then

                        ' The heading spans columns 0 to 3, leaving the value and remarks columns
                        ' blank.
                        .Rows(RowIndex).HeightStr = "0.27in"
                        .Cell(RowIndex, 0).SpanColumns = 4
                        RiskCategory = RiskAssessment.Detail.Item(I).RiskCriteria(True).RiskCategory(True).Description
                        .Cell(RowIndex, 0).RenderText.Style.Font = Arial8
                        .Cell(RowIndex, 0).RenderText.Text = RiskCategory

                    Else

                        ' The item text is indented .3in so it reads as belonging to the heading
                        ' above.
                        .Cell(RowIndex, 1).RenderText.Style.Font = Arial8
                        .Cell(RowIndex, 1).Style.Padding.LeftStr = ".3in"
                        .Cell(RowIndex, 1).Style.Padding.BottomStr = ".001in"
                        .Cell(RowIndex, 1).Style.Padding.TopStr = ".001in"
                        .Cell(RowIndex, 1).RenderText.Text = RiskAssessment.Detail.Item(I).Description


                        .Cell(RowIndex, 2).RenderText.Style.Font = Arial8
                        .Cell(RowIndex, 2).RenderText.Text = RiskAssessment.Detail.Item(I).Weight


                        ' Rows with remarks grow to fit the wrapped text; rows without remarks
                        ' keep the same fixed height as heading rows.
                        If Not IsNothing(RiskAssessment.Detail.Item(I).Remarks) Then
                            .Rows(RowIndex).AutoHeight = True
                            .Cell(RowIndex, 5).RenderText.Style.Font = Arial8
                            .Cell(RowIndex, 5).StyleTableCell.WordWrap = True
                            .Cell(RowIndex, 5).RenderText.Text = RiskAssessment.Detail.Item(I).Remarks
                        Else
                            .Rows(RowIndex).HeightStr = "0.27in"
                        End If

                        ' Only checked items get a value in column 4. A checked item whose hazard
                        ' was removed shows its weight negated in column 3 and 0 as its value,
                        ' e.g. weight 5 shows -5 and 0. Otherwise the value is the weight itself.
                        ' Unchecked items show only an empty box.
                        If RiskAssessment.Detail.Item(I).IsChecked Then

                            .Cell(RowIndex, 0).RenderObject = NewCheckBoxImage(Doc, CheckedBox.Image)


                            .Cell(RowIndex, 4).RenderText.Style.Font = Arial8
                            If RiskAssessment.Detail.Item(I).HazardRemoved Then
                                .Cell(RowIndex, 3).RenderObject = NewCheckBoxImage(Doc, CheckedBox.Image)
                                .Cell(RowIndex, 3).RenderText.Text = "-" & RiskAssessment.Detail.Item(I).Weight

                                .Cell(RowIndex, 4).RenderText.Text = "0"
                            Else
                                .Cell(RowIndex, 4).RenderText.Text = RiskAssessment.Detail.Item(I).Weight
                            End If

                        Else
                            .Cell(RowIndex, 0).RenderObject = NewCheckBoxImage(Doc, UnCheckedBox.Image)
                        End If
                        I += 1

                    End If

                    RowIndex += 1

                End While


                ' RowIndex already points one past the last written row. The figure shown is the
                ' assessment's own Score, not a sum of column 4 computed here.
                .Rows.AddSome(1)

                .Cell(RowIndex, 0).SpanColumns = 3
                .Cell(RowIndex, 0).RenderText.Text = "Assessment Total"
                .Cell(RowIndex, 4).RenderText.Text = RiskAssessment.Score

            End With

        End With

        Return T

    End Function


    ''' <summary>
    ''' Each cell gets its own RenderImage wrapping the shared bitmap, so the CheckedBox and
    ''' UnCheckedBox objects in PrintBody only hold bitmaps and are never placed in the table.
    ''' </summary>
    Private Function NewCheckBoxImage(ByRef Doc As C1PrintDocument, ByVal Image As System.Drawing.Image) As RenderImage
        Dim R As New RenderImage(Doc)
        R.Image = Image
        Return R
    End Function

    ''' <summary>
    ''' Lays out the assessment fields in a borderless three-column grid (2.5in, 2in, 2.5in) of four
    ''' rows, plus a fifth row when a deviation authorization exists.
    ''' </summary>
    Private Function PrintHeader(ByRef Doc As C1PrintDocument, ByRef SysConfig As cSystemConfiguration, ByRef RiskAssessment As cRiskAssessment) As RenderTable
        Dim T As New RenderTable(Doc)

        Dim Line As String


        With T
            .Style.AlignInParentHorz = AlignInParentHorzEnum.Right
            .StyleTableCell.Font = Arial10
            .Style.Borders.AllEmpty = True
            .StyleTableCell.BorderTableHorz.Empty = True
            .StyleTableCell.BorderTableVert.Empty = True
            .StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
            .StyleTableCell.TextAlignVert = AlignVertEnum.Center

            .Columns.AddSome(3)
            .Columns(0).WidthStr = "2.5in"
            .Columns(1).WidthStr = "2in"
            .Columns(2).WidthStr = "2.5in"


            ' The row count must agree with the final block, which writes to row 4 only under this
            ' same condition.
            If Not IsNothing(RiskAssessment.DeviationAuthorization) Then
                .Body.Rows.AddSome(5)
            Else
                .Body.Rows.AddSome(4)
            End If

            With .Body

                .Rows(0).HeightStr = "0.3in"
                .Cell(0, 0).RenderText.Style.Font = Arial12b
                .Cell(0, 0).RenderText.Text = SysConfig.Licensee

                .Cell(0, 1).RenderText.Style.Font = Arial12b
                .Cell(0, 1).RenderText.Text = "Risk Assessment: " & RiskAssessment.RiskAssessmentID

                .Cell(0, 2).RenderText.Style.Font = Arial12b
                ' Each cell pairs a label defined on the assessment type with the assessment's
                ' matching value.
                .Cell(0, 2).RenderText.Text = RiskAssessment.RiskAssessmentType(True).UserText1Label & ": " & RiskAssessment.UserText1

                .Cell(1, 0).RenderText.Style.Font = Arial10
                If Not IsNothing(RiskAssessment.Description) Then
                    .Cell(1, 0).RenderText.Text = RiskAssessment.RiskAssessmentType(True).DescriptionLabel & ": " & RiskAssessment.Description
                End If

                .Cell(1, 1).RenderText.Style.Font = Arial10
                If Not IsNothing(RiskAssessment.Score) Then
                    .Cell(1, 1).RenderText.Text = "Assessment Score : " & RiskAssessment.Score
                End If


                .Cell(1, 2).RenderText.Style.Font = Arial10
                ' The date is shown as a two-digit day, an abbreviated month name and a four-digit
                ' year.
                .Cell(1, 2).RenderText.Text = RiskAssessment.RiskAssessmentType(True).UserDate1Label & ": " & Format(RiskAssessment.UserDate1, "dd-MMM-yyyy")


                .Cell(1, 0).RenderText.Style.Font = Arial10
                ' User text fields 2 to 4 print only when the type defines a label for them;
                ' fields 3 and 4 also need a value.
                If Not IsNothing(RiskAssessment.RiskAssessmentType(True).UserText2Label) Then
                    .Cell(2, 0).RenderText.Text = RiskAssessment.RiskAssessmentType(True).UserText2Label & ": " & RiskAssessment.UserText2
                End If

                If Not IsNothing(RiskAssessment.RiskAssessmentType(True).UserText3Label) Then
                    .Cell(2, 1).RenderText.Style.Font = Arial10
                    If Not IsNothing(RiskAssessment.UserText3) Then
                        .Cell(2, 1).RenderText.Text = RiskAssessment.RiskAssessmentType(True).UserText3Label & ": " & RiskAssessment.UserText3
                    End If
                End If

                If Not IsNothing(RiskAssessment.RiskAssessmentType(True).UserText4Label) Then
                    .Cell(2, 2).RenderText.Style.Font = Arial10
                    If Not IsNothing(RiskAssessment.UserText4) Then
                        .Cell(2, 2).RenderText.Text = RiskAssessment.RiskAssessmentType(True).UserText4Label & ": " & RiskAssessment.UserText4
                    End If
                End If

                ' Brackets are tested in ascending order, so each end is an inclusive upper bound
                ' and the ends must ascend for the right band to be picked. With ends 10, 20 and
                ' 30, a score of 20 gives the second bracket's value and 31 falls through to the
                ' fourth.
                If RiskAssessment.Score <= RiskAssessment.Bracket1ScoreEnd Then
                    Line = RiskAssessment.Score & " = " & RiskAssessment.Bracket1Value
                ElseIf RiskAssessment.Score <= RiskAssessment.Bracket2ScoreEnd Then
                    Line = RiskAssessment.Score & " = " & RiskAssessment.Bracket2Value
                ElseIf RiskAssessment.Score <= RiskAssessment.Bracket3ScoreEnd Then
                    Line = RiskAssessment.Score & " = " & RiskAssessment.Bracket3Value
                Else
                    Line = RiskAssessment.Score & " = " & RiskAssessment.Bracket4Value
                End If

                ' The summary spans columns 1 and 2 and is left-aligned, overriding the table's
                ' centered default.
                .Cell(3, 1).SpanColumns = 2

                .Cell(3, 0).RenderText.Style.Font = Arial10b
                .Cell(3, 0).RenderText.Text = "Assessment Summary: "

                .Cell(3, 1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Near
                .Cell(3, 1).RenderText.Style.Font = Arial10
                .Cell(3, 1).RenderText.Text = Line

                ' Row 4 exists only under this condition, as added above.
                If Not IsNothing(RiskAssessment.DeviationAuthorization) Then
                    .Cell(4, 1).SpanColumns = 2
                    .Cell(4, 0).RenderText.Style.Font = Arial10b
                    .Cell(4, 0).RenderText.Text = "Deviation Authorization: "
                    .Cell(4, 1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Near
                    .Cell(4, 1).RenderText.Style.Font = Arial10
                    .Cell(4, 1).RenderText.Text = RiskAssessment.DeviationAuthorization
                End If


            End With

        End With

        Return T

    End Function

    ''' <summary>
    ''' Runs as each page starts, replacing the footer object so every page gets a freshly built
    ''' footer table.
    ''' </summary>
    Private Sub NewPage(ByVal sender As C1.C1PrintDocument.C1PrintDocument, ByVal e As C1.C1PrintDocument.NewPageStartedEventArgs)

        sender.PageFooter.RenderObject = PrintFooter(sender)

    End Sub

    ''' <summary>
    ''' The three columns (2in, 4in, 2in) carry the print time, the description and the page number.
    ''' Padding is zeroed so the text fits the 0.2in row.
    ''' </summary>
    Private Function PrintFooter(ByRef Doc As C1PrintDocument) As RenderTable

        Dim T As New RenderTable(Doc)

        With T
            .Columns.AddSome(3)
            .Columns(0).WidthStr = "2in"
            .Columns(1).WidthStr = "4in"
            .Columns(2).WidthStr = "2in"

            .Body.Rows.Add()


            .Style.Borders.AllEmpty = True

            .StyleTableCell.BorderTableHorz.Empty = True
            .StyleTableCell.BorderTableVert.Empty = True

            .StyleTableCell.Font = Arial10

            .StyleTableCell.Padding.LeftStr = "0in"
            .StyleTableCell.Padding.RightStr = "0in"
            .StyleTableCell.Padding.TopStr = "0in"
            .StyleTableCell.Padding.BottomStr = "0in"


            .Columns(0).StyleTableCell.TextAlignHorz = AlignHorzEnum.Near
            .Columns(1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
            .Columns(2).StyleTableCell.TextAlignHorz = AlignHorzEnum.Far
            With .Body
                .Rows(0).HeightStr = "0.2in"
                .Rows(0).StyleTableCell.TextAlignVert = AlignVertEnum.Center
                ' Now is read when this footer is built, so each page shows the time it began; hh
                ' gives 12-hour hours and tt appends AM or PM.
                .Cell(0, 0).RenderText.Text = "Printed " & Now.ToString("hh:mmtt dd-MMM-yyyy")
                .Cell(0, 1).RenderText.Text = mDescription
                ' Because this runs from the NewPageStarted handler, CurrentPage is the page just
                ' started.
                .Cell(0, 2).RenderText.Text = "Page " & Doc.CurrentPage

            End With

        End With

        Return T

    End Function

End Module
