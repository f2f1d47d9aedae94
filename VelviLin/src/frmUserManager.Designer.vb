<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserManager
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddUsersToGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.UsersListView = New System.Windows.Forms.ListView()
        Me.NameColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.FullNameColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.LastLoginColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.DisabledColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.GroupsListView = New System.Windows.Forms.ListView()
        Me.GroupColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.DescriptionColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.MembersColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.RightsColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.MenuStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(640, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewUserToolStripMenuItem, Me.EditUserToolStripMenuItem, Me.AddUsersToGroupToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewUserToolStripMenuItem
        '
        Me.NewUserToolStripMenuItem.Name = "NewUserToolStripMenuItem"
        Me.NewUserToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.NewUserToolStripMenuItem.Text = "&New User"
        '
        'EditUserToolStripMenuItem
        '
        Me.EditUserToolStripMenuItem.Name = "EditUserToolStripMenuItem"
        Me.EditUserToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.EditUserToolStripMenuItem.Text = "&Edit User"
        '
        'AddUsersToGroupToolStripMenuItem
        '
        Me.AddUsersToGroupToolStripMenuItem.Name = "AddUsersToGroupToolStripMenuItem"
        Me.AddUsersToGroupToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AddUsersToGroupToolStripMenuItem.Text = "&Add Users to Group..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(197, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.UsersListView)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupsListView)
        Me.SplitContainer1.Size = New System.Drawing.Size(640, 456)
        Me.SplitContainer1.SplitterDistance = 240
        Me.SplitContainer1.TabIndex = 1
        '
        'UsersListView
        '
        Me.UsersListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameColumnHeader, Me.FullNameColumnHeader, Me.LastLoginColumnHeader, Me.DisabledColumnHeader})
        Me.UsersListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsersListView.FullRowSelect = True
        Me.UsersListView.HideSelection = False
        Me.UsersListView.Location = New System.Drawing.Point(0, 0)
        Me.UsersListView.MultiSelect = False
        Me.UsersListView.Name = "UsersListView"
        Me.UsersListView.Size = New System.Drawing.Size(640, 240)
        Me.UsersListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.UsersListView.TabIndex = 0
        Me.UsersListView.UseCompatibleStateImageBehavior = False
        Me.UsersListView.View = System.Windows.Forms.View.Details
        '
        'NameColumnHeader
        '
        Me.NameColumnHeader.Text = "User Name"
        Me.NameColumnHeader.Width = 130
        '
        'FullNameColumnHeader
        '
        Me.FullNameColumnHeader.Text = "Full Name"
        Me.FullNameColumnHeader.Width = 200
        '
        'LastLoginColumnHeader
        '
        Me.LastLoginColumnHeader.Text = "Last Login"
        Me.LastLoginColumnHeader.Width = 110
        '
        'DisabledColumnHeader
        '
        Me.DisabledColumnHeader.Text = "Disabled"
        Me.DisabledColumnHeader.Width = 60
        '
        'GroupsListView
        '
        Me.GroupsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.GroupColumnHeader, Me.DescriptionColumnHeader, Me.MembersColumnHeader, Me.RightsColumnHeader})
        Me.GroupsListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupsListView.FullRowSelect = True
        Me.GroupsListView.HideSelection = False
        Me.GroupsListView.Location = New System.Drawing.Point(0, 0)
        Me.GroupsListView.MultiSelect = False
        Me.GroupsListView.Name = "GroupsListView"
        Me.GroupsListView.ShowItemToolTips = True
        Me.GroupsListView.Size = New System.Drawing.Size(640, 212)
        Me.GroupsListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.GroupsListView.TabIndex = 0
        Me.GroupsListView.UseCompatibleStateImageBehavior = False
        Me.GroupsListView.View = System.Windows.Forms.View.Details
        '
        'GroupColumnHeader
        '
        Me.GroupColumnHeader.Text = "Group"
        Me.GroupColumnHeader.Width = 130
        '
        'DescriptionColumnHeader
        '
        Me.DescriptionColumnHeader.Text = "Description"
        Me.DescriptionColumnHeader.Width = 200
        '
        'MembersColumnHeader
        '
        Me.MembersColumnHeader.Text = "Members"
        Me.MembersColumnHeader.Width = 130
        '
        'RightsColumnHeader
        '
        Me.RightsColumnHeader.Text = "Rights"
        Me.RightsColumnHeader.Width = 600
        '
        'frmUserManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmUserManager"
        Me.Text = "User Manager"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewUserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditUserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddUsersToGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents UsersListView As System.Windows.Forms.ListView
    Friend WithEvents NameColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents FullNameColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents LastLoginColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents DisabledColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupsListView As System.Windows.Forms.ListView
    Friend WithEvents GroupColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents DescriptionColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents MembersColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents RightsColumnHeader As System.Windows.Forms.ColumnHeader
End Class
