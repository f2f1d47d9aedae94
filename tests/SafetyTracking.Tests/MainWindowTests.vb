Imports System.IO
Imports System.Threading

''' <summary>
''' The main window's jobs behind the licence check: browse (S2), areas, categories and their
''' links (S4), Excel export (S5) and configuration (S6), and the menus SetupSecurity sets.
''' </summary>
<TestFixture, Apartment(ApartmentState.STA)>
Public Class MainWindowTests

    Private Shared Function Texts(ByVal items As IEnumerable) As List(Of String)
        Return items.Cast(Of Object).Select(Function(i) If(TypeOf i Is ListViewItem, String.Join("|", CType(i, ListViewItem).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)), i.ToString())).ToList()
    End Function

    ''' <summary>The user types into a cell of the grid and leaves it.</summary>
    Private Shared Sub TypeInto(ByVal grid As DataGridView, ByVal row As Integer, ByVal text As String)
        grid.CurrentCell = grid(0, row)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    ''' <summary>
    ''' The area picks the categories, and area and category filter the yearly summary and the
    ''' events, a missing reporter showing as "(not recorded)" and an open event as "(open)".
    ''' </summary>
    <Test>
    Public Sub BrowseFiltersTheSummaryAndEventsByAreaAndCategory()
        Dim config As cSystemConfiguration = TestSupport.LicensedDataFile()
        Dim anEvent As New cSafetyEvent(config.DatabaseConnection)
        anEvent.SafetyAreaID = 1 : anEvent.SafetyCategoryID = 1 : anEvent.DateOfEvent = #3/4/2026 10:30:00 AM#
        anEvent.ReportedByName = "" : anEvent.WhatHappened = "Tug backed into a stand"
        anEvent.SaveToDatabase()
        Dim main As New frmSMSMain(config)
        main.Show()
        Try
            Assert.AreEqual(11, main.SubcategoryListBox.Items.Count)
            main.AreaListBox.SelectedIndex = main.AreaListBox.FindStringExact("Home Base")
            main.SubcategoryListBox.SelectedIndex = main.SubcategoryListBox.FindStringExact("Hangar")
            CollectionAssert.AreEqual({"Hangar|2005|1", "Hangar|2026|1"}, Texts(main.SummaryListView.Items))
            Dim events As List(Of String) = Texts(main.EventsListView.Items)
            StringAssert.StartsWith("04-Mar-2026|Home Base|Hangar|(not recorded)|(open)|", events(0))
            StringAssert.StartsWith("01-Jan-2005|Home Base|Hangar|Sample", events(1))
            main.AreaListBox.SelectedIndex = main.AreaListBox.FindStringExact("FBO")
            Assert.AreEqual(0, main.SummaryListView.Items.Count + main.EventsListView.Items.Count)
        Finally
            main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' An area with fewer categories than the last category chosen, and Edit Areas making the
    ''' chosen area inactive, still leave an item selected that the lists below follow.
    ''' </summary>
    <Test>
    Public Sub ShorterListsAfterAChoiceStillSelectAnItem()
        Dim config As cSystemConfiguration = TestSupport.LicensedDataFile()
        config.DatabaseConnection.Execute("DELETE FROM SafetyAreaCategoryXRef WHERE SafetyAreaID=3 AND SafetyCategoryID>8")
        Dim anEvent As New cSafetyEvent(config.DatabaseConnection)
        anEvent.SafetyAreaID = 3 : anEvent.SafetyCategoryID = 6 : anEvent.DateOfEvent = #3/4/2026#
        anEvent.SaveToDatabase()
        Dim main As New frmSMSMain(config)
        main.Show()
        Try
            main.AreaListBox.SelectedIndex = main.AreaListBox.FindStringExact("FBO")
            main.SubcategoryListBox.SelectedIndex = 10
            main.AreaListBox.SelectedIndex = main.AreaListBox.FindStringExact("Flight Operations")
            Assert.AreEqual(9, main.SubcategoryListBox.Items.Count)
            Assert.AreEqual("Taxi", main.SubcategoryListBox.Text)
            CollectionAssert.AreEqual({"Taxi|2026|1"}, Texts(main.SummaryListView.Items))

            main.AreaListBox.SelectedIndex = main.AreaListBox.FindStringExact("Maintenance")
            main.SubcategoryListBox.SelectedIndex = 0
            config.DatabaseConnection.Execute("UPDATE SafetyArea SET Inactive=True WHERE Name='Maintenance'")
            Using New ModalAnswerer()
                main.AreasToolStripMenuItem.PerformClick()
            End Using
            Assert.AreEqual("Home Base", main.AreaListBox.Text)
            StringAssert.StartsWith("01-Jan-2005|Home Base|Hangar|", Texts(main.EventsListView.Items).Single())
        Finally
            main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A new area typed into the grid's new row (once left blank), a renamed and an
    ''' inactivated area and a new category are saved by OK, a new link is saved by the link
    ''' window, and the main window's lists follow once its menu items have run.
    ''' </summary>
    <Test>
    Public Sub AreaCategoryAndLinkEditsReachTheMainWindow()
        Dim config As cSystemConfiguration = TestSupport.LicensedDataFile()
        Dim main As New frmSMSMain(config)
        main.Show()
        Try
            Dim areas As New frmAreaList(config)
            areas.Show()
            areas.DataGridView.CurrentCell = areas.DataGridView(0, 4)
            areas.DataGridView.CurrentCell = areas.DataGridView(0, 0)
            TypeInto(areas.DataGridView, areas.DataGridView.NewRowIndex, "Hangar West")
            TypeInto(areas.DataGridView, 1, "FBO East")
            areas.DataGridView.CurrentCell = areas.DataGridView(1, 3)
            areas.DataGridView.CurrentCell.Value = True
            areas.OKButton.PerformClick()
            Dim categories As New frmCategoryList(config)
            categories.Show()
            TypeInto(categories.DataGridView1, 10, "De-icing")
            categories.OkButton.PerformClick()

            Dim links As New frmAreaCategoryLink(config)
            links.Show()
            links.ListView.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Hangar West" AndAlso i.SubItems(1).Text = "De-icing").Checked = True
            links.SaveToolStripMenuItem.PerformClick()
            Using answerer As New ModalAnswerer("No", "Ok")
                links.ExitToolStripMenuItem.PerformClick()
                Assert.IsFalse(links.Visible)
                main.AreasToolStripMenuItem.PerformClick()
                main.AreasAndCategoriesToolStripMenuItem.PerformClick()
            End Using
            CollectionAssert.AreEqual({"(All)", "FBO East", "Flight Operations", "Hangar West", "Home Base"}, Texts(main.AreaListBox.Items))
            main.AreaListBox.SelectedIndex = 3
            CollectionAssert.AreEqual({"(All)", "De-icing"}, Texts(main.SubcategoryListBox.Items))
        Finally
            main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Renaming an area that another user has just deleted is rejected by the save: OK shows it
    ''' and keeps the window and its edits, and closing then asks whether to close without saving.
    ''' </summary>
    <Test>
    Public Sub ARejectedAreaSaveKeepsTheListOpenWithItsEdits()
        Dim config As cSystemConfiguration = TestSupport.LicensedDataFile()
        Dim areas As New frmAreaList(config)
        areas.Show()
        config.DatabaseConnection.Execute("DELETE FROM SafetyArea WHERE SafetyAreaID=2")
        TypeInto(areas.DataGridView, 1, "FBO East")
        Using answerer As New ModalAnswerer("OK", "No")
            areas.OKButton.PerformClick()
            Assert.IsTrue(areas.Visible)
            areas.Close()
            Assert.IsTrue(areas.Visible)
            Assert.AreEqual(2, answerer.Shown.Count, String.Join(vbLf, answerer.Shown))
        End Using
        Using New ModalAnswerer("Yes")
            areas.Close()
        End Using
        Assert.IsFalse(areas.Visible)
        Assert.AreEqual(3, TestSupport.Scalar(config, "SELECT Count(*) FROM SafetyArea"))
    End Sub

    ''' <summary>
    ''' Both exports go through CreateObject("Excel.Application"), which writes each list as
    ''' its sheet to the Documents folder, and end with the program's message.
    ''' </summary>
    <Test>
    Public Sub ExportsWriteTheSummaryAndEventsThroughExcel()
        Dim config As cSystemConfiguration = TestSupport.LicensedDataFile()
        Dim docs As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        File.Delete(Path.Combine(docs, "SMS Stats.csv"))
        File.Delete(Path.Combine(docs, "Event Summary.csv"))
        Dim main As New frmSMSMain(config)
        main.Show()
        Try
            Using answerer As New ModalAnswerer("OK")
                main.ExportSummaryToExcelToolStripMenuItem.PerformClick()
                main.ExportEventsToExcelToolStripMenuItem.PerformClick()
                Assert.AreEqual(2, answerer.Shown.Where(Function(s) s.Contains("Done with export to Excel")).Count())
            End Using
            CollectionAssert.AreEqual({"Category,Year,Count", "Hangar,2005,1"}, File.ReadAllLines(Path.Combine(docs, "SMS Stats.csv")))
            StringAssert.StartsWith("01-Jan-2005,Home Base,Hangar,Sample", File.ReadAllLines(Path.Combine(docs, "Event Summary.csv"))(1))
        Finally
            main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Select Data File stores the confirmed file for the next start; the chart chosen is
    ''' stored and preselected; About shows the licensee and data file; Edit License shows the
    ''' licence, stores the contact details, is refused by the service and keeps its Close button.
    ''' </summary>
    <Test>
    Public Sub ConfigurationStoresAndShowsItsSettings()
        Dim config As cSystemConfiguration = TestSupport.LicensedDataFile()
        Dim main As New frmSMSMain(config)
        main.Show()
        Try
            Dim other As New cSystemConfiguration(config.DatabaseConnection)
            other.DataFileName = Path.Combine(TestSupport.NewFolder(), "other.mdb")
            Using answerer As New ModalAnswerer("Open", "Yes", "OK")
                main.SelectDataFileToolStripMenuItem.PerformClick()
                main.AboutToolStripMenuItem.PerformClick()
            End Using
            Assert.AreEqual(config.DataFileName, New cSystemConfiguration(config.DatabaseConnection).DataFileName)

            Dim chart As New frmRiskHazardSelection(config)
            chart.Show()
            chart.Scale1To5RadioButton.Checked = True
            chart.OK_Button.PerformClick()
            Assert.AreEqual(eRiskMatrixType.Scale_1_to_5, config.RiskHazardChart)
            Assert.IsTrue(New frmRiskHazardSelection(config).Scale1To5RadioButton.Checked)

            Dim about As New AboutBox(config)
            Assert.AreEqual("Data file: " & config.DataFileName, about.DataFileLabel.Text)
            Assert.AreEqual("Licensed to: " & config.Licensee, about.LicenseeLabel.Text)

            Dim licence As New frmLicense(config, False)
            licence.Show()
            Assert.AreEqual("Close", licence.CancelButton.Text)
            licence.FirstNameTextBox.Text = "Jane" : licence.LastNameTextBox.Text = "Doe"
            licence.EMailAddressTextBox.Text = "jane@example.com" : licence.PhoneNumberTextBox.Text = "555 010 0123"
            licence.CompanyNameTextBox.Text = "Northwind" : licence.AddressLine1TextBox.Text = "1 Main St"
            licence.CityTextBox.Text = "Springfield" : licence.StateTextBox.Text = "IL"
            licence.PostalCodeTextBox.Text = "62701" : licence.CountryTextBox.Text = "USA"
            Using answerer As New ModalAnswerer("OK")
                licence.RegisterButton.PerformClick()
                Assert.That(answerer.Shown, Has.Some.EndsWith(": 0"))
            End Using
            Assert.IsTrue(licence.Visible)
            licence.CancelButton.PerformClick()
            licence = New frmLicense(config, False)
            licence.Show()
            Assert.AreEqual("Northwind", licence.CompanyNameTextBox.Text)
            StringAssert.StartsWith("This License Expires: ", licence.ExpireDateLabel.Text)
            licence.Close()
        Finally
            main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' SetupSecurity: an expired licence disables the data lists and every data and configuration
    ''' menu item, and leaves Help (About, Edit License) and the event edit and delete items.
    ''' </summary>
    <Test>
    Public Sub AnExpiredLicenceDisablesTheDataMenusButNotHelp()
        Dim config As cSystemConfiguration = TestSupport.NewDataFile()
        frmLogin.TryLogin(config)
        config.Forms = Application.OpenForms
        Dim main As New frmSMSMain(config)
        main.Show()
        Try
            Assert.IsFalse(main.AreaListBox.Enabled OrElse main.ExportSummaryToExcelToolStripMenuItem.Enabled OrElse main.ExportEventsToExcelToolStripMenuItem.Enabled)
            Assert.IsFalse(main.AreasToolStripMenuItem.Enabled OrElse main.CategoriesToolStripMenuItem.Enabled OrElse main.AreasAndCategoriesToolStripMenuItem.Enabled)
            Assert.IsFalse(main.SelectDataFileToolStripMenuItem.Enabled OrElse main.SelectRiskHazardChartToolStripMenuItem.Enabled)
            Assert.IsTrue(main.AboutToolStripMenuItem.Enabled AndAlso main.EditLicenseToolStripMenuItem.Enabled AndAlso main.EditEventToolStripMenuItem.Enabled)
        Finally
            main.Close()
        End Try
    End Sub
End Class
