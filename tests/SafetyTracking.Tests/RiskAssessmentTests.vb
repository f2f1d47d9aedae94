Imports System.Threading

''' <summary>
''' The Risk Assessment program's list, its assessments and its configuration,
''' each behind the licence check on a new data file, as the program's start opens them.
''' </summary>
<TestFixture, Apartment(ApartmentState.STA)>
Public Class RiskAssessmentTests

    ''' <summary>
    ''' As the Risk Assessment start: logged in on a new data file, the licence check passed, and
    ''' the default area's assessment list shown.
    ''' </summary>
    Friend Shared Function OpenList(ByRef config As cSystemConfiguration) As frmRiskAssessmentList
        config = TestSupport.LicensedDataFile()
        OpenList = New frmRiskAssessmentList(config.DefaultRiskArea, config)
        OpenList.Show()
    End Function

    ''' <summary>
    ''' Raises a control's mouse event (OnMouseClick, OnMouseDoubleClick) at a point as a click
    ''' there would.
    ''' </summary>
    Friend Shared Sub Mouse(ByVal c As Control, ByVal handler As String, ByVal x As Integer, ByVal y As Integer)
        c.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {GetType(MouseEventArgs)}, Nothing) _
            .Invoke(c, {New MouseEventArgs(MouseButtons.Left, 2, x, y, 0)})
    End Sub

    ''' <summary>
    ''' Fills in the first window of type T that opens while the returned timer runs.
    ''' </summary>
    Friend Shared Function WhenOpen(Of T As Form)(ByVal fill As Action(Of T)) As IDisposable
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                   If f Is Nothing OrElse Not f.Visible Then Return
                                   timer.Stop()
                                   fill(f)
                               End Sub
        timer.Start()
        Return timer
    End Function

    Friend Shared Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList() : f.Close() : Next
    End Sub

    Friend Shared Sub ClickGrid(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal row As Integer, ByVal col As Integer)
        grid.Row = row : grid.Col = col
        Dim cell As System.Drawing.Rectangle = grid.GetCellDisplayRectangle(col, row - 1, False)
        Mouse(grid, "OnMouseClick", cell.X + 2, cell.Y + 2)
    End Sub

    ''' <summary>
    ''' The list shows the last 60 days until the view is widened, Search finds an assessment
    ''' by text within the area's date range and a double-click opens it, and Help opens About,
    ''' Contact and License Information.
    ''' </summary>
    <Test>
    Public Sub ListShowsTheLast60DaysAndSearchOpensAnAssessment()
        Dim config As cSystemConfiguration = Nothing
        Dim list As frmRiskAssessmentList = OpenList(config)
        Using answerer As New ModalAnswerer("OK", "Close")
            list.NewToolStripButton.PerformClick()
            Dim old As frmRiskAssessment = Application.OpenForms.OfType(Of frmRiskAssessment)().Single()
            old.DescriptionTextBox.Text = "Trip 4711"
            old.dtpUserDate1.Value = Today.AddDays(-90)
            old.SaveToolStripButton.PerformClick()
            old.Close()
            Assert.AreEqual(2, list.ListView.Items.Count)
            list.Last60DaysOnlyToolStripMenuItem.PerformClick()
            Assert.AreEqual(3, list.ListView.Items.Count)

            list.SearchToolStripMenuItem.PerformClick()
            Dim search As frmRiskAssessmentSearch = Application.OpenForms.OfType(Of frmRiskAssessmentSearch)().Single()
            search.SearchForTextBox.Text = "4711"
            search.SearchButton.PerformClick()
            Assert.AreEqual("Trip 4711", search.ListView.Items.Cast(Of ListViewItem)().Single().Text)
            search.ListView.Items(0).Selected = True
            Mouse(search.ListView, "OnMouseDoubleClick", 5, 5)
            Assert.AreEqual(old.RiskAssessment.RiskAssessmentID, Application.OpenForms.OfType(Of frmRiskAssessment)().Single().RiskAssessment.RiskAssessmentID)

            list.AboutToolStripMenuItem.PerformClick()
            list.ContactToolStripMenuItem.PerformClick()
            list.LicenseInformationToolStripMenuItem.PerformClick()
            Assert.That(answerer.Shown, Has.Some.StartsWith("About").And.Some.StartsWith("Contact Us").And.Some.StartsWith("License"))
            CloseAll()
        End Using
    End Sub

    ''' <summary>
    ''' One assessment object reads a record of another area after the first record's area was
    ''' used, and deletes it without its lines having been shown; the delete reports success.
    ''' </summary>
    <Test>
    Public Sub AnAssessmentReadIntoAnotherAreaIsDeletedWithItsLines()
        Dim config As cSystemConfiguration = TestSupport.LicensedDataFile()
        Dim maintenance As New cRiskAssessment(config)
        maintenance.ReadFromDatabase(-1, 2)
        maintenance.Description = "Engine run"
        maintenance.ScoreBracket = maintenance.Bracket1Value
        maintenance.SaveToDatabase()
        Dim assessment As New cRiskAssessment(config)
        assessment.ReadFromDatabase(CLng(TestSupport.Scalar(config, "SELECT Min(RiskAssessmentID) FROM RiskAssessment")))
        Assert.AreEqual(1, assessment.RiskArea.RiskAreaID)
        Assert.AreEqual(dcRiskAssessment.ReadStatus.RecordFound, assessment.ReadFromDatabase(maintenance.RiskAssessmentID))
        Assert.AreEqual(2, assessment.RiskArea.RiskAreaID)
        Assert.IsTrue(assessment.DeleteFromDatabase())
        Assert.AreEqual(0, TestSupport.Scalar(config, "SELECT Count(*) FROM RiskAssessmentDetail WHERE RiskAssessmentID=" & maintenance.RiskAssessmentID))
        Assert.AreEqual(0, TestSupport.Scalar(config, "SELECT Count(*) FROM RiskAssessment WHERE RiskAssessmentID=" & maintenance.RiskAssessmentID))
    End Sub

    ''' <summary>
    ''' The risk matrix chart chosen for one area is not given to another area read within the
    ''' minute the setting is kept.
    ''' </summary>
    <Test>
    Public Sub EachAreaKeepsItsOwnRiskMatrixChart()
        Dim config As cSystemConfiguration = TestSupport.LicensedDataFile()
        Dim flight As New cRiskArea(config.DatabaseConnection)
        flight.ReadFromDatabase(1)
        Dim maintenance As New cRiskArea(config.DatabaseConnection)
        maintenance.ReadFromDatabase(2)
        Dim unused As eRiskMatrixType = config(flight)
        unused = config(maintenance)
        config(flight) = eRiskMatrixType.Scale_1_to_10
        config(maintenance) = eRiskMatrixType.Scale_1_to_5
        Assert.AreEqual(eRiskMatrixType.Scale_1_to_10, config(flight))
        Assert.AreEqual(eRiskMatrixType.Scale_1_to_5, config(maintenance))
    End Sub

    ''' <summary>
    ''' A new assessment scores the ticked criteria less the removed hazards in its bracket's
    ''' colour, saves with its lines and remarks, asks before overwriting a change saved elsewhere,
    ''' prints with the report footer, and is deleted from the list.
    ''' </summary>
    <Test>
    Public Sub AssessmentScoresSavesPrintsAndDeletes()
        Dim config As cSystemConfiguration = Nothing
        Dim list As frmRiskAssessmentList = OpenList(config)
        list.NewToolStripButton.PerformClick()
        Dim form As frmRiskAssessment = Application.OpenForms.OfType(Of frmRiskAssessment)().Single()
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = form.C1FlexGrid
        form.DescriptionTextBox.Text = "Trip 77"
        form.UserTextComboBox.Text = "N77BW"
        ClickGrid(grid, 2, 0) : ClickGrid(grid, 3, 0) : ClickGrid(grid, 3, 3)
        grid.Row = 2 : grid.Col = 5
        grid.BeginEdit(True) : grid.EditingControl.Text = "Briefed" : grid.EndEdit()
        Assert.AreEqual("Total Score: 3", form.ScoreToolStripLabel.Text)
        Assert.AreEqual("PIC GOOD TO GO", form.ScoreStatusToolStripLabel.Text)
        Assert.AreEqual(System.Drawing.Color.Green, form.ScoreStatusToolStripLabel.ForeColor)
        form.SaveToolStripButton.PerformClick()
        Dim id As Long = form.RiskAssessment.RiskAssessmentID
        Assert.AreEqual(3, list.ListView.Items.Count)
        Assert.AreEqual(3.0, TestSupport.Scalar(config, "SELECT Score FROM RiskAssessment WHERE RiskAssessmentID=" & id))
        Assert.AreEqual("Briefed", TestSupport.Scalar(config, "SELECT Remarks FROM RiskAssessmentDetail WHERE IsChecked<>0 AND HazardRemoved=0 AND RiskAssessmentID=" & id))

        Dim elsewhere As New cRiskAssessment(config)
        elsewhere.ReadFromDatabase(id)
        elsewhere.Description = "Trip 77 (dispatch)"
        elsewhere.SaveToDatabase()
        Using answerer As New ModalAnswerer("No")
            form.DescriptionTextBox.Text = "Trip 77 (crew)"
            form.SaveToolStripMenuItem.PerformClick()
            Assert.That(answerer.Shown, Has.Some.StartsWith("Update Warning"))
        End Using
        Assert.AreEqual("Trip 77 (dispatch)", TestSupport.Scalar(config, "SELECT Description FROM RiskAssessment WHERE RiskAssessmentID=" & id))

        form.PrintToolStripButton.PerformClick()
        Dim report As String = Application.OpenForms.OfType(Of frmPrintPreview)().Single().C1PrintPreview.Document.ToString()
        StringAssert.Contains("Trip #: Trip 77 (crew) | Assessment Score : 3", report)
        StringAssert.Contains("Senior Dept. Mgt. Deviation Auth.", report)

        Using answerer As New ModalAnswerer("Yes", "No")
            form.DeleteToolStripMenuItem.PerformClick()
            Assert.AreEqual(0, TestSupport.Scalar(config, "SELECT Count(*) FROM RiskAssessment WHERE RiskAssessmentID=" & id))
            Assert.AreEqual(2, list.ListView.Items.Count)
            CloseAll()
        End Using
    End Sub

    ''' <summary>
    ''' From File > Configuration the tree shows the area's categories; the risk matrix chosen
    ''' for the area sets the scale a new criterion's weight is checked against; a new category and
    ''' criterion, the area's first bracket and the report footer are saved.
    ''' </summary>
    <Test>
    Public Sub ConfigurationEditsTheAreaItsCategoriesCriteriaAndFooter()
        Dim config As cSystemConfiguration = Nothing
        Dim list As frmRiskAssessmentList = OpenList(config)
        list.ConfigurationToolStripMenuItem.PerformClick()
        Dim form As frmRiskConfiguration = Application.OpenForms.OfType(Of frmRiskConfiguration)().Single()
        Dim area As Func(Of TreeNode) = Function() form.TreeView.Nodes(0).Nodes(0)
        Assert.AreEqual(4, area().Nodes.Count)

        Using WhenOpen(Of frmRiskMatrixChartConfiguration)(Sub(f)
                f.Scale1To10RadioButton.Checked = True
                f.OK_Button.PerformClick()
            End Sub)
            form.RiskMatrixSelectionToolStripMenuItem.PerformClick()
        End Using
        Assert.AreEqual(eRiskMatrixType.Scale_1_to_10, config(config.DefaultRiskArea))

        form.TreeView.SelectedNode = area()
        Using WhenOpen(Of frmRiskCategoryProperties)(Sub(f)
                f.NameTextBox.Text = "Ground handling"
                f.OkButton.PerformClick()
            End Sub)
            form.NewCategoryToolStripMenuItem.PerformClick()
        End Using
        form.TreeView.SelectedNode = area().Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Ground handling")
        Dim scale As String = Nothing
        Using WhenOpen(Of frmRiskCriteriaProperties)(Sub(f)
                f.DescriptionTextBox.Text = "Tug not available"
                f.WeightTextBox.Text = "7"
                scale = f.CategoryLabel.Text & " " & f.ScoreLabel.Text
                f.OkButton.PerformClick()
            End Sub)
            form.NewCriteriaToolStripMenuItem.PerformClick()
        End Using
        StringAssert.StartsWith("Category: Ground handling • A risk assessment score of 5 thru 7 is Medium Risk", scale)
        Assert.AreEqual("Tug not available", area().Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Ground handling").Nodes(0).Text)
        Assert.AreEqual(7.0, TestSupport.Scalar(config, "SELECT Weight FROM RiskCriteria WHERE Description='Tug not available'"))

        form.TreeView.SelectedNode = area()
        Using WhenOpen(Of frmRiskAreaProperties)(Sub(f)
                f.Braket1ScoreEnd.Text = "15"
                f.OkButton.PerformClick()
            End Sub)
            form.EditRiskAreaToolStripMenuItem.PerformClick()
        End Using
        Assert.AreEqual(15, TestSupport.Scalar(config, "SELECT Bracket1ScoreEnd FROM RiskArea WHERE RiskAreaID=1"))

        Using WhenOpen(Of frmDocument)(Sub(f)
                f.ContentTextBox.Text = "Reviewed by the chief pilot"
                f.SaveToolStripButton.PerformClick()
                f.Close()
            End Sub)
            form.RiskAssessmentReportFooterToolStripMenuItem.PerformClick()
        End Using
        Assert.AreEqual("Reviewed by the chief pilot", TestSupport.Scalar(config, "SELECT Content FROM Document WHERE Name='FlightRiskAssessmentReportFooter' AND ContentType='txt'"))

        Using answerer As New ModalAnswerer("Cancel")
            form.TreeView.SelectedNode = area()
            form.ViewRiskAssessmentToolStripMenuItem.PerformClick()
            form.ChangeSecurityModeToolStripMenuItem.PerformClick()
            form.UserManagerToolStripMenuItem.PerformClick()
            Assert.That(answerer.Shown, Has.Some.Contains("Flight Assessments").And.Some.StartsWith("Change Security Mode"))
            Assert.AreEqual(1, Application.OpenForms.OfType(Of frmUserManager)().Count())
            CloseAll()
        End Using
    End Sub
End Class
