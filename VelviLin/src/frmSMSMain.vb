' Runs the main window of the safety tracking program: it takes a shared configuration object in
' its constructor, borrows that object's open database connection, and disables menus and controls
' the current user may not use. Data flows as a cascade: the area list is filled first, selecting
' an area refills the category list, and selecting a category refills both the yearly summary and
' the event list. Each list carries an artificial "(All)" entry with ID -2, which the query
' builders read as "add no filter". The edit, new, delete and configuration dialogs are modal, and
' after most of them close the affected lists are reloaded from the database.
Imports VelviLin.cSystemConfiguration
Imports VelviLin.modDAODatabase
Public Class frmSMSMain
    ''' <summary>
    ''' Replaced in the constructor by the configuration's connection, so every recordset and entity
    ''' object created here shares that one connection.
    ''' </summary>
    Dim dbConnection As New ADODB.Connection         'connection for the database
    ''' <summary>
    ''' Bound as the DataSource of AreaListBox; after each load its first item is the "(All)" entry
    ''' with ID -2, followed by the active areas sorted by name.
    ''' </summary>
    Dim mAreaCollection As New cSafetyAreaCollection
    ''' <summary>
    ''' Bound to SubcategoryListBox and rebuilt on every area change; like the area collection, it
    ''' starts with an "(All)" entry with ID -2.
    ''' </summary>
    Dim mAreaSubcategoryCollection As New cAreaCategoryCollection
    ''' <summary>
    ''' Assigned only in the constructor; the Load handler and every rights check read it, so the
    ''' form must be built through New(SystemConfig).
    ''' </summary>
    Dim mSystemConfig As cSystemConfiguration


    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The title, security and list loading happen here rather than in the constructor, so the
    ''' designer controls exist and the configuration is already set.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sParameters() As String
        Dim sMessage As String
        sParameters = System.Environment.GetCommandLineArgs()
        ' GetCommandLineArgs puts the program path at index 0, so an upper bound of 1 means
        ' exactly one extra argument: "prog.exe data.mdb" gives bounds 0..1 and shows the data
        ' file name, while no argument or two arguments fall to the shorter title.
        If sParameters.GetUpperBound(0) = 1 Then
            'we have more then just the program called, see if we have a file name
            Text = mSystemConfig.Licensee & "  " & My.Application.Info.Title & "   " & UCase(mSystemConfig.DataFileName)
        Else
            Text = mSystemConfig.Licensee & "  " & My.Application.Info.Title
        End If
        ' Security is applied before the areas are loaded, and every loader checks the same rights
        ' again, so a user without read rights gets empty lists, not just disabled ones.
        SetupSecurity()
        LoadAreaListBox()
        ' The pop-up is due whenever the stored date is at or before now; only an OK result moves
        ' the date one day ahead, so closing the dialog any other way shows the message again at
        ' the next start.
        If mSystemConfig.StartupPopUpDate <= Now Then
            Dim bw As New cSSTWeb(mSystemConfig)
            sMessage = bw.StartUpPopUp
            ' An empty message from the web call means nothing is shown and the stored date stays
            ' unchanged.
            If sMessage <> "" Then
                Dim f As New frmWeb(sMessage, "")
                f.TopMost = True
                Dim Result As System.Windows.Forms.DialogResult
                Result = f.ShowDialog()
                If Result = Windows.Forms.DialogResult.OK Then
                    mSystemConfig.StartupPopUpDate = Now.AddDays(1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each SystemUser call takes a feature and a right and returns True when the user holds that
    ''' right. This routine only ever disables controls and never enables them, so any control it
    ''' skips keeps the state set in the designer.
    ''' </summary>
    Private Sub SetupSecurity()
        'based upon the current users rights we need to disable or enable controls
        'set the enabled status of the menu items and buttons

        'Configuration menu items
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.Configuration, cSystemUser.Rights.Write) Then
            Me.SelectRiskHazardChartToolStripMenuItem.Enabled = False
            Me.SelectDataFileToolStripMenuItem.Enabled = False
        End If

        'Configuration for user management
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Read) Then
            Me.UserManagementToolStripMenuItem.Enabled = False
        End If
        ' Changing the security mode needs the Full right, while opening user management needs
        ' only Read.
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Full) Then
            Me.ChangeSecurityModeToolStripMenuItem.Enabled = False
        End If

       
        'configuration for safety events
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.SafetyEvent, cSystemUser.Rights.Read) Then
            Me.ExportSummaryToExcelToolStripMenuItem.Enabled = False
            Me.ExportEventsToExcelToolStripMenuItem.Enabled = False
            Me.EditEventToolStripMenuItem.Enabled = False
            Me.EditEventToolStripMenuItem1.Enabled = False
        End If
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.SafetyEvent, cSystemUser.Rights.Write) Then
            Me.NewEventButton.Enabled = False
            Me.NewEventToolStripMenuItem.Enabled = False
            Me.NewEventToolStripMenuItem1.Enabled = False
        End If
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.SafetyEvent, cSystemUser.Rights.Delete) Then
            Me.DeleteEventToolStripMenuItem.Enabled = False
            Me.DeleteEventToolStripMenuItem1.Enabled = False
        End If

        'configuration for areas
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.SafetyArea, cSystemUser.Rights.Write) Then
            Me.AreasToolStripMenuItem.Enabled = False
        End If
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.SafetyCategory, cSystemUser.Rights.Write) Then
            Me.CategoriesToolStripMenuItem.Enabled = False
        End If
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.SafetyAreaCategoryLink, cSystemUser.Rights.Write) Then
            Me.AreasAndCategoriesToolStripMenuItem.Enabled = False
        End If

        ' DropDead is compared with UTC time, not local time; once that moment has passed, the
        ' data views and most menus are switched off whatever rights the user holds.
        If mSystemConfig.DropDead <= DateTime.UtcNow Then
            'License keys supercede security limitations
            Me.AreaListBox.Enabled = False
            Me.SubcategoryListBox.Enabled = False
            Me.SummaryListView.Enabled = False
            Me.EventsListView.Enabled = False
            Me.NewEventButton.Enabled = False
            Me.NewEventToolStripMenuItem.Enabled = False
            Me.ExportSummaryToExcelToolStripMenuItem.Enabled = False
            Me.ExportEventsToExcelToolStripMenuItem.Enabled = False
            Me.CategoriesToolStripMenuItem.Enabled = False
            Me.AreasToolStripMenuItem.Enabled = False
            Me.AreasAndCategoriesToolStripMenuItem.Enabled = False
            Me.SelectRiskHazardChartToolStripMenuItem.Enabled = False
            Me.SelectDataFileToolStripMenuItem.Enabled = False
            Me.ChangeSecurityModeToolStripMenuItem.Enabled = False
            Me.UserManagementToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A failure to close the connection is only shown in a message box, so the call that creates
    ''' the file at StartupPath\SMS.mdb runs either way.
    ''' </summary>
    Private Sub GenerateNewDataFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'this routine is for debug time only. It generates a brand new file
        Dim sFileName As String
        sFileName = Application.StartupPath & "\SMS.mdb"
        Try
            dbConnection.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        CreateDatabaseX(sFileName, True, mSystemConfig)
    End Sub

    ''' <summary>
    ''' When the user lacks area read rights, this routine returns before touching the collection or
    ''' the binding, so the list keeps its previous contents, which are empty on the first load, and
    ''' nothing cascades to the other lists.
    ''' </summary>
    Private Sub LoadAreaListBox()
        'this method simply pulls the AreaListBox contents and fills the list box
        Dim rs As New ADODB.Recordset
        Dim Area As cSafetyArea
        Dim ATemp As cSafetyArea

        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.SafetyArea, cSystemUser.Rights.Read) Then
            Exit Sub ' the user has no rights to view the data so we are done
        End If
        Area = New cSafetyArea(dbConnection)
        'frist, we add an artificial item for ALL areas
        mAreaCollection.Clear()
        Area.Name = "(All)"
        Area.SafetyAreaID = -2 'zeros and ones in auto numbers are automatically valid, we will use -2 to indicate that we have a artifical ALL record choice
        mAreaCollection.Clear()
        mAreaCollection.AddUnique(Area)

        ' Only areas not flagged Inactive are listed, in name order, after the "(All)" entry that
        ' was added first.
        rs.Open("SELECT * FROM SafetyArea Where Inactive=False ORDER BY Name", dbConnection)

        Do Until rs.EOF
            ATemp = New cSafetyArea(dbConnection)
            ' The ID and name are copied from each row into a new cSafetyArea that shares the
            ' form's connection; the recordset is closed once the loop ends.
            ATemp.SafetyAreaID = rs.Fields("SafetyAreaID").Value
            ATemp.Name = rs.Fields("Name").Value
            mAreaCollection.AddUnique(ATemp)
            rs.MoveNext()
        Loop
        rs.Close()
        rs = Nothing  'clean up

        ' Rebinding selects the binding's position, refreshed to lie within the new list (the first
        ' item on the first load), and raises SelectedIndexChanged, which reloads the categories
        ' and, through them, the summary and events.
        AreaListBox.DataSource = Nothing 'force a full refresh
        CType(AreaListBox.BindingContext(mAreaCollection), CurrencyManager).Refresh()
        AreaListBox.DataSource = mAreaCollection

    End Sub


    ''' <summary>
    ''' Unlike the area loader, this routine runs again on every area selection, so the collection
    ''' is rebuilt from scratch each time.
    ''' </summary>
    Private Sub LoadSubcategoryListBox(ByRef Area As cSafetyArea)
        'this method simply pulls the Category list based on the Area and fills the list box
        Dim rs As New ADODB.Recordset
        Dim Category As cSafetyCategory
        Dim CTemp As cSafetyCategory
        Dim sSQL As String
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.SafetyCategory, cSystemUser.Rights.Read) Then
            Exit Sub ' the user has no rights to view the data so we are done
        End If
        Category = New cSafetyCategory(dbConnection)
        'frist, we add an artificial item for ALL categories
        mAreaSubcategoryCollection.Clear()
        Category.Name = "(All)"
        Category.SafetyCategoryID = -2 'zeros and ones in auto numbers are automatically valid, we will use -2 to indicate that we have a artifical ALL record choice
        mAreaSubcategoryCollection.Clear()
        mAreaSubcategoryCollection.AddUnique(Category)

        ' With no area selected, the collection holds only "(All)", but the routine returns before
        ' the rebind step, so the list box is not refreshed and no selection change is raised from
        ' here.
        If IsNothing(Area) Then
            Exit Sub
        End If
        'here is the heart of the beast, is this a Category that has a direct link to the Area??
        If Area.SafetyAreaID = -2 Then
            sSQL = "SELECT * FROM SafetyCategory WHERE SafetyCategory.Inactive=False ORDER BY Name"
        Else

            sSQL = "SELECT * FROM SafetyCategory, SafetyAreaCategoryXRef " & vbCr
            sSQL = sSQL & "WHERE SafetyCategory.SafetyCategoryID=SafetyAreaCategoryXRef.SafetyCategoryID" & vbCr
            sSQL = sSQL & "AND SafetyAreaCategoryXref.SafetyAreaID=" & CStr(Area.SafetyAreaID) & vbCr
            sSQL = sSQL & "AND SafetyCategory.Inactive=False" & vbCr
            sSQL = sSQL & "ORDER BY Name" & vbCr
        End If
        rs.Open(sSQL, dbConnection)

        Do Until rs.EOF
            CTemp = New cSafetyCategory(dbConnection)
            CTemp.SafetyCategoryID = rs.Fields("SafetyCategoryID").Value
            CTemp.Name = rs.Fields("Name").Value
            mAreaSubcategoryCollection.Add(CTemp)
            rs.MoveNext()
        Loop
        rs.Close()
        rs = Nothing  'clean up

        ' Rebinding raises SelectedIndexChanged on this list box, which reloads the summary and
        ' the events for the new selection.
        SubcategoryListBox.DataSource = Nothing 'force a full refresh
        CType(SubcategoryListBox.BindingContext(mAreaSubcategoryCollection), CurrencyManager).Refresh()
        SubcategoryListBox.DataSource = mAreaSubcategoryCollection


    End Sub

    ''' <summary>
    ''' The selected category is passed in, but the area is read from AreaListBox at call time, so
    ''' both lists must already be loaded before this runs.
    ''' </summary>
    Private Sub LoadEventsListView(ByVal Category As cSafetyCategory)
        Dim rs As New ADODB.Recordset
        Dim SubItemT As ListViewItem.ListViewSubItem
        Dim ex As Exception
        Dim NewListViewItem As ListViewItem

        Dim Area As cSafetyArea
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.SafetyEvent, cSystemUser.Rights.Read) Then
            Exit Sub ' the user has no rights to view the data so we are done
        End If
        ' ListView.Clear removes the columns as well as the rows, which is why the seven columns
        ' are added again on every call.
        EventsListView.Clear()
        If IsNothing(Category) Then
            Exit Sub
        End If
        Area = AreaListBox.SelectedItem
        EventsListView.Columns.Add("Date of Event", 70)
        EventsListView.Columns.Add("Area", 90)
        EventsListView.Columns.Add("Category", 90)
        EventsListView.Columns.Add("Reported By", 90)
        EventsListView.Columns.Add("Closed", 70)
        EventsListView.Columns.Add("Last Updated", 140)
        EventsListView.Columns.Add("Last Updated By", 140)

        Dim sSQL As String
        sSQL = "SELECT SafetyArea.name as Area, SafetyCategory.Name as Category, DateOfEvent, ReportedByName, EventClosed, LastUpdated, LastUpdatedBy, SafetyEventID" & vbCr
        sSQL &= "FROM SafetyEvent, SafetyCategory, SafetyArea" & vbCr
        sSQL &= "WHERE SafetyEvent.SafetyCategoryID=SafetyCategory.SafetyCategoryID" & vbCr
        sSQL &= "AND SafetyEvent.SafetyAreaID=SafetyArea.SafetyAreaID" & vbCr
        If Not IsNothing(Category) Then
            ' Each ID of -2 skips its filter. For example, category 3 with area -2 adds only "AND
            ' SafetyEvent.SafetyCategoryID=3", listing category 3 events from every area.
            If Category.SafetyCategoryID <> -2 Then
                sSQL &= "AND SafetyEvent.SafetyCategoryID=" & Category.SafetyCategoryID & vbCr
            End If
        End If
        If Area.SafetyAreaID <> -2 Then
            sSQL &= "AND SafetyEvent.SafetyAreaID=" & Area.SafetyAreaID & vbCr
        End If
        ' Sorting on EventClosed first keeps events with the same closed value together, with the
        ' newest first inside each group.
        sSQL &= "ORDER BY SafetyEvent.EventClosed, SafetyEvent.DateOfEvent DESC" & vbCr
        Try
            rs.Open(sSQL, dbConnection)
        Catch ex
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Do Until rs.EOF
            NewListViewItem = New ListViewItem
            NewListViewItem.Text = Format(rs.Fields("DateOfEvent").Value, "dd-MMM-yyyy")
            ' The Tag holds the event ID; the edit and delete handlers read it back with CLng to
            ' fetch the full event.
            NewListViewItem.Tag = rs.Fields("SafetyEventID").Value
            SubItemT = NewListViewItem.SubItems.Add(rs.Fields("Area").Value)
            SubItemT = NewListViewItem.SubItems.Add(rs.Fields("Category").Value)
            ' Null database values become placeholder text, since a null cannot be added as a
            ' subitem; a missing closed value is shown as "(open)".
            If Not IsDBNull(rs.Fields("ReportedByName").Value) Then
                SubItemT = NewListViewItem.SubItems.Add(rs.Fields("ReportedByName").Value)
            Else
                SubItemT = NewListViewItem.SubItems.Add("(not recorded)")
            End If
            If Not IsDBNull(rs.Fields("EventClosed").Value) Then
                SubItemT = NewListViewItem.SubItems.Add(rs.Fields("EventClosed").Value)
            Else
                SubItemT = NewListViewItem.SubItems.Add("(open)")
            End If
            SubItemT = NewListViewItem.SubItems.Add(rs.Fields("LastUpdated").Value)
            SubItemT = NewListViewItem.SubItems.Add(rs.Fields("LastUpdatedBy").Value)
            Me.EventsListView.Items.Add(NewListViewItem)
            rs.MoveNext()
        Loop
        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' Counts events per category name and per year. Access's Format([DateOfEvent],'yyyy') turns
    ''' each date into a year string, so grouping and sorting happen on that text.
    ''' </summary>
    Private Sub LoadSummaryListView()
        Dim rs As New ADODB.Recordset
        Dim SubItemT As ListViewItem.ListViewSubItem
        Dim Area As cSafetyArea
        Dim Category As cSafetyCategory
        Dim NewListViewItem As ListViewItem
        Dim sSQL As String
        Dim ex As Exception

        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.SafetyEvent, cSystemUser.Rights.Read) Then
            Exit Sub ' the user has no rights to view the data so we are done
        End If
        Area = AreaListBox.SelectedItem
        Category = SubcategoryListBox.SelectedItem
        SummaryListView.Clear()
        SummaryListView.Columns.Add("Category", 95)
        SummaryListView.Columns.Add("Year", 75)
        SummaryListView.Columns.Add("Count", 70)

        sSQL = "SELECT SafetyCategory.Name, Format([DateOfEvent],'yyyy') AS Year, Count(SafetyEvent.SafetyEventID) AS CountOfEventID" & vbCr
        sSQL &= "FROM SafetyCategory, SafetyEvent" & vbCr
        sSQL &= "WHERE SafetyCategory.SafetyCategoryid=SafetyEvent.SafetyCategoryID" & vbCr
        ' A missing category, or the "(All)" entry, adds no category filter; category -2 with area
        ' 5 yields one row per category and year, counting only the events in area 5.
        If Not IsNothing(Category) Then
            If Category.SafetyCategoryID <> -2 Then
                sSQL &= "AND SafetyEvent.SafetyCategoryID=" & CStr(Category.SafetyCategoryID) & vbCr
            End If
        End If
        If Area.SafetyAreaID <> -2 Then
            sSQL &= "AND SafetyEvent.SafetyAreaID=" & CStr(Area.SafetyAreaID) & vbCr
        End If
        sSQL &= "GROUP BY SafetyCategory.Name, Format([DateOfEvent],'yyyy')" & vbCr
        sSQL &= "ORDER BY SafetyCategory.Name, Format([DateOfEvent],'yyyy')" & vbCr
        Try
            rs.Open(sSQL, dbConnection)
        Catch ex
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Do Until rs.EOF
            NewListViewItem = New ListViewItem
            NewListViewItem.Text = rs.Fields("Name").Value
            ' The year and count cells come straight from the query's Year and CountOfEventID
            ' aliases, in the column order added above.
            SubItemT = NewListViewItem.SubItems.Add(rs.Fields("Year").Value)
            SubItemT = NewListViewItem.SubItems.Add(rs.Fields("CountOfEventID").Value)
            SummaryListView.Items.Add(NewListViewItem)
            rs.MoveNext()
        Loop
        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' Passing the selected area reloads the categories; their rebind then cascades on to the
    ''' summary and events.
    ''' </summary>
    Private Sub AreaListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreaListBox.SelectedIndexChanged
        LoadSubcategoryListBox(AreaListBox.SelectedItem)
    End Sub

    ''' <summary>
    ''' Both loaders read the current selections themselves. The summary is loaded first, then the
    ''' events, both for the same category.
    ''' </summary>
    Private Sub SubcategoryListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubcategoryListBox.SelectedIndexChanged
        LoadSummaryListView()
        LoadEventsListView(SubcategoryListBox.SelectedItem)

    End Sub


    ''' <summary>
    ''' After the area dialog closes, the form waits one second while DoEvents keeps the window
    ''' painting and handling messages, then reloads the areas. That rebind resets the selection and
    ''' cascades to the categories and events.
    ''' </summary>
    Private Sub AreasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreasToolStripMenuItem.Click
        Dim f As New frmAreaList(mSystemConfig)
        f.ShowDialog()
        ' Give access time for database to react to recent changes
        Dim dtWaitUntil As Date
        'there is a delay in returning the data from access... So we will wait for a short period of time here
        Me.Cursor = Cursors.WaitCursor
        ' DateAdd sets the deadline one second after the current time; the loop then spins until
        ' Now passes it.
        dtWaitUntil = DateAdd(DateInterval.Second, 1, Now)
        Do While dtWaitUntil > Now
            Application.DoEvents()
        Loop
        LoadAreaListBox()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same one-second wait as the area dialog, but only the category list for the currently
    ''' selected area is reloaded.
    ''' </summary>
    Private Sub CategoriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoriesToolStripMenuItem.Click
        Dim f As New frmCategoryList(mSystemConfig)
        f.ShowDialog()
        ' Give access time for database to react to recent changes
        Dim dtWaitUntil As Date
        'there is a delay in returning the data from access... So we will wait for a short period of time here
        Me.Cursor = Cursors.WaitCursor
        dtWaitUntil = DateAdd(DateInterval.Second, 1, Now)
        Do While dtWaitUntil > Now
            Application.DoEvents()
        Loop
        LoadSubcategoryListBox(AreaListBox.SelectedItem)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim f As New AboutBox(mSystemConfig)
        f.ShowDialog()
    End Sub


    ''' <summary>
    ''' The rights check is repeated here because the double-click still reaches this handler when
    ''' the menu items are disabled. SelectedItems(0) must exist, so callers that are not
    ''' double-clicks check the selection count first.
    ''' </summary>
    Private Sub EventsListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EventsListView.DoubleClick
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.SafetyEvent, cSystemUser.Rights.Read) Then
            Exit Sub ' the user has no rights to view the data so we are done
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim f As New frmSafetyEventProperties(mSystemConfig)
        Dim SE As New cSafetyEvent(dbConnection)
        ' The event is read by the ID stored in the row's Tag, then handed to the dialog, which
        ' opens as a modal child of this form.
        SE.ReadFromDatabase(CLng(EventsListView.SelectedItems(0).Tag))
        f.LoadEvent(SE)
        ' The wait cursor covers only the database read and the reload after the dialog; the
        ' normal cursor is shown while the user works in the dialog.
        Me.Cursor = Cursors.Default
        f.ShowDialog(Me)
        Me.Cursor = Cursors.WaitCursor
        ' The lists are reloaded after the dialog closes, whatever the dialog result.
        LoadSummaryListView()
        LoadEventsListView(SubcategoryListBox.SelectedItem)
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Reloading the areas rebinds the list and already cascades to the categories; the explicit
    ''' second call loads the categories again for whatever area is selected after the rebind.
    ''' </summary>
    Private Sub AreasAndCategoriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreasAndCategoriesToolStripMenuItem.Click
        Dim theForm As New frmAreaCategoryLink(mSystemConfig)
        theForm.ShowDialog()
        LoadAreaListBox()
        LoadSubcategoryListBox(AreaListBox.SelectedItem)
    End Sub

    ''' <summary>
    ''' Reloads the areas and, through the rebind, everything beneath them.
    ''' </summary>
    Private Sub RefreshAreaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadAreaListBox()
    End Sub

    ''' <summary>
    ''' Reloads only the categories for the area currently selected.
    ''' </summary>
    Private Sub RefreshCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadSubcategoryListBox(AreaListBox.SelectedItem)
    End Sub

    ''' <summary>
    ''' Passes the summary list view and a caption to ListViewToExcel, so the export reflects
    ''' whatever rows and columns are currently shown.
    ''' </summary>
    Private Sub ExportSummaryToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportSummaryToExcelToolStripMenuItem.Click
        ListViewToExcel(SummaryListView, "SMS Stats")
    End Sub

    Private Sub ExportEventsToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportEventsToExcelToolStripMenuItem.Click
        ListViewToExcel(EventsListView, "Event Summary")
    End Sub


    ''' <summary>
    ''' Designer controls are created first; the configuration and its connection are stored next,
    ''' and the Load handler depends on both being set.
    ''' </summary>
    Public Sub New(ByVal SystemConfig As cSystemConfiguration)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mSystemConfig = SystemConfig
        dbConnection = mSystemConfig.DatabaseConnection
    End Sub

    Private Sub EditLicenseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditLicenseToolStripMenuItem.Click
        Dim f As New frmLicense(mSystemConfig, False)
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' A fresh cSafetyEvent is read with ID -1 before the properties dialog opens. Afterward the
    ''' summary and events reload whatever the dialog result was.
    ''' </summary>
    Private Sub NewEventToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewEventToolStripMenuItem.Click
        'clone of new event toolstripbutton click
        Dim bc As New frmSafetyEventProperties(mSystemConfig)
        Dim SE As New cSafetyEvent(dbConnection)
        SE.ReadFromDatabase(-1)
        bc.LoadEvent(SE)
        bc.ShowDialog(Me)
        LoadSummaryListView()
        LoadEventsListView(SubcategoryListBox.SelectedItem)
    End Sub

    ''' <summary>
    ''' The toolbar button and the context menu item forward here, so all three entry points share
    ''' one behavior, and SetupSecurity disables all three together.
    ''' </summary>
    Private Sub NewEventButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewEventButton.Click
        NewEventToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub NewEventToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewEventToolStripMenuItem1.Click
        NewEventToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The selection guard protects SelectedItems(0) in the double-click handler, which would fail
    ''' on an empty selection.
    ''' </summary>
    Private Sub EditEventToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditEventToolStripMenuItem.Click
        If EventsListView.SelectedIndices.Count > 0 Then
            EventsListView_DoubleClick(sender, e)
        End If
    End Sub

    Private Sub EditEventToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditEventToolStripMenuItem1.Click
        EditEventToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub DeleteEventToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteEventToolStripMenuItem.Click
        ' With no row selected, nothing is read or deleted and the lists stay as they are.
        If EventsListView.SelectedIndices.Count > 0 Then
            Dim SE As New cSafetyEvent(dbConnection)
            ' The event is read by its ID before the delete call, and the lists are reloaded
            ' afterwards.
            SE.ReadFromDatabase(CLng(EventsListView.SelectedItems(0).Tag))
            SE.DeleteFromDatabase()
            LoadSummaryListView()
            LoadEventsListView(SubcategoryListBox.SelectedItem)
        End If
    End Sub

    Private Sub DeleteEventToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteEventToolStripMenuItem1.Click
        DeleteEventToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub TestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    ''' <summary>
    ''' The dialog opens on the current data file, and RestoreDirectory returns the working
    ''' directory to its earlier value afterward.
    ''' </summary>
    Private Sub SelectDataFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectDataFileToolStripMenuItem.Click
        Dim dlg As New OpenFileDialog()
        dlg.DefaultExt = ".mdb"
        dlg.Filter = "Data file (*.mdb)|*.mdb"
        dlg.FilterIndex = 1
        dlg.Title = "Data file"
        dlg.FileName = mSystemConfig.DataFileName
        dlg.RestoreDirectory = True

        ' The new name is stored only after both an OK in the file dialog and a Yes in the
        ' confirmation; this handler itself does not reconnect or reload the lists.
        If dlg.ShowDialog() = DialogResult.OK Then
            If MsgBox("Are you sure you want to change data files?", MsgBoxStyle.YesNo) = Microsoft.VisualBasic.MsgBoxResult.Yes Then
                mSystemConfig.DataFileName = dlg.FileName
            End If
        End If
    End Sub

    Private Sub SelectRiskHazardChartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectRiskHazardChartToolStripMenuItem.Click
        Dim f As New frmRiskHazardSelection(mSystemConfig)
        f.ShowDialog()
    End Sub

    Private Sub ChangeSecurityModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeSecurityModeToolStripMenuItem.Click
        Dim f As New frmChangeSecurityMode(mSystemConfig)
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the user manager without blocking, so this form stays usable and the lists are not
    ''' reloaded when it closes.
    ''' </summary>
    Private Sub SecurityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As New frmUserManager(mSystemConfig)
        f.Show()

    End Sub

    ''' <summary>
    ''' Like the handler above, this uses Show rather than ShowDialog, so each click opens another
    ''' user manager window.
    ''' </summary>
    Private Sub UserManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserManagementToolStripMenuItem.Click
        Dim f As New frmUserManager(mSystemConfig)
        f.Show()
    End Sub
End Class
