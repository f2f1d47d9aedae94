Imports System.IO
Imports System.Threading

<TestFixture, Apartment(ApartmentState.STA)>
Public Class StartTests

    ''' <summary>
    ''' The start offers to select another data file when the stored one's folder is gone.
    ''' Then step by step as modMain joins them: a missing data file is created and opened, the
    ''' anonymous login of a new file succeeds, registration and the licence are refused by the
    ''' service, the file is at version 2, and behind the licence check the main window lists the
    ''' seeded areas.
    ''' </summary>
    <Test>
    Public Sub StartCreatesTheFileLogsInChecksTheLicenceAndOpensTheMainWindow()
        Dim dbConnection As New ADODB.Connection
        Dim config As New cSystemConfiguration(dbConnection)
        config.DataFileName = Path.Combine(TestSupport.NewFolder(), "gone", "SST.mdb")
        Using answerer As New ModalAnswerer("No")
            Safety_Tracking.modMain.Main()
            Assert.That(answerer.Shown, Has.Some.Contains("is not a valid path.").And.Contains("Do you want to select another file?"))
        End Using
        config.DataFileName = Path.Combine(TestSupport.NewFolder(), "SST.mdb")
        config.LicenseID = "0"
        Assert.IsFalse(File.Exists(config.DataFileName))
        config.CreateDatabase(config.DataFileName)
        dbConnection.Open("driver=Microsoft Access Driver (*.mdb);uid=;pwd=" & config.DSNPassword & ";DBQ=" & config.DataFileName & ";")
        Assert.AreEqual(1, dbConnection.State)

        Assert.AreEqual(DialogResult.Yes, frmLogin.TryLogin(config))
        config.DatabaseConnection = dbConnection
        Assert.IsTrue(config.LicenseID < 1)
        Using answerer As New ModalAnswerer("OK")
            Dim licence As New frmLicense(config, True)
            licence.Show()
            licence.FirstNameTextBox.Text = "Jane" : licence.LastNameTextBox.Text = "Doe"
            licence.EMailAddressTextBox.Text = "jane@example.com" : licence.PhoneNumberTextBox.Text = "555 010 0123"
            licence.CompanyNameTextBox.Text = "Northwind" : licence.AddressLine1TextBox.Text = "1 Main St"
            licence.CityTextBox.Text = "Springfield" : licence.StateTextBox.Text = "IL"
            licence.PostalCodeTextBox.Text = "62701" : licence.CountryTextBox.Text = "USA"
            licence.RegisterButton.PerformClick()
            Assert.AreEqual(DialogResult.OK, licence.DialogResult)
            Assert.That(answerer.Shown, Has.Some.EndsWith(": 0"))
        End Using

        config.DatabaseVersionCheck()
        Assert.AreEqual("2", config.DatabaseVersion)
        config.CheckLIC()
        Assert.Less(config.DropDead, Date.UtcNow)
        Assert.Greater(New cSSTWeb(config).GetCurrentRelease("SafetyTracking").NextCheckDate, Date.UtcNow)

        config.dte = Date.UtcNow.AddDays(30)
        config.Forms = Application.OpenForms
        Dim main As New frmSMSMain(config)
        main.Show()
        Try
            Dim areas As List(Of String) = main.AreaListBox.Items.Cast(Of Object).Select(Function(a) a.ToString()).ToList()
            CollectionAssert.AreEqual({"(All)", "FBO", "Flight Operations", "Home Base", "Maintenance"}, areas)
        Finally
            main.Close()
        End Try
    End Sub
End Class
