''' <summary>
''' Copies a list view's column headers and rows into a new Excel workbook through late-bound COM
''' automation, then makes Excel visible to the user. While cells are written one at a time, the
''' list view is disabled and shows a wait cursor. Headers go in row 1 and items start in row 2. The
''' sheet name is cleaned of characters Excel does not allow and shortened, and errors are shown in
''' message boxes.
''' </summary>
Module modListViewToExcel
    Private oXL As Object
    Private oWB As Object
    Private oSheet As Object
    Private oSheet2 As Object
    Private oRng As Object

    ''' <summary>
    ''' Returns True once the item loop completes. A failure on a single cell shows a message but
    ''' does not clear the result. A failure outside the loop returns False.
    ''' </summary>
    Public Function ListViewToExcel(ByVal lv As ListView, _
                                    ByVal SheetName As String) As Boolean

        Dim ok As Boolean
        Dim col As Integer
        Dim row As Long


        Try

            lv.Cursor = Cursors.WaitCursor
            lv.Enabled = False

            ' Open Excel Application
            oXL = CreateObject("Excel.Application")
            oWB = oXL.Workbooks.Add
            ' How many sheets a new workbook has depends on Excel's settings, so when there is
            ' only one, a sheet is added and the active sheet is used.
            If oWB.Sheets.Count > 1 Then
                oSheet = oWB.ActiveSheet
            Else
                oWB.Sheets.Add()
                oSheet = oWB.ActiveSheet
            End If


            'remove bad characters from the name of the sheet
            Try
                SheetName = ConvertSpecialCharsForExcel(SheetName)
                'Name and add header
                oSheet.Name = Mid(SheetName, 1, 30)
                oSheet.PageSetup.LeftHeader = SheetName

                oSheet.PageSetup.LeftFooter = "Generated: " & Now()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            row = 1 : col = 1

            ' Name Columns
            For Each ch As ColumnHeader In lv.Columns
                oSheet.Cells(row, col).value = ch.Text
                col += 1
            Next

            ' Write Items
            row = 2 : col = 1

            Try
                For Each litem As ListViewItem In lv.Items
                    oSheet.Cells(row, 1).value = litem.Text
                    ' Subitems are written only in Details view. Subitem 0 is the item text
                    ' already placed in column 1, so the loop starts at 1 and writes to column col
                    ' + 1.
                    If lv.View = View.Details Then
                        For col = 1 To litem.SubItems.Count - 1
                            Try
                                oSheet.Cells(row, col + 1).value = litem.SubItems(col).Text
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                        Next col
                    End If

                    row += 1
                Next litem

                ok = True

            Catch ex As Exception
                MsgBox(ex.Message)
                ok = False
            End Try

            oXL.Visible = True

            ' Drops the module's reference, and Excel stays open and visible for the user.
            oXL = Nothing

            lv.Enabled = True

            MsgBox("Done with export to Excel" + vbCr + SheetName)

        Catch ex As Exception
            ' The list view is enabled again on the failure path too. The cursor is reset below on
            ' both paths.
            lv.Enabled = True
            MsgBox(ex.Message)
            ok = False
        End Try

        lv.Cursor = Cursors.Default

        Return ok
    End Function

    ''' <summary>
    ''' Removes or swaps the characters Excel does not allow in sheet names. For example, "Q1/Q2:
    ''' [Draft]?" becomes "Q1-Q2 (Draft)".
    ''' </summary>
    Private Function ConvertSpecialCharsForExcel(ByVal Value As String) As String
        Dim rslt As String = ""

        rslt = Replace(Value, ":", "")
        rslt = Replace(rslt, "/", "-")
        rslt = Replace(rslt, "\", "-")
        rslt = Replace(rslt, "?", "")
        rslt = Replace(rslt, "*", "")
        rslt = Replace(rslt, "[", "(")
        rslt = Replace(rslt, "]", ")")


        Return rslt
    End Function
End Module
