<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSMSMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSMSMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewEventToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditEventToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteEventToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExportSummaryToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportEventsToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AdminToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AreasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AreasAndCategoriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CategoriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectDataFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectRiskHazardChartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeSecurityModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserManagementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditLicenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitContainer = New System.Windows.Forms.SplitContainer
        Me.NewEventButton = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.SummaryListView = New System.Windows.Forms.ListView
        Me.CategoryGroupBox = New System.Windows.Forms.GroupBox
        Me.SubcategoryListBox = New System.Windows.Forms.ListBox
        Me.AreaGroupBox = New System.Windows.Forms.GroupBox
        Me.AreaListBox = New System.Windows.Forms.ListBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.EventsListView = New System.Windows.Forms.ListView
        Me.EventsContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewEventToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.EditEventToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteEventToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.CategoryGroupBox.SuspendLayout()
        Me.AreaGroupBox.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.EventsContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.AdminToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(927, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewEventToolStripMenuItem, Me.EditEventToolStripMenuItem, Me.DeleteEventToolStripMenuItem, Me.ToolStripSeparator1, Me.ExportSummaryToExcelToolStripMenuItem, Me.ExportEventsToExcelToolStripMenuItem, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewEventToolStripMenuItem
        '
        Me.NewEventToolStripMenuItem.Name = "NewEventToolStripMenuItem"
        Me.NewEventToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.NewEventToolStripMenuItem.Text = "&New Event"
        '
        'EditEventToolStripMenuItem
        '
        Me.EditEventToolStripMenuItem.Name = "EditEventToolStripMenuItem"
        Me.EditEventToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.EditEventToolStripMenuItem.Text = "&Edit Event"
        '
        'DeleteEventToolStripMenuItem
        '
        Me.DeleteEventToolStripMenuItem.Name = "DeleteEventToolStripMenuItem"
        Me.DeleteEventToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.DeleteEventToolStripMenuItem.Text = "&Delete Event"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(202, 6)
        '
        'ExportSummaryToExcelToolStripMenuItem
        '
        Me.ExportSummaryToExcelToolStripMenuItem.Name = "ExportSummaryToExcelToolStripMenuItem"
        Me.ExportSummaryToExcelToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ExportSummaryToExcelToolStripMenuItem.Text = "Export Summary to Excel"
        '
        'ExportEventsToExcelToolStripMenuItem
        '
        Me.ExportEventsToExcelToolStripMenuItem.Name = "ExportEventsToExcelToolStripMenuItem"
        Me.ExportEventsToExcelToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ExportEventsToExcelToolStripMenuItem.Text = "Export Events to Excel"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(202, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'AdminToolsToolStripMenuItem
        '
        Me.AdminToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AreasToolStripMenuItem, Me.AreasAndCategoriesToolStripMenuItem, Me.CategoriesToolStripMenuItem, Me.SelectDataFileToolStripMenuItem, Me.SelectRiskHazardChartToolStripMenuItem, Me.ChangeSecurityModeToolStripMenuItem, Me.UserManagementToolStripMenuItem})
        Me.AdminToolsToolStripMenuItem.Name = "AdminToolsToolStripMenuItem"
        Me.AdminToolsToolStripMenuItem.Size = New System.Drawing.Size(84, 20)
        Me.AdminToolsToolStripMenuItem.Text = "Configuration"
        '
        'AreasToolStripMenuItem
        '
        Me.AreasToolStripMenuItem.Name = "AreasToolStripMenuItem"
        Me.AreasToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.AreasToolStripMenuItem.Text = "Edit Areas"
        '
        'AreasAndCategoriesToolStripMenuItem
        '
        Me.AreasAndCategoriesToolStripMenuItem.Name = "AreasAndCategoriesToolStripMenuItem"
        Me.AreasAndCategoriesToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.AreasAndCategoriesToolStripMenuItem.Text = "Edit Area and Category Links"
        '
        'CategoriesToolStripMenuItem
        '
        Me.CategoriesToolStripMenuItem.Name = "CategoriesToolStripMenuItem"
        Me.CategoriesToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.CategoriesToolStripMenuItem.Text = "Edit Categories"
        '
        'SelectDataFileToolStripMenuItem
        '
        Me.SelectDataFileToolStripMenuItem.Name = "SelectDataFileToolStripMenuItem"
        Me.SelectDataFileToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.SelectDataFileToolStripMenuItem.Text = "Select Data File"
        '
        'SelectRiskHazardChartToolStripMenuItem
        '
        Me.SelectRiskHazardChartToolStripMenuItem.Name = "SelectRiskHazardChartToolStripMenuItem"
        Me.SelectRiskHazardChartToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.SelectRiskHazardChartToolStripMenuItem.Text = "Select Risk/Hazard Chart"
        '
        'ChangeSecurityModeToolStripMenuItem
        '
        Me.ChangeSecurityModeToolStripMenuItem.Name = "ChangeSecurityModeToolStripMenuItem"
        Me.ChangeSecurityModeToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ChangeSecurityModeToolStripMenuItem.Text = "Change Security Mode"
        '
        'UserManagementToolStripMenuItem
        '
        Me.UserManagementToolStripMenuItem.Name = "UserManagementToolStripMenuItem"
        Me.UserManagementToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.UserManagementToolStripMenuItem.Text = "User Manager"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.EditLicenseToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'EditLicenseToolStripMenuItem
        '
        Me.EditLicenseToolStripMenuItem.Name = "EditLicenseToolStripMenuItem"
        Me.EditLicenseToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.EditLicenseToolStripMenuItem.Text = "Edit License"
        '
        'SplitContainer
        '
        Me.SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer.Name = "SplitContainer"
        Me.SplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.NewEventButton)
        Me.SplitContainer.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer.Panel1.Controls.Add(Me.CategoryGroupBox)
        Me.SplitContainer.Panel1.Controls.Add(Me.AreaGroupBox)
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.GroupBox4)
        Me.SplitContainer.Size = New System.Drawing.Size(927, 700)
        Me.SplitContainer.SplitterDistance = 302
        Me.SplitContainer.TabIndex = 6
        '
        'NewEventButton
        '
        Me.NewEventButton.Location = New System.Drawing.Point(601, 16)
        Me.NewEventButton.Name = "NewEventButton"
        Me.NewEventButton.Size = New System.Drawing.Size(136, 23)
        Me.NewEventButton.TabIndex = 8
        Me.NewEventButton.Text = "Create a New Event"
        Me.NewEventButton.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SummaryListView)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox3.Location = New System.Drawing.Point(339, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(256, 302)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Summary"
        '
        'SummaryListView
        '
        Me.SummaryListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SummaryListView.FullRowSelect = True
        Me.SummaryListView.Location = New System.Drawing.Point(3, 16)
        Me.SummaryListView.Name = "SummaryListView"
        Me.SummaryListView.Size = New System.Drawing.Size(250, 283)
        Me.SummaryListView.TabIndex = 3
        Me.SummaryListView.UseCompatibleStateImageBehavior = False
        Me.SummaryListView.View = System.Windows.Forms.View.Details
        '
        'CategoryGroupBox
        '
        Me.CategoryGroupBox.Controls.Add(Me.SubcategoryListBox)
        Me.CategoryGroupBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.CategoryGroupBox.Location = New System.Drawing.Point(139, 0)
        Me.CategoryGroupBox.Name = "CategoryGroupBox"
        Me.CategoryGroupBox.Size = New System.Drawing.Size(200, 302)
        Me.CategoryGroupBox.TabIndex = 6
        Me.CategoryGroupBox.TabStop = False
        Me.CategoryGroupBox.Text = "Category"
        '
        'SubcategoryListBox
        '
        Me.SubcategoryListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SubcategoryListBox.FormattingEnabled = True
        Me.SubcategoryListBox.Location = New System.Drawing.Point(3, 16)
        Me.SubcategoryListBox.Name = "SubcategoryListBox"
        Me.SubcategoryListBox.Size = New System.Drawing.Size(194, 277)
        Me.SubcategoryListBox.TabIndex = 1
        '
        'AreaGroupBox
        '
        Me.AreaGroupBox.Controls.Add(Me.AreaListBox)
        Me.AreaGroupBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.AreaGroupBox.Location = New System.Drawing.Point(0, 0)
        Me.AreaGroupBox.Name = "AreaGroupBox"
        Me.AreaGroupBox.Size = New System.Drawing.Size(139, 302)
        Me.AreaGroupBox.TabIndex = 5
        Me.AreaGroupBox.TabStop = False
        Me.AreaGroupBox.Text = "Area"
        '
        'AreaListBox
        '
        Me.AreaListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AreaListBox.FormattingEnabled = True
        Me.AreaListBox.Location = New System.Drawing.Point(3, 16)
        Me.AreaListBox.Name = "AreaListBox"
        Me.AreaListBox.Size = New System.Drawing.Size(133, 277)
        Me.AreaListBox.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.EventsListView)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(927, 394)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Events"
        '
        'EventsListView
        '
        Me.EventsListView.ContextMenuStrip = Me.EventsContextMenuStrip
        Me.EventsListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EventsListView.FullRowSelect = True
        Me.EventsListView.Location = New System.Drawing.Point(3, 16)
        Me.EventsListView.MultiSelect = False
        Me.EventsListView.Name = "EventsListView"
        Me.EventsListView.Size = New System.Drawing.Size(921, 375)
        Me.EventsListView.TabIndex = 2
        Me.EventsListView.UseCompatibleStateImageBehavior = False
        Me.EventsListView.View = System.Windows.Forms.View.Details
        '
        'EventsContextMenuStrip
        '
        Me.EventsContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewEventToolStripMenuItem1, Me.EditEventToolStripMenuItem1, Me.DeleteEventToolStripMenuItem1})
        Me.EventsContextMenuStrip.Name = "EventsContextMenuStrip"
        Me.EventsContextMenuStrip.Size = New System.Drawing.Size(148, 70)
        '
        'NewEventToolStripMenuItem1
        '
        Me.NewEventToolStripMenuItem1.Name = "NewEventToolStripMenuItem1"
        Me.NewEventToolStripMenuItem1.Size = New System.Drawing.Size(147, 22)
        Me.NewEventToolStripMenuItem1.Text = "&New Event"
        '
        'EditEventToolStripMenuItem1
        '
        Me.EditEventToolStripMenuItem1.Name = "EditEventToolStripMenuItem1"
        Me.EditEventToolStripMenuItem1.Size = New System.Drawing.Size(147, 22)
        Me.EditEventToolStripMenuItem1.Text = "&Edit Event"
        '
        'DeleteEventToolStripMenuItem1
        '
        Me.DeleteEventToolStripMenuItem1.Name = "DeleteEventToolStripMenuItem1"
        Me.DeleteEventToolStripMenuItem1.Size = New System.Drawing.Size(147, 22)
        Me.DeleteEventToolStripMenuItem1.Text = "&Delete Event"
        '
        'frmSMSMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(927, 724)
        Me.Controls.Add(Me.SplitContainer)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmSMSMain"
        Me.Text = "SMS"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel2.ResumeLayout(False)
        Me.SplitContainer.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.CategoryGroupBox.ResumeLayout(False)
        Me.AreaGroupBox.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.EventsContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdminToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents SummaryListView As System.Windows.Forms.ListView
    Friend WithEvents CategoryGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SubcategoryListBox As System.Windows.Forms.ListBox
    Friend WithEvents AreaGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents AreaListBox As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents EventsListView As System.Windows.Forms.ListView
    Friend WithEvents ExportSummaryToExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportEventsToExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditLicenseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewEventToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewEventButton As System.Windows.Forms.Button
    Friend WithEvents SelectDataFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectRiskHazardChartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AreasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AreasAndCategoriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeSecurityModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserManagementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditEventToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteEventToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EventsContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewEventToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditEventToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteEventToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

End Class
