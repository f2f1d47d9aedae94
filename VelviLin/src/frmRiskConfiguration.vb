''' <summary>
''' Shows and edits the risk configuration of one risk area as a tree with four levels. The root
''' node is labelled with the licensee, and under it come the risk area, its categories and their
''' criteria; each node's Tag holds the object it came from. The Load event runs SetupForm, which
''' applies security and then builds the tree through LoadTreeView. A right-click selects a node and
''' opens the context menu, whose items are shown and relabelled by the node's depth. Menu choices
''' and double-clicks open modal property dialogs on the Tag object, and the tree is rebuilt from
''' the database after each dialog closes so saved changes appear. Other menu items open the chart,
''' report footer, security mode, user manager and data file dialogs, all sharing the system
''' configuration held here.
''' </summary>
Public Class frmRiskConfiguration
    'This module is designed to manage risk data, it is called Risk Matrix Assessment, but there are options to do Risk Assessments elsewhere

    Private dbConnection As ADODB.Connection
    Private mSystemConfiguration As cSystemConfiguration
    Private mRiskArea As cRiskArea

    ''' <summary>
    ''' Takes its database connection from the risk area passed in, so every collection and new
    ''' object created on this form uses that same connection. The form height is set to 80% of the
    ''' primary screen's working area; for example, 1000 pixels gives a height of 800.
    ''' </summary>
    Sub New(ByRef RiskArea As cRiskArea, ByRef SystemConfig As cSystemConfiguration)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dbConnection = RiskArea.dbConnection
        mRiskArea = RiskArea
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height * 0.8
        mSystemConfiguration = SystemConfig

    End Sub

    ''' <summary>
    ''' Security runs first so menu items are disabled even when the user lacks Configuration read
    ''' rights. In that case the method returns before the tree and the status label are filled, and
    ''' the form stays open but empty.
    ''' </summary>
    Private Sub SetupForm()
        SetupSecurity()
        'Note that security only interrupts processing for read but does not disable controls
        If Not mSystemConfiguration.SystemUser.Granted(cSecurityFeature.Feature.Configuration, cSystemUser.Rights.Read) Then Exit Sub
        LoadTreeView()
        DataFileToolStripStatusLabel.Text = "File: " & mSystemConfiguration.DataFileName

    End Sub
    ''' <summary>
    ''' Risk area ID 1 is checked against the flight configuration right and ID 2 against the
    ''' maintenance one. Any other ID skips both checks and leaves those items enabled. Opening the
    ''' user manager needs Read on UserManagement, while changing the security mode needs Full.
    ''' </summary>
    Private Sub SetupSecurity()
        If mRiskArea.RiskAreaID = 1 Then
            If Not mSystemConfiguration.SystemUser.Granted(cSecurityFeature.Feature.FlightRiskConfiguration, cSystemUser.Rights.Read) Then
                SelectDataFileToolStripMenuItem.Enabled = False
                RiskMatrixSelectionToolStripMenuItem.Enabled = False
                RiskAssessmentReportFooterToolStripMenuItem.Enabled = False
                TreeView.Enabled = False
            End If
        ElseIf mRiskArea.RiskAreaID = 2 Then
            If Not mSystemConfiguration.SystemUser.Granted(cSecurityFeature.Feature.MaintRiskConfiguration, cSystemUser.Rights.Read) Then
                SelectDataFileToolStripMenuItem.Enabled = False
                RiskMatrixSelectionToolStripMenuItem.Enabled = False
                RiskAssessmentReportFooterToolStripMenuItem.Enabled = False
                TreeView.Enabled = False
            End If
        End If

        If Not mSystemConfiguration.SystemUser.Granted(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Read) Then UserManagerToolStripMenuItem.Enabled = False

        If Not mSystemConfiguration.SystemUser.Granted(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Full) Then ChangeSecurityModeToolStripMenuItem.Enabled = False

    End Sub
    ''' <summary>
    ''' Rebuilds the whole tree from the database on each call, including after every dialog closes.
    ''' Node depth encodes the object type: level 0 is the root, 1 a cRiskArea, 2 a cRiskCategory
    ''' and 3 a cRiskCriteria. The context menu, the double-click handler and the menu handlers all
    ''' rely on that mapping when they cast Tag.
    ''' </summary>
    Private Sub LoadTreeView()
        Dim RiskAreaCol As cRiskAreaCollection = New cRiskAreaCollection(dbConnection)
        Dim RiskCategoryCol As cRiskCategoryCollection = New cRiskCategoryCollection(dbConnection)
        Dim RiskCriteriaCol As cRiskCriteriaCollection = New cRiskCriteriaCollection(dbConnection)
        ' The area read is keyed on the ID of the area this form was opened with, so the tree
        ' lists whatever that read returns for that ID.
        RiskAreaCol.ReadFromDatabase(mRiskArea.RiskAreaID)

        Dim ParentNode As TreeNode
        ParentNode = New TreeNode
        ParentNode.Text = mSystemConfiguration.Licensee
        ' Clearing first keeps repeated rebuilds from stacking duplicate copies of the tree.
        TreeView.Nodes.Clear()
        TreeView.ShowNodeToolTips = True
        TreeView.Nodes.Add(ParentNode)
        Dim myTreeNode As TreeNode
        For Each RiskArea As cRiskArea In RiskAreaCol
            myTreeNode = New TreeNode
            myTreeNode.Text = RiskArea.Name
            ' The Tag carries the backing object so handlers can cast it back and pass it to the
            ' property dialogs.
            myTreeNode.Tag = RiskArea
            myTreeNode.ToolTipText = RiskArea.Name & vbCr & "Right Click for options"
            ParentNode.Nodes.Add(myTreeNode)

            ' The same category and criteria collection instances are read again for each parent
            ' node rather than created anew inside the loops.
            RiskCategoryCol.ReadFromDatabase(RiskArea.RiskAreaID)
            For Each RiskCategory As cRiskCategory In RiskCategoryCol
                Dim ChildNode As TreeNode = New TreeNode
                ChildNode.Text = RiskCategory.Description
                ChildNode.Tag = RiskCategory
                ChildNode.ToolTipText = RiskCategory.Description & vbCr & "Right Click for options"
                myTreeNode.Nodes.Add(ChildNode)

                RiskCriteriaCol.ReadFromDatabase(RiskCategory)
                For Each RiskCriteria As cRiskCriteria In RiskCriteriaCol
                    Dim GrandChildNode As TreeNode = New TreeNode
                    GrandChildNode.Text = RiskCriteria.Description
                    GrandChildNode.Tag = RiskCriteria
                    ' Inactive criteria stay in the tree but are shaded grey, so they can still be
                    ' opened and edited.
                    If RiskCriteria.Inactive Then
                        GrandChildNode.BackColor = Color.LightGray
                    End If
                    GrandChildNode.ToolTipText = RiskCriteria.Description & vbCr & "Right Click for options"
                    ChildNode.Nodes.Add(GrandChildNode)
                Next
                ' Expanding every level shows the full tree after each rebuild.
                ChildNode.Expand()
            Next
            myTreeNode.Expand()
        Next
        ParentNode.Expand()
    End Sub

    Private Sub frmRiskAssessmentList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetupForm()
    End Sub

    ''' <summary>
    ''' Chooses visible items and their captions from the depth of the selected node, which
    ''' NodeMouseClick sets before the menu opens. Each branch sets every item's visibility
    ''' explicitly, because the same menu instance is reused between openings.
    ''' </summary>
    Private Sub ContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        'Set options for context menu
        If TreeView.SelectedNode.Level = 0 Then
            Sep1ToolStripMenuItem.Visible = False
            'Set for Parent
            NewRiskAreaToolStripMenuItem.Text = "Add Risk Area for " & TreeView.SelectedNode.Text
            NewRiskAreaToolStripMenuItem.Visible = True

            EditRiskAreaToolStripMenuItem.Visible = False
            NewCategoryToolStripMenuItem.Visible = False
            NewCriteriaToolStripMenuItem.Visible = False
            EditCategoryToolStripMenuItem.Visible = False
            EditCriteriaToolStripMenuItem.Visible = False
            ViewRiskAssessmentToolStripMenuItem.Visible = False
        ElseIf TreeView.SelectedNode.Level = 1 Then
            ' GetNodeCount(True) counts all descendants. An area with no categories returns 0, so
            ' the view item and its separator are hidden.
            If TreeView.SelectedNode.GetNodeCount(True) > 0 Then
                ViewRiskAssessmentToolStripMenuItem.Visible = True
                Sep1ToolStripMenuItem.Visible = True
            Else
                ViewRiskAssessmentToolStripMenuItem.Visible = False
                Sep1ToolStripMenuItem.Visible = False
            End If
            ViewRiskAssessmentToolStripMenuItem.Text = "View " & TreeView.SelectedNode.Text & " Risk Assessments"

            'Set for Risk Area
            EditRiskAreaToolStripMenuItem.Text = "Edit " & TreeView.SelectedNode.Text & " Properties"
            NewCategoryToolStripMenuItem.Text = "Add " & TreeView.SelectedNode.Text & " Category"

            NewRiskAreaToolStripMenuItem.Visible = False
            EditRiskAreaToolStripMenuItem.Visible = True
            NewCategoryToolStripMenuItem.Visible = True
            NewCriteriaToolStripMenuItem.Visible = False
            EditCategoryToolStripMenuItem.Visible = False
            EditCriteriaToolStripMenuItem.Visible = False
        ElseIf TreeView.SelectedNode.Level = 2 Then
            'Set for Risk Category
            Sep1ToolStripMenuItem.Visible = True

            ' Assessments are listed per risk area, so the caption uses the parent area's name.
            ' For a category "Weather" under area "Flight", it reads "View Flight Risk
            ' Assessments".
            ViewRiskAssessmentToolStripMenuItem.Text = "View " & TreeView.SelectedNode.Parent.Text & " Risk Assessments"
            EditCategoryToolStripMenuItem.Text = "Edit " & TreeView.SelectedNode.Text & " Properties"
            NewCriteriaToolStripMenuItem.Text = "Add to " & TreeView.SelectedNode.Text & " Criteria"

            NewRiskAreaToolStripMenuItem.Visible = False
            EditRiskAreaToolStripMenuItem.Visible = False
            NewCategoryToolStripMenuItem.Visible = False
            NewCriteriaToolStripMenuItem.Visible = True
            EditCategoryToolStripMenuItem.Visible = True
            EditCriteriaToolStripMenuItem.Visible = False
            ViewRiskAssessmentToolStripMenuItem.Visible = True
        ElseIf TreeView.SelectedNode.Level = 3 Then
            'Set for Risk Criteria
            Sep1ToolStripMenuItem.Visible = False
            EditCriteriaToolStripMenuItem.Text = "Edit " & TreeView.SelectedNode.Text & " Properties"
            ' Adding from a criteria node targets its parent category;
            ' NewCriteriaToolStripMenuItem_Click resolves that category through the criteria
            ' object.
            NewCriteriaToolStripMenuItem.Text = "Add to " & TreeView.SelectedNode.Parent.Text & " Criteria"

            NewRiskAreaToolStripMenuItem.Visible = False
            EditRiskAreaToolStripMenuItem.Visible = False
            NewCategoryToolStripMenuItem.Visible = False
            NewCriteriaToolStripMenuItem.Visible = True
            EditCategoryToolStripMenuItem.Visible = False
            EditCriteriaToolStripMenuItem.Visible = True
            ViewRiskAssessmentToolStripMenuItem.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' In a WinForms TreeView a right-click does not change the selection. Setting SelectedNode
    ''' here makes the context menu and its handlers act on the clicked node.
    ''' </summary>
    Private Sub TreeView_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView.NodeMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            TreeView.SelectedNode = e.Node
            TreeView.ContextMenuStrip.Show()
        End If
    End Sub

    ''' <summary>
    ''' The dialog edits the object held in the node's Tag, and the tree is reloaded whatever way
    ''' the dialog closes.
    ''' </summary>
    Private Sub EditRiskAreaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditRiskAreaToolStripMenuItem.Click
        Dim myRiskAreaProperties As frmRiskAreaProperties = New frmRiskAreaProperties(TreeView.SelectedNode.Tag, mSystemConfiguration)
        myRiskAreaProperties.ShowDialog(Me)
        myRiskAreaProperties.Dispose()
        LoadTreeView()
    End Sub

    ''' <summary>
    ''' A new area has no parent object, so a freshly read default cRiskArea goes straight to the
    ''' properties dialog.
    ''' </summary>
    Private Sub NewRiskAreaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewRiskAreaToolStripMenuItem.Click
        'New Risk Area (Parent is root, so not defined)
        Dim RiskArea As cRiskArea = New cRiskArea(dbConnection)
        RiskArea.ReadFromDatabase(-1) '-1 defaults for new
        Dim myRiskAreaProperties As frmRiskAreaProperties = New frmRiskAreaProperties(RiskArea, mSystemConfiguration)
        myRiskAreaProperties.ShowDialog(Me)
        myRiskAreaProperties.Dispose()
        LoadTreeView()
    End Sub

    ''' <summary>
    ''' Level 1 opens the area dialog and level 2 the category dialog. Criteria nodes and deeper
    ''' levels do nothing on a double-click.
    ''' </summary>
    Private Sub TreeView_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView.NodeMouseDoubleClick
        'Edit the node that was double-clicked
        If e.Node.Level = 1 Then
            Dim myRiskAreaProperties As frmRiskAreaProperties = New frmRiskAreaProperties(TreeView.SelectedNode.Tag, mSystemConfiguration)
            myRiskAreaProperties.ShowDialog(Me)
            myRiskAreaProperties.Dispose()
            LoadTreeView()
        ElseIf e.Node.Level = 2 Then
            Dim myRiskCategoryProperties As frmRiskCategoryProperties = New frmRiskCategoryProperties(TreeView.SelectedNode.Tag, mSystemConfiguration)
            myRiskCategoryProperties.ShowDialog(Me)
            myRiskCategoryProperties.Dispose()
            LoadTreeView()
        ElseIf e.Node.Level = 3 Then
            Exit Sub
        ElseIf e.Node.Level = 4 Then
        End If
    End Sub

    ''' <summary>
    ''' This menu item is only visible on a level 1 node, so the selected Tag is a cRiskArea here.
    ''' </summary>
    Private Sub NewCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewCategoryToolStripMenuItem.Click
        'New Risk Category (Part of Risk Area)
        Dim RiskArea As cRiskArea
        Dim RiskCategory As cRiskCategory = New cRiskCategory(dbConnection)
        RiskCategory.ReadFromDatabase(-1) '-1 defaults for new
        RiskArea = TreeView.SelectedNode.Tag
        ' Setting the area ID ties the new category to the selected area before the dialog saves
        ' it.
        RiskCategory.RiskAreaID = RiskArea.RiskAreaID
        Dim myRiskCategoryProperties As frmRiskCategoryProperties = New frmRiskCategoryProperties(RiskCategory, mSystemConfiguration)
        myRiskCategoryProperties.ShowDialog(Me)
        myRiskCategoryProperties.Dispose()
        LoadTreeView()
    End Sub

    Private Sub EditCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditCategoryToolStripMenuItem.Click
        'Edit Risk Category (Part of Risk Area)
        Dim myRiskCategoryProperties As frmRiskCategoryProperties = New frmRiskCategoryProperties(TreeView.SelectedNode.Tag, mSystemConfiguration)
        myRiskCategoryProperties.ShowDialog(Me)
        myRiskCategoryProperties.Dispose()
        LoadTreeView()
    End Sub

    ''' <summary>
    ''' The dialog receives the criteria object held in the node's Tag, and the tree is rebuilt
    ''' afterwards.
    ''' </summary>
    Private Sub EditCriteriaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditCriteriaToolStripMenuItem.Click
        Dim RiskCriteria As cRiskCriteria
        Dim myTreeNode As TreeNode = TreeView.SelectedNode
        RiskCriteria = myTreeNode.Tag
        Dim myRiskCriteriaProperties As frmRiskCriteriaProperties = New frmRiskCriteriaProperties(RiskCriteria, mSystemConfiguration)
        myTreeNode.Tag = RiskCriteria
        myRiskCriteriaProperties.ShowDialog(Me)
        myRiskCriteriaProperties.Dispose()
        LoadTreeView()
    End Sub

    ''' <summary>
    ''' The menu shows this item only on category (level 2) and criteria (level 3) nodes. The parent
    ''' category and area are resolved from whichever object the selected node holds.
    ''' </summary>
    Private Sub NewCriteriaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewCriteriaToolStripMenuItem.Click
        Dim RiskCriteria As cRiskCriteria = New cRiskCriteria(dbConnection)
        Dim RiskCategory As cRiskCategory = Nothing
        Dim RiskArea As cRiskArea = Nothing
        If TypeOf TreeView.SelectedNode.Tag Is cRiskCriteria Then
            Dim BaseCriteria As cRiskCriteria = TreeView.SelectedNode.Tag
            RiskCategory = BaseCriteria.RiskCategory(True)
            RiskArea = BaseCriteria.RiskArea(True)
        ElseIf TypeOf TreeView.SelectedNode.Tag Is cRiskCategory Then
            RiskCategory = TreeView.SelectedNode.Tag
            RiskArea = RiskCategory.RiskArea(True)
        End If

        ' The new criteria takes its area ID from the resolved area, which a criteria node
        ' supplies through its own RiskArea.
        RiskCriteria.RiskAreaID = RiskArea.RiskAreaID
        ' Reads the parent category into the criteria's category object and sets the criteria's own
        ' field, so both carry the parent category.
        RiskCriteria.RiskCategory(True).ReadFromDatabase(RiskCategory.RiskCategoryID)
        RiskCriteria.RiskCategoryID = RiskCategory.RiskCategoryID

        ' The criteria reaches the dialog with its area and category already set.
        Dim myRiskCriteriaProperties As frmRiskCriteriaProperties = New frmRiskCriteriaProperties(RiskCriteria, mSystemConfiguration)

        myRiskCriteriaProperties.ShowDialog(Me)
        myRiskCriteriaProperties.Dispose()
        LoadTreeView()
    End Sub

    ''' <summary>
    ''' Resolves the owning risk area from an area, category or criteria node. The root node's Tag
    ''' holds none of these, so nothing opens for it. The local mRiskArea shadows the form field, so
    ''' the area this form was opened with is left unchanged.
    ''' </summary>
    Private Sub ViewRiskAssessmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewRiskAssessmentToolStripMenuItem.Click
        'View Risk Assessment for this Area, Category or Criteria
        Dim mRiskArea As cRiskArea = Nothing
        Dim RiskCategory As cRiskCategory = Nothing
        Dim RiskCriteria As cRiskCriteria = Nothing

        If TypeOf TreeView.SelectedNode.Tag Is cRiskArea Then
            mRiskArea = TreeView.SelectedNode.Tag
        ElseIf TypeOf TreeView.SelectedNode.Tag Is cRiskCategory Then
            RiskCategory = TreeView.SelectedNode.Tag
            mRiskArea = RiskCategory.RiskArea(True)
        ElseIf TypeOf TreeView.SelectedNode.Tag Is cRiskCriteria Then
            RiskCriteria = TreeView.SelectedNode.Tag
            mRiskArea = RiskCriteria.RiskArea(True)
        End If

        If Not IsNothing(mRiskArea) Then
            Dim frmAssessment As frmRiskAssessmentList = New frmRiskAssessmentList(mRiskArea, mSystemConfiguration)
            frmAssessment.ShowDialog()
            frmAssessment.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same area resolution as the view handler. After a Yes in the confirmation box, the
    ''' resolved area is stored as the configuration's DefaultRiskArea.
    ''' </summary>
    Private Sub SetRiskAreaAsDefaultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mRiskArea As cRiskArea = Nothing
        Dim RiskCategory As cRiskCategory = Nothing
        Dim RiskCriteria As cRiskCriteria = Nothing

        If TypeOf TreeView.SelectedNode.Tag Is cRiskArea Then
            mRiskArea = TreeView.SelectedNode.Tag
        ElseIf TypeOf TreeView.SelectedNode.Tag Is cRiskCategory Then
            RiskCategory = TreeView.SelectedNode.Tag
            mRiskArea = RiskCategory.RiskArea(True)
        ElseIf TypeOf TreeView.SelectedNode.Tag Is cRiskCriteria Then
            RiskCriteria = TreeView.SelectedNode.Tag
            mRiskArea = RiskCriteria.RiskArea(True)
        End If

        If MsgBox("Set " & mRiskArea.Name & " to be the default area to be opened at startup?", vbYesNo) = MsgBoxResult.Yes Then
            mSystemConfiguration.DefaultRiskArea = mRiskArea
        End If
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The file dialog starts at the current data file and only accepts .mdb files. A confirmed
    ''' choice changes only the DataFileName stored in the configuration. This form keeps using
    ''' dbConnection, which is why the user is told to restart.
    ''' </summary>
    Private Sub SelectDataFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectDataFileToolStripMenuItem.Click
        'Open file Dialogue and save file name
        Dim DataFile As OpenFileDialog = New OpenFileDialog

        DataFile.DefaultExt = ".mdb"
        DataFile.Filter = "Data file (*.mdb)|*.mdb"
        DataFile.FilterIndex = 1
        DataFile.Title = "Data file"
        DataFile.FileName = mSystemConfiguration.DataFileName
        DataFile.RestoreDirectory = True

        If DataFile.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            If MsgBox("Are you sure you want to change data files?", vbYesNo) = vbYes Then

                mSystemConfiguration.DataFileName = DataFile.FileName
                MsgBox("You will need to restart the program.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the risk matrix chart configuration for the area this form was opened with.
    ''' </summary>
    Private Sub RiskMatrixSelectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiskMatrixSelectionToolStripMenuItem.Click
        Dim frmRiskMatrixChartConfiguration As frmRiskMatrixChartConfiguration = New frmRiskMatrixChartConfiguration(mSystemConfiguration, mRiskArea)
        frmRiskMatrixChartConfiguration.ShowDialog()
        frmRiskMatrixChartConfiguration.Dispose()
    End Sub

    ''' <summary>
    ''' The footer document is looked up by the area name followed by "RiskAssessmentReportFooter",
    ''' with a "txt" type. For area "Flight", the key is "FlightRiskAssessmentReportFooter". The
    ''' read uses the configuration's DatabaseConnection rather than the form's dbConnection.
    ''' </summary>
    Private Sub RiskAssessmentReportFooterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiskAssessmentReportFooterToolStripMenuItem.Click
        Dim document As cDocument = New cDocument(mSystemConfiguration.DatabaseConnection)
        Dim param As String
        param = mRiskArea.Name & "RiskAssessmentReportFooter"
        document.ReadFromDatabase(param, "txt") 'Risk Assessment area with a text extension
        Dim DocumentForm As frmDocument = New frmDocument(document, mSystemConfiguration, mRiskArea)
        DocumentForm.ShowDialog()
        DocumentForm.Dispose()
    End Sub

    Private Sub SelectSeverityChartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the security mode dialog modally and disposes it once it closes.
    ''' </summary>
    Private Sub ChangeSecurityModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeSecurityModeToolStripMenuItem.Click
        Dim frmChangeSecurityMode As frmChangeSecurityMode = New frmChangeSecurityMode(mSystemConfiguration)
        frmChangeSecurityMode.ShowDialog()
        frmChangeSecurityMode.Dispose()
    End Sub

    ''' <summary>
    ''' The user manager is shown modelessly, so this form stays usable while it is open, and it is
    ''' not disposed here.
    ''' </summary>
    Private Sub UserManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserManagerToolStripMenuItem.Click
        Dim frmUserManager As frmUserManager = New frmUserManager(mSystemConfiguration)
        frmUserManager.Show()
    End Sub

End Class
