''' <summary>
''' Lets the user search the risk assessments of one risk area and open a chosen result for editing.
''' The constructor stores the risk area and system configuration, and Load fills the search field
''' list, sets the date range and creates the result collection. The search button has that
''' collection query the database, and LoadListView then shows the results only if the user has read
''' rights for the area. Each row carries its assessment object in its Tag, so a double-click can
''' re-read the record and open it, or focus the form that already shows it.
''' </summary>
Public Class frmRiskAssessmentSearch

    ''' <summary>
    ''' Supplies the field labels, the default date range and the RiskAreaID that decides which
    ''' security feature is checked.
    ''' </summary>
    Private mRiskArea As cRiskArea
    ''' <summary>
    ''' Created in Load, so SearchButton_Click relies on Load having run; it holds the results that
    ''' LoadListView iterates.
    ''' </summary>
    Private mRiskAssessmentCollection As cRiskAssessmentCollection

    ''' <summary>
    ''' Passed on to the collection and to any risk assessment form opened here; also used for
    ''' permission checks and for finding open forms.
    ''' </summary>
    Private mSystemConfiguration As cSystemConfiguration

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SearchForPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SearchForPanel.Paint

    End Sub

    Private Sub frmRiskAssessmentSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '
        ' Populate the search in combo box, skipping any blanks
        '
        If Not IsNothing(mRiskArea.DescriptionLabel) Then SearchInComboBox.Items.Add(mRiskArea.DescriptionLabel)
        ' Labels that are Nothing are left out of the list, so only configured text fields appear
        ' as choices.
        If Not IsNothing(mRiskArea.UserText1Label) Then SearchInComboBox.Items.Add(mRiskArea.UserText1Label)
        If Not IsNothing(mRiskArea.UserText2Label) Then SearchInComboBox.Items.Add(mRiskArea.UserText2Label)
        If Not IsNothing(mRiskArea.UserText3Label) Then SearchInComboBox.Items.Add(mRiskArea.UserText3Label)
        If Not IsNothing(mRiskArea.UserText4Label) Then SearchInComboBox.Items.Add(mRiskArea.UserText4Label)
        ' This fixed entry is always added last, so the list is never empty and selecting index 0
        ' is always valid.
        SearchInComboBox.Items.Add("Deviation Authorization")
        SearchInComboBox.SelectedIndex = 0
        '
        ' Set the start and end dates
        '
        Dim StartDate As Date = Now
        Dim EndDate As Date = Now
        ' Both dates are seeded with the current time before the call, and the pickers show
        ' whatever values the variables hold afterwards.
        mRiskArea.AssessmentRange(StartDate, EndDate)

        StartDateTimePicker.Value = StartDate
        EndDateTimePicker.Value = EndDate

        '
        ' Create a new collection object
        '
        mRiskAssessmentCollection = New cRiskAssessmentCollection(mSystemConfiguration)

    End Sub

    Public Sub New(ByVal riskArea As cRiskArea, ByVal systemConfiguration As cSystemConfiguration)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mRiskArea = riskArea

        mSystemConfiguration = systemConfiguration

    End Sub

    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        '
        ' Search the database based on the current search criteria
        '
        mRiskAssessmentCollection.SearchDatabase(mRiskArea.RiskAreaID, SearchInComboBox.SelectedIndex, Trim(SearchForTextBox.Text), StartDateTimePicker.Value, EndDateTimePicker.Value)

        '
        ' Load the listview with the results
        '
        LoadListView()

    End Sub

    Private Sub LoadListView()

        ' Risk area 1 needs read rights on the flight feature and area 2 on the maintenance
        ' feature; any other ID, or a missing right, returns before the list is touched.
        If mRiskArea.RiskAreaID = 1 Then
            If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskAssessment, cSystemUser.Rights.Read) Then Exit Sub
        ElseIf mRiskArea.RiskAreaID = 2 Then
            If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskAssessment, cSystemUser.Rights.Read) Then Exit Sub
        Else
            '
            ' Risk area was not recognized so exit
            '
            Exit Sub
        End If

        '
        ' Empty the listview
        '
        ListView.Clear()

        '
        ' Set up the listview
        '
        ListView.Columns.Add(SearchInComboBox.Text, 220)
        ListView.Columns.Add(mRiskArea.UserDate1Label, 80)
        ListView.Columns.Add(mRiskArea.UserText1Label, 100)
        ' This condition must match the one used when the sub-items are added; if the label is
        ' empty, both the column and its sub-item are skipped, and each row keeps 6 cells instead
        ' of 7.
        If mRiskArea.UserText2Label <> "" Then
            ListView.Columns.Add(mRiskArea.UserText2Label, 100)
        End If
        ' The score column is right-aligned, so the numbers line up.
        Dim ColumnHeader As ColumnHeader = ListView.Columns.Add("Score", 75)
        ColumnHeader.TextAlign = HorizontalAlignment.Right
        ListView.Columns.Add("Last Updated", 160)
        ListView.Columns.Add("Last Updated By", 160)

        '
        ' Load the first column of information
        '
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try
            For Each RiskAssessment As cRiskAssessment In mRiskAssessmentCollection
                Dim ListItem As ListViewItem
                If SearchInComboBox.SelectedIndex = cRiskAssessmentCollection.eSearchIn.Description Then
                    ListItem = ListView.Items.Add(RiskAssessment.Description)
                ElseIf SearchInComboBox.SelectedIndex = cRiskAssessmentCollection.eSearchIn.UserText1 Then
                    ListItem = ListView.Items.Add(RiskAssessment.UserText1)
                ElseIf SearchInComboBox.SelectedIndex = cRiskAssessmentCollection.eSearchIn.UserText2 Then
                    ListItem = ListView.Items.Add(RiskAssessment.UserText2)
                ElseIf SearchInComboBox.SelectedIndex = cRiskAssessmentCollection.eSearchIn.UserText3 Then
                    ListItem = ListView.Items.Add(RiskAssessment.UserText3)
                ElseIf SearchInComboBox.SelectedIndex = cRiskAssessmentCollection.eSearchIn.UserText4 Then
                    ListItem = ListView.Items.Add(RiskAssessment.UserText4)
                ElseIf SearchInComboBox.SelectedIndex = cRiskAssessmentCollection.eSearchIn.DeviationAuthorization Then
                    ListItem = ListView.Items.Add(RiskAssessment.DeviationAuthorization)
                Else
                    '
                    ' Shouldn't get here
                    '
                End If
                ' The row keeps a reference to its assessment object, which the double-click
                ' handler reads back.
                ListItem.Tag = RiskAssessment

                Dim ListSubItem As ListViewItem.ListViewSubItem

                ' The date is shown as a two-digit day, a short month name and a four-digit year,
                ' for example 05-Mar followed by the year.
                ListSubItem = ListItem.SubItems.Add(Format(RiskAssessment.UserDate1, "dd-MMM-yyyy"))
                ListSubItem = ListItem.SubItems.Add(RiskAssessment.UserText1)
                If mRiskArea.UserText2Label <> "" Then
                    ListSubItem = ListItem.SubItems.Add(RiskAssessment.UserText2)
                End If
                ListSubItem = ListItem.SubItems.Add(RiskAssessment.Score)
                ListSubItem = ListItem.SubItems.Add(RiskAssessment.LastUpdated)
                ListSubItem = ListItem.SubItems.Add(RiskAssessment.LastUpdatedBy)
            Next

        Catch ex As Exception
            ' Errors are shown and not rethrown, so the wait cursor is still reset below and the
            ' rows added before the failure stay in the list.
            MsgBox(ex.Message)
        End Try

        System.Windows.Forms.Cursor.Current = Cursors.Default

        SetupSecurity()

    End Sub

    Private Sub SetupSecurity()

        '
        ' Disable/Enable any security sensitive controls here
        '

    End Sub

    Private Sub ListView_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView.MouseDoubleClick

        Try
            '
            ' Get the selected item
            '
            Dim RiskAssessment As cRiskAssessment
            ' If no row is selected, indexing the selection throws, and the Catch below shows the
            ' message.
            RiskAssessment = ListView.SelectedItems(0).Tag

            '
            ' Re-read the record in case it was updated since the search was done
            '
            RiskAssessment.ReadFromDatabase(RiskAssessment.RiskAssessmentID)

            '
            ' Open the object in a risk assessment form
            '
            OpenRiskAssessment(RiskAssessment)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub OpenRiskAssessment(ByVal RiskAssessment As cRiskAssessment)

        '
        ' Check whether the risk assessment is already open
        '
        Dim MyFlag As Boolean = False
        ' Only open risk assessment forms with the same RiskAssessmentID count as a match, so the
        ' same record is never opened twice from here.
        For Each SimpleForm As Form In mSystemConfiguration.Forms
            If TypeOf SimpleForm Is frmRiskAssessment Then
                Dim RiskAssessmentForm As frmRiskAssessment = CType(SimpleForm, frmRiskAssessment)
                If RiskAssessmentForm.RiskAssessment.RiskAssessmentID = RiskAssessment.RiskAssessmentID Then
                    RiskAssessmentForm.Focus()
                    Exit Sub
                End If
            End If
        Next

        '
        ' Open the risk assessment in a new form
        '
        Dim NewRiskAssessmentForm As New frmRiskAssessment(RiskAssessment, mSystemConfiguration)
        ' Show opens the form without making it modal, so the search window stays usable.
        NewRiskAssessmentForm.Show()

    End Sub

End Class
