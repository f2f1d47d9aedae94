Imports System.IO
Imports System.Threading

''' <summary>
''' The Risk Assessment program's reports, its XML export and import, and its
''' Support menu, behind the licence check on new data files.
''' </summary>
<TestFixture, Apartment(ApartmentState.STA)>
Public Class RiskReportsAndTransferTests

    ''' <summary>
    ''' Answers the modal windows of an export or import: a file dialog gets the path in its file
    ''' name box and its Save or Open button, a message box its Yes or OK button; the texts of the
    ''' message boxes are kept.
    ''' </summary>
    Private Class FileDialogAnswerer
        Implements IDisposable
        Private ReadOnly mTimer As New System.Windows.Forms.Timer With {.Interval = 100}
        Friend ReadOnly Shown As New List(Of String)

        Friend Sub New(ByVal path As String)
            AddHandler mTimer.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(w) w.Modal AndAlso w.Visible AndAlso w.Enabled).ToList()
                        Dim box As ComboBox = f.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("(*."))
                        If box IsNot Nothing Then box.Text = path Else Shown.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                        f.Controls.OfType(Of Button)().First(Function(b) {"Save", "Open", "Yes", "OK"}.Contains(b.Text.Replace("&", ""))).PerformClick()
                    Next
                End Sub
            mTimer.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            mTimer.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' With an entered assessment of score 3 beside the seeded ones of score 1, Risk Breakdown
    ''' by Month counts them by bracket and month and previews the monthly average, Risk Bracket
    ''' Percentages gives the month's share, and Average Risk by Month previews the overall average.
    ''' </summary>
    <Test>
    Public Sub ReportsCountAndAverageTheAssessmentsByMonth()
        Dim config As cSystemConfiguration = Nothing
        Dim list As frmRiskAssessmentList = RiskAssessmentTests.OpenList(config)
        list.NewToolStripButton.PerformClick()
        Dim form As frmRiskAssessment = Application.OpenForms.OfType(Of frmRiskAssessment)().Single()
        form.DescriptionTextBox.Text = "Trip 88"
        RiskAssessmentTests.ClickGrid(form.C1FlexGrid, 2, 0)
        form.SaveToolStripButton.PerformClick()
        Dim month As String = Today.ToString("yyyyMM")

        Dim counts As String = Nothing, breakdown As String = Nothing
        Using RiskAssessmentTests.WhenOpen(Of frmRiskBreakdownReport)(
            Sub(f)
                f.DataLabelCheckBox.Checked = True
                counts = f.ReportDataGridView.Rows(0).HeaderCell.Value & ": " & f.ReportDataGridView.Rows(0).Cells(month).Value
                f.PrintToolStripButton.PerformClick()
                breakdown = Application.OpenForms.OfType(Of frmPrintPreview)().Last().C1PrintPreview.Document.ToString()
                f.Close()
            End Sub)
            list.MonthlyComparisonToolStripMenuItem.PerformClick()
        End Using
        Assert.AreEqual("0 - 20: 2", counts)
        StringAssert.EndsWith("| 2", breakdown.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Single(Function(l) l.StartsWith("Average Risk for Month")))
        StringAssert.Contains("Average Risk Score  ", breakdown)

        list.MonthlyRiskPercentageByBracketToolStripMenuItem.PerformClick()
        Dim percentages As frmRiskCategoryPercentageReport = Application.OpenForms.OfType(Of frmRiskCategoryPercentageReport)().Single()
        Assert.AreEqual("100%", percentages.ReportDataGridView.Rows(0).Cells(month).Value)

        list.AverageRiskByMonthToolStripMenuItem.PerformClick()
        Application.OpenForms.OfType(Of frmRiskAverageReport)().Single().PrintToolStripButton.PerformClick()
        StringAssert.Contains(":  1.7", Application.OpenForms.OfType(Of frmPrintPreview)().Last().C1PrintPreview.Document.ToString())
        RiskAssessmentTests.CloseAll()
    End Sub

    ''' <summary>
    ''' An assessment dated the first day of the reports' first month is counted in that month
    ''' by Risk Breakdown by Month and Risk Bracket Percentages.
    ''' </summary>
    <Test>
    Public Sub ReportsCountAnAssessmentOnTheFirstDayOfTheirRange()
        Dim config As cSystemConfiguration = Nothing
        Dim list As frmRiskAssessmentList = RiskAssessmentTests.OpenList(config)
        list.NewToolStripButton.PerformClick()
        Dim form As frmRiskAssessment = Application.OpenForms.OfType(Of frmRiskAssessment)().Single()
        form.DescriptionTextBox.Text = "Trip 86"
        Dim first As Date = Today.AddDays(1 - Today.Day).AddMonths(-11)
        form.dtpUserDate1.Value = first
        form.SaveToolStripButton.PerformClick()
        Dim month As String = first.ToString("yyyyMM")

        Dim count As Object = Nothing
        Using RiskAssessmentTests.WhenOpen(Of frmRiskBreakdownReport)(
            Sub(f)
                count = f.ReportDataGridView.Rows(0).Cells(month).Value
                f.Close()
            End Sub)
            list.MonthlyComparisonToolStripMenuItem.PerformClick()
        End Using
        Assert.AreEqual("1", CStr(count))

        list.MonthlyRiskPercentageByBracketToolStripMenuItem.PerformClick()
        Dim percentages As frmRiskCategoryPercentageReport = Application.OpenForms.OfType(Of frmRiskCategoryPercentageReport)().Single()
        Assert.AreEqual("100%", percentages.ReportDataGridView.Rows(0).Cells(month).Value)
        RiskAssessmentTests.CloseAll()
    End Sub

    ''' <summary>
    ''' File > Export writes the area's assessments and configuration to XML, and File >
    ''' Import brings them into another data file: the entered assessment with its ticked line and
    ''' remarks, a seeded assessment that file had lost, and a new criterion, without asking about
    ''' the licensee. Importing into the file that exported is recognised as the same database.
    ''' </summary>
    <Test>
    Public Sub ExportedAssessmentsAndConfigurationImportIntoAnotherDataFile()
        Dim config As cSystemConfiguration = Nothing
        Dim list As frmRiskAssessmentList = RiskAssessmentTests.OpenList(config)
        list.NewToolStripButton.PerformClick()
        Dim form As frmRiskAssessment = Application.OpenForms.OfType(Of frmRiskAssessment)().Single()
        form.DescriptionTextBox.Text = "Trip 99"
        RiskAssessmentTests.ClickGrid(form.C1FlexGrid, 2, 0)
        form.C1FlexGrid.Row = 2 : form.C1FlexGrid.Col = 5
        form.C1FlexGrid.BeginEdit(True) : form.C1FlexGrid.EditingControl.Text = "Briefed" : form.C1FlexGrid.EndEdit()
        form.SaveToolStripButton.PerformClick()
        Dim criteria As New cRiskCriteria(config.DatabaseConnection)
        criteria.ReadFromDatabase(1)
        criteria.RiskCriteriaID = -1
        criteria.Description = "Tug not available"
        criteria.SaveToDatabase()
        Dim folder As String = TestSupport.NewFolder()
        Using New FileDialogAnswerer(Path.Combine(folder, "assessments.xml"))
            list.ExportRiskAssessmentsToolStripMenuItem.PerformClick()
        End Using
        Using New FileDialogAnswerer(Path.Combine(folder, "configuration.xml"))
            list.ExportRiskConfigurationToolStripMenuItem.PerformClick()
        End Using

        Dim other As cSystemConfiguration = Nothing
        Dim otherList As frmRiskAssessmentList = RiskAssessmentTests.OpenList(other)
        other.DatabaseConnection.Execute("DELETE FROM RiskAssessment WHERE Description='Trip: 1233 (Sample)'")
        Using answerer As New FileDialogAnswerer(Path.Combine(folder, "configuration.xml"))
            otherList.ImportRiskConfigurationToolStripMenuItem.PerformClick()
            CollectionAssert.IsEmpty(answerer.Shown)
        End Using
        Assert.AreEqual(1, TestSupport.Scalar(other, "SELECT Count(*) FROM RiskCriteria WHERE Description='Tug not available'"))
        Using New FileDialogAnswerer(Path.Combine(folder, "assessments.xml"))
            otherList.ImportRiskAssessmentsToolStripMenuItem.PerformClick()
        End Using
        CollectionAssert.AreEquivalent({"Trip 99", "Trip: 1234 (Sample)", "Trip: 1233 (Sample)"}, otherList.ListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        Assert.AreEqual("Briefed", TestSupport.Scalar(other, "SELECT Remarks FROM RiskAssessmentDetail, RiskAssessment WHERE RiskAssessmentDetail.RiskAssessmentID=RiskAssessment.RiskAssessmentID AND RiskAssessment.Description='Trip 99' AND IsChecked<>0"))

        Using answerer As New FileDialogAnswerer(Path.Combine(folder, "assessments.xml"))
            list.ImportRiskAssessmentsToolStripMenuItem.PerformClick()
            Assert.That(answerer.Shown, Has.Some.StartsWith("Your trying to import data from the same database."))
        End Using
        Assert.AreEqual(5, TestSupport.Scalar(config, "SELECT Count(*) FROM RiskAssessment"))
        RiskAssessmentTests.CloseAll()
    End Sub

    ''' <summary>
    ''' R5, Support menu: Upload data sends the data file to the FTP server of the FTPServer setting
    ''' (Debian's pyftpdlib, started here when none runs) and reopens the connection; Reset
    ''' Security Mode, after the countersign, sets SECURITY_MODE to 0 and ends the program.
    ''' </summary>
    <Test>
    Public Sub UploadSendsTheDataFileAndResetSecurityModeEndsTheProgram()
        Dim server As Process = Nothing
        Try
            Call New Net.Sockets.TcpClient("127.0.0.1", 2121).Close()
        Catch ex As Net.Sockets.SocketException
            server = Process.Start("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p 2121 -w -d " & TestSupport.NewFolder() & " -u ftp_user_placeholder -P ftp_password_placeholder")
            Thread.Sleep(1500)
        End Try
        Try
            Dim config As cSystemConfiguration = Nothing
            Dim list As frmRiskAssessmentList = RiskAssessmentTests.OpenList(config)
            list.UploadDataToRalnoRenToolStripMenuItem.PerformClick()
            Assert.AreEqual(1, config.DatabaseConnection.State)
            Dim copy As String = Path.Combine(TestSupport.NewFolder(), "copy.mdb")
            Assert.IsTrue(New cFTP().DownloadBinaryFile(copy, Mid(config.Licensee, 1, 5) & config.DatabaseID & ".mdb"))
            Assert.AreEqual(New FileInfo(config.DataFileName).Length, New FileInfo(copy).Length)
            Dim note As String = Path.Combine(TestSupport.NewFolder(), "note.txt")
            File.WriteAllText(note, "sent up")
            Using New ModalAnswerer("OK")
                Assert.IsTrue(New cFTP().UploadBinary(note, "note.txt"))
            End Using
            Assert.IsTrue(New cFTP().DownloadBinaryFile(copy, "note.txt"))
            Assert.AreEqual("sent up", File.ReadAllText(copy))

            config.DatabaseConnection.Execute("UPDATE SystemInformation SET [Value]='1' WHERE [Key]='SECURITY_MODE'")
            Dim answerer As ModalAnswerer = Nothing
            Using RiskAssessmentTests.WhenOpen(Of frmCountersign)(
                Sub(f)
                    f.CountersignTextBox.Text = CStr(Val(f.SignTextBox.Text) + 10240)
                    answerer = New ModalAnswerer("OK")
                    f.OK_Button.PerformClick()
                End Sub)
                list.ResetSecurityModeToolStripMenuItem.PerformClick()
            End Using
            answerer.Dispose()
            Assert.That(answerer.Shown, Has.Some.EndsWith("The security mode has been changed.  The system will have to be restarted."))
            Assert.AreEqual("0", TestSupport.Scalar(config, "SELECT [Value] FROM SystemInformation WHERE [Key]='SECURITY_MODE'"))
            Assert.IsTrue(list.IsDisposed)
            ' Application.Exit leaves a quit message that would end the next test's message loop.
            Application.DoEvents()
        Finally
            If server IsNot Nothing Then server.Kill()
        End Try
    End Sub
End Class
