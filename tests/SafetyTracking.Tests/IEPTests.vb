Imports System.IO
Imports System.Threading

<TestFixture, Apartment(ApartmentState.STA)>
Public Class IEPTests
    Private mConfig As cSystemConfiguration
    Private mMain As frmIEPMain

    ''' <summary>
    ''' The IEP start's steps on a new data file, behind the licence check, up to the main window.
    ''' </summary>
    <SetUp>
    Public Sub OpenMainWindow()
        mConfig = TestSupport.LicensedDataFile()
        mMain = New frmIEPMain(mConfig)
        mMain.Show()
    End Sub

    <TearDown>
    Public Sub CloseWindows()
        Using New ModalAnswerer("No")
            For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                f.Close()
            Next
        End Using
    End Sub

    Private Function Open(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).Last()
    End Function

    ''' <summary>
    ''' Areas, an area's audit specifics, its yearly summary and audits, a specific opened by
    ''' double-click, and the audits exported to Excel.
    ''' </summary>
    <Test>
    Public Sub BrowseAreasSpecificsSummaryAndAuditsAndExportThem()
        Dim audit As New cIEPAudit(mConfig.DatabaseConnection)
        audit.ReadFromDatabase(-1)
        audit.IEPAreaID = 2 : audit.IEPCategoryID = 2 : audit.DateOfAudit = #3/4/2026# : audit.AuditLeaderName = "Ann Lead"
        audit.SaveToDatabase()

        CollectionAssert.AreEqual({"(All)", "Flight Operations", "Ground Operations", "Maintenance"}, mMain.AreaListBox.Items.Cast(Of Object).Select(Function(a) a.ToString()))
        mMain.AreaListBox.SelectedIndex = 3
        CollectionAssert.AreEqual({"(All)", "Manuals and Procedures", "Safety Reporting", "Training Records"}, mMain.SubcategoryListView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        CollectionAssert.AreEqual({"Training Records", "2026", "1"}, mMain.SummaryListView.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
        Assert.AreEqual("Ann Lead", mMain.AuditsListView.Items(0).SubItems(3).Text)

        mMain.SubcategoryListView.Items(3).Focused = True
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(mMain.SubcategoryListView, {EventArgs.Empty})
        Assert.AreEqual("Training Records", Open(Of frmIEPCategoryProp)().NameTextBox.Text)

        Using New ModalAnswerer("OK")
            mMain.ExportAuditsToExcelToolStripMenuItem.PerformClick()
        End Using
        StringAssert.Contains("Maintenance,Training Records,Ann Lead", File.ReadAllText(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Audit Summary.csv")))
    End Sub

    ''' <summary>
    ''' A new audit in an area whose specific the first area does not offer, its leader,
    ''' risk score and colour, spell check and save; then edited (it keeps its specific) and printed;
    ''' then on the 1 to 10 chart given Category E, which it shows with its score when reopened.
    ''' </summary>
    <Test>
    Public Sub NewAuditIsScoredCheckedSavedEditedAndPrinted()
        mConfig.DatabaseConnection.Execute("DELETE FROM IEPAreaCategoryXRef WHERE IEPAreaID=1 AND IEPCategoryID=3")
        Dim chart As eRiskMatrixType = mConfig.RiskHazardChart ' creates the record the setter updates
        mConfig.RiskHazardChart = eRiskMatrixType.Scale_1_to_5
        mMain.NewAuditButton.PerformClick()
        Dim form As frmIEPAuditProperties = Open(Of frmIEPAuditProperties)()
        form.AreaComboBox.SelectedIndex = form.AreaComboBox.FindStringExact("Ground Operations")
        form.CategoryComboBox.SelectedIndex = form.CategoryComboBox.FindStringExact("Safety Reporting")
        Assert.AreEqual("Hazards and events are reported, investigated and closed out.", form.rtfAuditDescription.Text)
        form.txtAuditLeaderName.Text = "Ann Lead"
        form.rtfPartiesInvolved.Text = "Hangar mecanic crew"
        form.HighLikelihoodRadioButton.Checked = True
        form.CategoryA_RadioButton.Checked = True
        StringAssert.StartsWith("Score = 5.0", form.ScoreLabel.Text)
        Assert.AreEqual(Drawing.Color.Red, form.ScorePictureBox.BackColor)
        Using answerer As New ModalAnswerer("OK")
            form.SpellCheckToolStripButton.PerformClick()
            Assert.That(answerer.Shown, Has.Some.Contains("mecanic"))
        End Using
        form.SaveToolStripButton.PerformClick()
        form.Close()
        Assert.AreEqual(3, TestSupport.Scalar(mConfig, "SELECT IEPCategoryID FROM IEPAudit WHERE AuditLeaderName='Ann Lead' AND Likelihood=5 AND Severity=1"))
        Assert.IsInstanceOf(Of DBNull)(TestSupport.Scalar(mConfig, "SELECT TrainingCompleted FROM IEPAudit"))

        mMain.AuditsListView.Items(0).Selected = True
        mMain.EditAuditToolStripMenuItem.PerformClick()
        form = Open(Of frmIEPAuditProperties)()
        Assert.AreEqual("Safety Reporting", form.CategoryComboBox.Text)
        form.PrintToolStripButton.PerformClick()
        Dim report As String = Open(Of frmPrintPreview)().C1PrintPreview.Document.ToString()
        StringAssert.Contains("Ann Lead", report)
        StringAssert.Contains("Training has not been completed", report)

        mConfig.RiskHazardChart = eRiskMatrixType.Scale_1_to_10
        form.Close()
        mMain.AuditsListView.Items(0).Selected = True
        mMain.EditAuditToolStripMenuItem.PerformClick()
        form = Open(Of frmIEPAuditProperties)()
        form.CategoryE_RadioButton.Checked = True
        Dim score As String = form.ScoreLabel.Text
        form.SaveToolStripButton.PerformClick()
        form.Close()
        mMain.AuditsListView.Items(0).Selected = True
        mMain.EditAuditToolStripMenuItem.PerformClick()
        form = Open(Of frmIEPAuditProperties)()
        Assert.IsTrue(form.CategoryE_RadioButton.Checked)
        Assert.AreEqual(score, form.ScoreLabel.Text)
        Assert.AreEqual(5, TestSupport.Scalar(mConfig, "SELECT Severity FROM IEPAudit"))
    End Sub

    ''' <summary>
    ''' An area renamed and one added in the areas grid, a specific added and one deleted
    ''' with its links, and links between areas and specifics changed.
    ''' </summary>
    <Test>
    Public Sub AreasSpecificsAndTheirLinksAreEdited()
        mMain.AreasToolStripMenuItem.PerformClick()
        Dim areas As frmIEPAreaList = Open(Of frmIEPAreaList)()
        Assert.AreEqual("Ground Operations", areas.DataGridView.Rows(2).Cells(0).Value)
        areas.DataGridView.Rows(0).Cells(0).Value = "Flight Ops"
        areas.DataGridView.CurrentCell = areas.DataGridView(0, areas.DataGridView.NewRowIndex)
        areas.DataGridView.BeginEdit(True)
        areas.DataGridView.EditingControl.Text = "Terminal"
        areas.DataGridView.EndEdit()
        areas.OKButton.PerformClick()
        Assert.AreEqual(4, TestSupport.Scalar(mConfig, "SELECT Count(*) FROM IEPArea"))
        Assert.AreEqual("Flight Ops", mMain.AreaListBox.Items(1).ToString())

        mMain.CategoriesToolStripMenuItem.PerformClick()
        Dim specifics As frmIEPCategoryList = Open(Of frmIEPCategoryList)()
        specifics.NewCategoryToolStripMenuItem.PerformClick()
        Open(Of frmIEPCategoryProp)().NameTextBox.Text = "Fuel Handling"
        Open(Of frmIEPCategoryProp)().SaveToolStripButton.PerformClick()
        specifics.ListView1.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Safety Reporting").Focused = True
        specifics.DeleteCategoryToolStripMenuItem.PerformClick()
        CollectionAssert.AreEqual({"Fuel Handling", "Manuals and Procedures", "Training Records"}, specifics.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.AreEqual(6, TestSupport.Scalar(mConfig, "SELECT Count(*) FROM IEPAreaCategoryXRef"))

        mMain.AreasAndCategoriesToolStripMenuItem.PerformClick()
        Dim links As frmIEPAreaCategoryLink = Open(Of frmIEPAreaCategoryLink)()
        links.ListView.Items(0).Checked = True
        links.ListView.Items(1).Checked = False
        links.SaveToolStripMenuItem.PerformClick()
        mMain.AreaListBox.SelectedIndex = 1
        CollectionAssert.AreEqual({"(All)", "Fuel Handling", "Training Records"}, mMain.SubcategoryListView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub
End Class
