Imports System.Threading

<TestFixture, Apartment(ApartmentState.STA)>
Public Class SafetyEventTests

    ''' <summary>
    ''' Events from the main window behind the licence check, on the 1 to 10 chart: Edit Event opens
    ''' the sample event, its New button opens a dialog on a new event whose fields are set and
    ''' saved; the lists show it; Edit Event reads every field back, the score and the printed
    ''' report; Delete Event removes it.
    ''' </summary>
    <Test>
    Public Sub NewEditPrintAndDeleteAnEventFromTheMainWindow()
        Dim config As cSystemConfiguration = TestSupport.LicensedDataFile()
        If config.RiskHazardChart = eRiskMatrixType.NotSet Then config.RiskHazardChart = eRiskMatrixType.Scale_1_to_10
        Dim main As New frmSMSMain(config)
        main.Show()
        Dim score As String = "", report As String = "", readBack As String = ""

        WhenShown("Event: 1", Sub(outer)
                                  WhenShown("New Event", Sub(f)
                                                             f.AreaComboBox.SelectedIndex = f.AreaComboBox.FindStringExact("Maintenance")
                                                             f.CategoryComboBox.SelectedIndex = f.CategoryComboBox.FindStringExact("Fueling")
                                                             f.dtpDateOfEvent.Value = #3/1/2026#
                                                             f.txtReportedByName.Text = "Pat Newman"
                                                             f.NightCheckBox.Checked = True
                                                             f.HighLikelihoodRadioButton.Checked = True
                                                             f.CategoryB_RadioButton.Checked = True
                                                             score = f.ScoreLabel.Text & f.ScorePictureBox.BackColor.Name
                                                             f.TrainingRequiredForTextBox.Text = "All ramp staff"
                                                             f.ProcedureAddedToTextBox.Text = "Ground ops manual"
                                                             f.dtpMeetingDate.Checked = True
                                                             f.dtpMeetingDate.Value = #3/9/2026#
                                                             f.rtfClosedBy.Text = "J. Smith"
                                                             f.SaveToolStripButton.PerformClick()
                                                             f.Close()
                                                         End Sub)
                                  outer.NewToolStripButton.PerformClick()
                                  outer.Close()
                              End Sub)
        main.EventsListView.Items(0).Selected = True
        main.EditEventToolStripMenuItem.PerformClick()

        Dim row As ListViewItem = main.EventsListView.Items.Cast(Of ListViewItem).Single(Function(i) CLng(i.Tag) = 2)
        Assert.AreEqual("Maintenance Fueling Pat Newman", row.SubItems(1).Text & " " & row.SubItems(2).Text & " " & row.SubItems(3).Text)
        Assert.IsTrue(main.SummaryListView.Items.Cast(Of ListViewItem).Any(Function(i) i.Text = "Fueling" AndAlso i.SubItems(1).Text = "2026"))
        StringAssert.StartsWith("Score = 9.0", score)
        StringAssert.EndsWith("Red", score)
        Assert.IsInstanceOf(Of DBNull)(TestSupport.Scalar(config, "SELECT TrainingCompleted FROM SafetyEvent WHERE SafetyEventID=2"))

        WhenShown("Event: 2", Sub(f)
                                  readBack = String.Join("|", f.AreaComboBox.Text, f.CategoryComboBox.Text, f.dtpDateOfEvent.Value.ToString("yyyy-MM-dd"), f.NightCheckBox.Checked, f.DayCheckBox.Checked,
                                                         f.HighLikelihoodRadioButton.Checked, f.CategoryB_RadioButton.Checked, f.TrainingRequiredForTextBox.Text, f.dtpTrainingCompleted.Checked,
                                                         f.ProcedureAddedToTextBox.Text, f.dtpMeetingDate.Value.ToString("yyyy-MM-dd"), f.rtfClosedBy.Text)
                                  f.PrintToolStripButton.PerformClick()
                                  Dim preview As frmPrintPreview = Application.OpenForms.OfType(Of frmPrintPreview).Single()
                                  report = preview.C1PrintPreview.Document.ToString()
                                  preview.Close()
                                  f.Close()
                              End Sub)
        row.Selected = True
        main.EditEventToolStripMenuItem.PerformClick()
        Assert.AreEqual("Maintenance|Fueling|2026-03-01|True|False|True|True|All ramp staff|False|Ground ops manual|2026-03-09|J. Smith", readBack)
        StringAssert.Contains("Category: Fueling", report)
        StringAssert.Contains("Score = 9.0", report)
        StringAssert.Contains("Event Reviewed: ", report)

        main.EventsListView.Items.Cast(Of ListViewItem).Single(Function(i) CLng(i.Tag) = 2).Selected = True
        main.DeleteEventToolStripMenuItem.PerformClick()
        Assert.AreEqual(1, main.EventsListView.Items.Count)
        Assert.IsFalse(main.SummaryListView.Items.Cast(Of ListViewItem).Any(Function(i) i.Text = "Fueling"))
        main.Close()
    End Sub

    ''' <summary>
    ''' After the licence has expired the dialog refuses to save: closing it with a change neither
    ''' asks nor writes.
    ''' </summary>
    <Test>
    Public Sub ExpiredLicenceRefusesTheSave()
        Dim config As cSystemConfiguration = TestSupport.NewDataFile()
        frmLogin.TryLogin(config)
        Dim sample As New cSafetyEvent(config.DatabaseConnection)
        sample.ReadFromDatabase(1)
        Dim f As New frmSafetyEventProperties(config)
        f.LoadEvent(sample)
        f.Show()
        f.txtReportedByName.Text = "Changed"
        Using answerer As New ModalAnswerer("Yes")
            f.Close()
            Assert.IsEmpty(answerer.Shown)
        End Using
        Assert.AreNotEqual("Changed", TestSupport.Scalar(config, "SELECT ReportedByName FROM SafetyEvent WHERE SafetyEventID=1"))
    End Sub

    ''' <summary>
    ''' A saved event reopens with what it holds: a description longer than one 16 K read, and its
    ''' area after that area was made inactive.
    ''' </summary>
    <Test>
    Public Sub ReopenedEventKeepsALongDescriptionAndAnInactiveArea()
        Dim config As cSystemConfiguration = TestSupport.LicensedDataFile()
        Dim open As Func(Of frmSafetyEventProperties) =
            Function()
                Dim sample As New cSafetyEvent(config.DatabaseConnection)
                sample.ReadFromDatabase(1)
                Dim dialog As New frmSafetyEventProperties(config)
                dialog.LoadEvent(sample)
                dialog.Show()
                Return dialog
            End Function
        Dim text As String = String.Join(" ", Enumerable.Repeat("Fuel spilled on the ramp.", 1000))
        Dim f As frmSafetyEventProperties = open()
        Dim area As String = f.AreaComboBox.Text
        f.rtfWhatHappened.Text = text
        f.SaveToolStripButton.PerformClick()
        f.Close()
        config.DatabaseConnection.Execute("UPDATE SafetyArea SET Inactive=True WHERE SafetyAreaID=1")

        f = open()
        Assert.AreEqual(area, f.AreaComboBox.Text)
        Assert.AreEqual(text, f.rtfWhatHappened.Text)
        f.Close()
    End Sub

    ''' <summary>
    ''' Runs the action on the event dialog with this title once it is shown (modal dialogs block the
    ''' caller).
    ''' </summary>
    Private Shared Sub WhenShown(ByVal title As String, ByVal act As Action(Of frmSafetyEventProperties))
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim f As frmSafetyEventProperties = Application.OpenForms.OfType(Of frmSafetyEventProperties).FirstOrDefault(Function(x) x.Visible AndAlso x.Text = title)
                               If f Is Nothing Then Return
                               t.Stop()
                               act(f)
                           End Sub
        t.Start()
    End Sub
End Class
