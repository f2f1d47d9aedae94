''' <summary>
''' Main window that shows audit areas, the categories for the chosen area, a yearly count of audits
''' per category and the matching audit rows, all read through the database connection held by the
''' shared system configuration. Control runs as a cascade: loading fills the area list, an area
''' selection rebuilds the category list, and that rebuild calls the category selection handler,
''' which refills the summary and audit lists. The area list and the category list each start with a
''' synthetic "(All)" entry whose ID is -2, and the queries drop that ID filter when they see -2. At
''' load, controls are disabled according to the user's rights per feature, and most of them are
''' disabled once the DropDead date has passed; the other handlers open editor forms, delete audits
''' or export list views.
''' </summary>
Public Class frmIEPMain

    ''' <summary>
    ''' Replaced in the constructor by the configuration's connection, so every record object,
    ''' collection and recordset built on this form shares that one connection.
    ''' </summary>
    Dim dbConnection As New ADODB.Connection
    ''' <summary>
    ''' Becomes the AreaListBox data source on the first load; later loads refill this same instance
    ''' instead of binding a new one, so the binding is kept.
    ''' </summary>
    Private mAreaCollection As New cIEPAreaCollection
    ''' <summary>
    ''' Supplies the rights checks, licensee, dates and data file name, and is passed on to every
    ''' child form this window opens.
    ''' </summary>
    Private mSystemConfig As cSystemConfiguration


    Public Sub New(ByVal SystemConfig As cSystemConfiguration)

        ' This call is required by the Windows Form Designer.
		InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
		mSystemConfig = SystemConfig
		' Taken before Load runs, because Load fills the lists through this connection.
		dbConnection = mSystemConfig.DatabaseConnection
    End Sub


    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

	Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.Text = mSystemConfig.Licensee + "  " + My.Application.Info.Title


		' Controls are restricted before the lists are filled; binding the area list can raise its
		' selection event and start the category, summary and audit cascade.
		SetupSecurity()

		'load the form
		LoadAreaListBox()
        ' The popup appears only once the stored date has been reached; the date is compared with
        ' local time here.
        If mSystemConfig.StartupPopUpDate <= Now Then
            Dim mSSTWeb As New cSSTWeb(mSystemConfig)
            Dim m As String = mSSTWeb.StartUpPopUp
            ' An empty string means there is no popup to show.
            If m <> "" Then
                Dim WebFORM As New frmWeb(m, "")
                WebFORM.TopMost = True
                Dim Result As DialogResult = WebFORM.ShowDialog(Me)
                ' Only OK moves the date a day ahead; closing the dialog any other way leaves the
                ' date as it was, so the popup shows again at the next start.
                If Result = Windows.Forms.DialogResult.OK Then
                    'remind user in one day
                    mSystemConfig.StartupPopUpDate = Now.AddDays(1)
                End If
            End If
        End If
    End Sub

	''' <summary>
	''' Each check only disables; nothing here re-enables a control, so anything not disabled keeps
	''' its designer state. For example, a user with Read but not Write on IEPAudit can still edit
	''' and export audits but cannot create audits or import configuration.
	''' </summary>
	Private Sub SetupSecurity()
		If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.Configuration, cSystemUser.Rights.Write) Then
			Me.SelectRiskHazardChartToolStripMenuItem.Enabled = False
			Me.SelectDataFileToolStripMenuItem.Enabled = False
		End If
		If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Read) Then
			Me.UserManagementToolStripMenuItem.Enabled = False
		End If
		If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Full) Then
			Me.ChangeSecurityModeToolStripMenuItem.Enabled = False
		End If
		If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.IEPAudit, cSystemUser.Rights.Read) Then
			Me.ExportSummaryToExcelToolStripMenuItem.Enabled = False
			Me.ExportAuditsToExcelToolStripMenuItem.Enabled = False
			Me.EditAuditToolStripMenuItem.Enabled = False
            Me.EditAuditToolStripMenuItem1.Enabled = False
            Me.ExportConfigurationToFileToolStripMenuItem.Enabled = False
        End If
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.IEPAudit, cSystemUser.Rights.Write) Then
            Me.NewAuditButton.Enabled = False
            Me.NewAuditToolStripMenuItem.Enabled = False
            Me.NewAuditToolStripMenuItem1.Enabled = False
            Me.ImportConfigurationFromFileToolStripMenuItem.Enabled = False

        End If
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.IEPAudit, cSystemUser.Rights.Delete) Then
            Me.DeleteAuditToolStripMenuItem.Enabled = False
            Me.DeleteAuditToolStripMenuItem1.Enabled = False
        End If
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.IEPArea, cSystemUser.Rights.Write) Then
            Me.AreasToolStripMenuItem.Enabled = False
        End If
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.IEPCategory, cSystemUser.Rights.Write) Then
            Me.CategoriesToolStripMenuItem.Enabled = False
        End If
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.IEPAreaCategoryLink, cSystemUser.Rights.Write) Then
            Me.AreasAndCategoriesToolStripMenuItem.Enabled = False
        End If
		' Compared with UTC time, unlike the popup date, and applied after the rights checks. Past
		' this date the lists and the configuration menus are disabled whatever the user's rights.
		If mSystemConfig.DropDead <= Date.UtcNow Then
			Me.AreaListBox.Enabled = False
            Me.SubcategoryListView.Enabled = False
            Me.SummaryListView.Enabled = False
            Me.AuditsListView.Enabled = False
			Me.NewAuditButton.Enabled = False
			Me.NewAuditToolStripMenuItem.Enabled = False
			Me.ExportSummaryToExcelToolStripMenuItem.Enabled = False
			Me.ExportAuditsToExcelToolStripMenuItem.Enabled = False
            Me.CategoriesToolStripMenuItem.Enabled = False
            Me.AreasToolStripMenuItem.Enabled = False
            Me.AreasAndCategoriesToolStripMenuItem.Enabled = False
			Me.SelectRiskHazardChartToolStripMenuItem.Enabled = False
			Me.SelectDataFileToolStripMenuItem.Enabled = False
			Me.ChangeSecurityModeToolStripMenuItem.Enabled = False
			Me.UserManagementToolStripMenuItem.Enabled = False
		End If
	End Sub

    Private Sub GenerateNewDataFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim path As String = System.Windows.Forms.Application.StartupPath + "\IEP.mdb"
        Try
            dbConnection.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        CreateDatabaseX(path, True, mSystemConfig)

    End Sub

    Friend Sub LoadAreaListBox()
        ' Without read rights on areas the list is never bound, so no area selection fires and the
        ' category, summary and audit lists stay empty.
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.IEPArea, cSystemUser.Rights.Read) Then Exit Sub

        Dim rs As New ADODB.Recordset
        Dim Area As New cIEPArea(dbConnection)
        Dim TmpArea As cIEPArea
        Dim strSQL As String

        mAreaCollection.Clear()

        Area.Name = "(All)"
        ' -2 is the sentinel that the category, summary and audit loaders treat as "no area
        ' filter".
        Area.IEPAreaID = -2
        mAreaCollection.Clear()
        ' Added before the query results, so "(All)" is always at index 0.
        mAreaCollection.AddUnique(Area)

        ' Only active areas, in name order, follow the "(All)" entry.
        strSQL = "SELECT * FROM IEPArea Where Inactive=False ORDER BY Name"
        rs.Open(strSQL, dbConnection)
        While Not rs.EOF
            TmpArea = New cIEPArea(dbConnection)
            TmpArea.IEPAreaID = rs("IEPAreaID").Value
            TmpArea.Name = rs("Name").Value
            mAreaCollection.AddUnique(TmpArea)
            rs.MoveNext()
        End While

        rs.Close()
        rs = Nothing

        ' The first call binds the collection; later calls keep the binding, have the currency
        ' manager reread the refilled collection, and reset the selection to "(All)".
        If AreaListBox.DataSource Is Nothing Then
            AreaListBox.DataSource = mAreaCollection
        Else
            CType(Me.AreaListBox.BindingContext(AreaListBox.DataSource), CurrencyManager).Refresh()
            AreaListBox.SelectedIndex = 0
        End If


    End Sub

    ''' <summary>
    ''' ListView.Clear removes columns as well as items, so the columns are rebuilt on every call.
    ''' </summary>
    Friend Sub LoadAuditsListView(ByVal Category As cIEPCategory)
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.IEPAudit, cSystemUser.Rights.Read) Then Exit Sub

        Dim rs As New ADODB.Recordset
        Dim strSQL As String
        Dim TempItem As System.Windows.Forms.ListViewItem.ListViewSubItem

        AuditsListView.Clear()
        ' With no category the list is left with no columns and no rows.
        If IsNothing(Category) Then Exit Sub

        ' The area filter comes from the area list's current selection, not from a parameter.
        Dim Area As cIEPArea = AreaListBox.SelectedItem

        AuditsListView.Columns.Add("Date of Audit", 70)
        AuditsListView.Columns.Add("Area", 90)
        AuditsListView.Columns.Add("Category", 90)
        AuditsListView.Columns.Add("Audit Leader", 90)
        AuditsListView.Columns.Add("Closed", 70)
        AuditsListView.Columns.Add("Last Updated", 140)
        AuditsListView.Columns.Add("Last Updated By", 140)

        ' IEPAuditID is selected but not shown as a column; it is kept in each row's Tag so that
        ' edit and delete can reload the audit.
        strSQL = "SELECT IEPArea.name as Area, IEPCategory.Name as Category, DateOfAudit, AuditLeaderName, AuditClosed, LastUpdated, LastUpdatedBy, IEPAuditID" + vbCr
        strSQL += "FROM IEPAudit, IEPCategory, IEPArea" + vbCr
        strSQL += "WHERE IEPAudit.IEPCategoryID=IEPCategory.IEPCategoryID" + vbCr
        strSQL += "AND IEPAudit.IEPAreaID=IEPArea.IEPAreaID" + vbCr
        If Not IsNothing(Category) Then
            ' The "(All)" category (ID -2) adds no category filter, so audits of every category in
            ' the area are listed.
            If Category.IEPCategoryID <> -2 Then
                strSQL += "AND IEPAudit.IEPCategoryID=" & Category.IEPCategoryID & vbCr
            End If
        End If
        If Not Area.IEPAreaID = -2 Then
            strSQL += "AND IEPAudit.IEPAreaID=" & Area.IEPAreaID & vbCr
        End If

        ' Sorts by AuditClosed first, so rows sharing the same closed value stay together, and
        ' within each group the newest audit comes first.
        strSQL += "ORDER BY IEPAudit.AuditClosed, IEPAudit.DateOfAudit DESC" + vbCr

        Try
            rs.Open(strSQL, dbConnection)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        While Not rs.EOF
            Dim TempListItem As New ListViewItem
            ' Shown as, for example, 05-Mar-2021 for the fifth of March 2021.
            TempListItem.Text = Format(rs("DateOfAudit").Value, "dd-MMM-yyyy")
            TempListItem.Tag = rs("IEPAuditID").Value
            TempItem = TempListItem.SubItems.Add(rs("Area").Value)
            TempItem = TempListItem.SubItems.Add(rs("Category").Value)
            ' Null leader names and null closed values are shown as placeholder text instead.
            If Not IsDBNull(rs("AuditLeaderName").Value) Then
                TempItem = TempListItem.SubItems.Add(rs("AuditLeaderName").Value)
            Else
                TempItem = TempListItem.SubItems.Add("(not recorded)")
            End If
            If Not IsDBNull(rs("AuditClosed").Value) Then
                TempItem = TempListItem.SubItems.Add(rs("AuditClosed").Value)
            Else
                TempItem = TempListItem.SubItems.Add("(open)")
            End If
            TempItem = TempListItem.SubItems.Add(rs("LastUpdated").Value)
            TempItem = TempListItem.SubItems.Add(rs("LastUpdatedBy").Value)
            AuditsListView.Items.Add(TempListItem)
            rs.MoveNext()
        End While
        rs.Close()
        rs = Nothing

    End Sub
    ''' <summary>
    ''' Counts audits per category and year under the same area and category filters as the audit
    ''' list. It reads the focused category directly, so callers must make sure an item is focused.
    ''' </summary>
    Private Sub LoadSummaryListView()
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.IEPAudit, cSystemUser.Rights.Read) Then Exit Sub

        Dim rs As New ADODB.Recordset
        Dim Area As cIEPArea = AreaListBox.SelectedItem
        Dim Category As cIEPCategory = CType(SubcategoryListView.FocusedItem.Tag, cIEPCategory)
        Dim strSQL As String
        Dim TempItem As System.Windows.Forms.ListViewItem.ListViewSubItem


        SummaryListView.Clear()
        SummaryListView.Columns.Add("Category", 95)
        SummaryListView.Columns.Add("Year", 75)
        SummaryListView.Columns.Add("Count", 70)

        ' For example, three audits of one category dated in 2021 and one dated in 2022 give two
        ' rows, with counts 3 and 1.
        strSQL = "SELECT IEPCategory.Name, Format([DateOfAudit],'yyyy') AS Year, Count(IEPAudit.IEPAuditID) AS CountOfAuditID" + vbCr
        strSQL += "FROM IEPCategory, IEPAudit" + vbCr
        strSQL += "WHERE IEPCategory.IEPCategoryid=IEPAudit.IEPCategoryID" + vbCr
        If Not IsNothing(Category) Then
            If Category.IEPCategoryID <> -2 Then
                strSQL += "AND IEPAudit.IEPCategoryID=" & Category.IEPCategoryID & vbCr
            End If
        End If
        ' The area filter applies even though IEPArea is not joined, because IEPAudit carries its
        ' own area ID.
        If Not Area.IEPAreaID = -2 Then
            strSQL += "AND IEPAudit.IEPAreaID=" & Area.IEPAreaID & vbCr
        End If

        strSQL += "GROUP BY IEPCategory.Name, Format([DateOfAudit],'yyyy')" + vbCr
        strSQL += "ORDER BY IEPCategory.Name, Format([DateOfAudit],'yyyy')" + vbCr

        Try
            rs.Open(strSQL, dbConnection)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        While Not rs.EOF
            Dim TempListItem As New ListViewItem
            TempListItem.Text = rs("Name").Value
            TempItem = TempListItem.SubItems.Add(rs("Year").Value)
            TempItem = TempListItem.SubItems.Add(rs("CountOfAuditID").Value)
            SummaryListView.Items.Add(TempListItem)
            rs.MoveNext()
        End While
        rs.Close()
        rs = Nothing

    End Sub

    ''' <summary>
    ''' Remembers the focused category's ID, rebuilds the list, and restores the focus on that ID if
    ''' it is still present; -1 stands for no previous focus.
    ''' </summary>
    Friend Sub LoadSubcategoryListView(ByRef Area As cIEPArea)
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.IEPCategory, cSystemUser.Rights.Read) Then Exit Sub
        Dim CurrentCategoryID As Long = -1
        If Not SubcategoryListView.FocusedItem Is Nothing Then
            CurrentCategoryID = SubcategoryListView.FocusedItem.Tag.IEPCategoryID
        End If
        SubcategoryListView.Items.Clear()

        Dim Category As New cIEPCategory(dbConnection)
        Dim TempListItem As ListViewItem
        Dim CategoryList As cIEPCategoryCollection
        Dim LVItem As ListViewItem
        Category.Name = "(All)"
        Category.IEPCategoryID = -2
        TempListItem = SubcategoryListView.Items.Add(Category.Name)
        ' The "(All)" item carries a category object with ID -2 in its Tag, just like the real
        ' items, so the handlers can read IEPCategoryID from any item.
        TempListItem.Tag = Category

        CategoryList = New cIEPCategoryCollection(dbConnection)
        ' "(All)" areas load every category; a real area loads only the categories read for that
        ' area ID.
        If Area.IEPAreaID = -2 Then
            CategoryList.ReadFromDatabase()
        Else
            CategoryList.ReadFromDatabaseWithArea(Area.IEPAreaID)
        End If

        For Each Category In CategoryList
            ' Inactive categories are left out of the list, even when one of them had the focus
            ' before.
            If Not Category.Inactive Then
                LVItem = SubcategoryListView.Items.Add(Category.Name)
                LVItem.Tag = Category
                If Category.IEPCategoryID = CurrentCategoryID Then
                    LVItem.Selected = True
                    LVItem.Focused = True
                End If
            End If
        Next
        ' If the previously focused category is gone, for example after the area changed, focus
        ' falls back to "(All)".
        If SubcategoryListView.FocusedItem Is Nothing Then
            TempListItem.Selected = True
            TempListItem.Focused = True
        End If
        ' Called directly so the summary and audit lists always follow the rebuilt selection,
        ' whether or not the list raised its own event.
        SubcategoryListView_SelectedIndexChanged(Me, New EventArgs)
    End Sub


    Private Sub AreaListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreaListBox.SelectedIndexChanged
        ' Each area change rebuilds the category list, which in turn refreshes the summary and the
        ' audits.
        LoadSubcategoryListView(AreaListBox.SelectedItem)
    End Sub

    Private Sub SubcategoryListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubcategoryListView.SelectedIndexChanged
        ' The focus can be empty while items are changing; both loaders need a focused category.
        If SubcategoryListView.FocusedItem Is Nothing Then Exit Sub
        LoadSummaryListView()
        LoadAuditsListView(SubcategoryListView.FocusedItem.Tag)
    End Sub

    Private Sub AreasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreasToolStripMenuItem.Click
        Dim AreaList As New frmIEPAreaList(mSystemConfig)

        AreaList.Show(Me)
    End Sub

    Private Sub CategoriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoriesToolStripMenuItem.Click
        Dim CategoryList As New frmIEPCategoryList(mSystemConfig)

        CategoryList.Show(Me)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim aBox As New AboutBox(mSystemConfig)
        aBox.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Reads the audit whose ID is stored in the first selected row's Tag and opens it in a
    ''' modeless properties form.
    ''' </summary>
    Private Sub AuditsListView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuditsListView.DoubleClick
        If Not mSystemConfig.SystemUser(cSecurityFeature.Feature.IEPAudit, cSystemUser.Rights.Read) Then Exit Sub


        If SubcategoryListView.FocusedItem Is Nothing Then Exit Sub

        ' The wait cursor covers the database read and the form setup; it is reset before the form
        ' is shown.
        Me.Cursor = Cursors.WaitCursor

        Dim AuditForm As New frmIEPAuditProperties(mSystemConfig)

        Dim Audit As New cIEPAudit(dbConnection)
        Audit.ReadFromDatabase(AuditsListView.SelectedItems(0).Tag)

        AuditForm.LoadAudit(Audit)

        Me.Cursor = Cursors.Default

        ' Shown modeless, so this window keeps working and does not reload its lists after the
        ' edit.
        AuditForm.Show(Me)
    End Sub


    Private Sub AreasAndCategoriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreasAndCategoriesToolStripMenuItem.Click
        Dim LinkForm As New frmIEPAreaCategoryLink(mSystemConfig)
        LinkForm.Show()
    End Sub

    Private Sub RefreshAreaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadAreaListBox()
    End Sub

    Private Sub RefreshCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadSubcategoryListView(AreaListBox.SelectedItem)
    End Sub


    Private Sub ExportSummaryToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportSummaryToExcelToolStripMenuItem.Click
        ' Exports the rows currently shown, so the file follows the area and category filters in
        ' force.
        ListViewToExcel(SummaryListView, "IEP Stats")
    End Sub

    Private Sub ExportAuditsToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportAuditsToExcelToolStripMenuItem.Click
        ListViewToExcel(AuditsListView, "Audit Summary")
    End Sub

    Private Sub EditLicenseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditLicenseToolStripMenuItem.Click
        Dim LicenseForm As New frmLicense(mSystemConfig, False)
        LicenseForm.ShowDialog()

    End Sub

    Private Sub NewAuditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewAuditToolStripMenuItem.Click
        Dim AuditForm As New frmIEPAuditProperties(mSystemConfig)

        Dim Audit As New cIEPAudit(dbConnection)
        ' Uses ID -1, while the edit and delete paths pass an existing audit ID taken from a row's
        ' Tag.
        Audit.ReadFromDatabase(-1)

        AuditForm.LoadAudit(Audit)

        AuditForm.Show(Me)
    End Sub

    Private Sub NewAuditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewAuditButton.Click
        ' The button and the second menu item both reuse this handler, so all three paths behave
        ' the same.
        NewAuditToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub NewAuditToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewAuditToolStripMenuItem1.Click
        NewAuditToolStripMenuItem_Click(sender, e)

    End Sub

    Private Sub EditAuditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditAuditToolStripMenuItem.Click
        ' Checked here so that the double-click handler always finds a selected row at index 0.
        If AuditsListView.SelectedIndices.Count > 0 Then
            AuditsListView_DoubleClick(sender, e)
        End If
    End Sub

    Private Sub EditAuditToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditAuditToolStripMenuItem1.Click
        EditAuditToolStripMenuItem_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Deletes the first selected audit right away, with no confirmation, then reloads only the
    ''' audit list; the summary counts stay as they were until the next category selection.
    ''' </summary>
    Private Sub DeleteAuditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAuditToolStripMenuItem.Click
        If AuditsListView.SelectedIndices.Count > 0 Then
            Dim Audit As New cIEPAudit(dbConnection)
            Audit.ReadFromDatabase(AuditsListView.SelectedItems(0).Tag)
            Audit.DeleteFromDatabase()
            LoadAuditsListView(SubcategoryListView.FocusedItem.Tag)
        End If
    End Sub

    Private Sub DeleteAuditToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAuditToolStripMenuItem1.Click
        DeleteAuditToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub TestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

	''' <summary>
	''' The new file name is stored in the configuration only after the user confirms; the
	''' connection this form already holds is not reopened here.
	''' </summary>
	Private Sub SelectDataFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectDataFileToolStripMenuItem.Click

        Dim OpenFileDialog1 As New OpenFileDialog()

        OpenFileDialog1.DefaultExt = ".mdb"
        OpenFileDialog1.Filter = "Data file (*.mdb)|*.mdb"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.Title = "Data file"
        ' Starts the dialog on the data file currently in use.
        OpenFileDialog1.FileName = mSystemConfig.DataFileName
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            If MsgBox("Are you sure you want to change data files?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
				mSystemConfig.DataFileName = OpenFileDialog1.FileName
            End If
        End If
    End Sub

    Private Sub SelectRiskHazardChartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectRiskHazardChartToolStripMenuItem.Click
		Dim ChartForm As New frmRiskHazardSelection(mSystemConfig)

		ChartForm.ShowDialog()

    End Sub

    Private Sub ChangeSecurityModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeSecurityModeToolStripMenuItem.Click
		Dim frm As New frmChangeSecurityMode(mSystemConfig)
		frm.ShowDialog()
	End Sub

    Private Sub SecurityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim UM As New frmUserManager(mSystemConfig)
        UM.Show()
    End Sub

    Private Sub UserManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserManagementToolStripMenuItem.Click
		Dim UM As New frmUserManager(mSystemConfig)

		UM.Show()
    End Sub

    Private Sub SubcategoryListView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubcategoryListView.DoubleClick
        ' The "(All)" entry has no stored category to edit.
        If SubcategoryListView.FocusedItem.Tag.IEPCategoryID = -2 Then Exit Sub

        Dim Category As cIEPCategory = SubcategoryListView.FocusedItem.Tag

        ' The category object from the row is passed to a modeless properties form, and the row
        ' keeps that same object in its Tag.
        With New frmIEPCategoryProp(Category, mSystemConfig)
            SubcategoryListView.FocusedItem.Tag = Category
            .Show()
        End With

    End Sub

    Private Sub ExportConfigurationToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportConfigurationToFileToolStripMenuItem.Click
        ExportIEPData(mSystemConfig)
    End Sub

    Private Sub ImportConfigurationFromFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportConfigurationFromFileToolStripMenuItem.Click
        ImportIEPData(mSystemConfig, False)
        ' Areas and then categories are reloaded so the lists show what was just imported.
        LoadAreaListBox()
        LoadSubcategoryListView(AreaListBox.SelectedItem)
    End Sub
End Class
