<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemUserProperties
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSystemUserProperties))
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.MainMenu1 = New System.Windows.Forms.MenuStrip
    Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
    Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem
    Me.s1 = New System.Windows.Forms.ToolStripSeparator
    Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
    Me.chkAccountDisabled = New System.Windows.Forms.CheckBox
    Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
    Me.Toolbar = New System.Windows.Forms.ToolStrip
    Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
    Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
    Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
    Me.txtSecType = New System.Windows.Forms.TextBox
    Me.cmdRemove = New System.Windows.Forms.Button
    Me.cmdAdd = New System.Windows.Forms.Button
    Me.lstNotMemberOf = New System.Windows.Forms.ListView
    Me.NotMemberColumnHeader = New System.Windows.Forms.ColumnHeader
    Me.txtFullName = New System.Windows.Forms.TextBox
    Me.txtName = New System.Windows.Forms.TextBox
    Me.lstMemberOf = New System.Windows.Forms.ListView
    Me.MemberColumnHeader = New System.Windows.Forms.ColumnHeader
    Me.Label6 = New System.Windows.Forms.Label
    Me.lblLastModified = New System.Windows.Forms.Label
    Me.lblSecType = New System.Windows.Forms.Label
    Me.Label5 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.lblLastLogin = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.txbContact = New VelviLin.TextBrowse
    Me.MainMenu1.SuspendLayout()
    Me.Toolbar.SuspendLayout()
    Me.SuspendLayout()
    '
    'MainMenu1
    '
    Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
    Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
    Me.MainMenu1.Name = "MainMenu1"
    Me.MainMenu1.Size = New System.Drawing.Size(376, 24)
    Me.MainMenu1.TabIndex = 18
    '
    'mnuFile
    '
    Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuSave, Me.mnuDelete, Me.s1, Me.mnuExit})
    Me.mnuFile.Name = "mnuFile"
    Me.mnuFile.Size = New System.Drawing.Size(35, 20)
    Me.mnuFile.Text = "File"
    '
    'mnuNew
    '
    Me.mnuNew.Name = "mnuNew"
    Me.mnuNew.Size = New System.Drawing.Size(105, 22)
    Me.mnuNew.Text = "New"
    '
    'mnuSave
    '
    Me.mnuSave.Name = "mnuSave"
    Me.mnuSave.Size = New System.Drawing.Size(105, 22)
    Me.mnuSave.Text = "Save"
    '
    'mnuDelete
    '
    Me.mnuDelete.Name = "mnuDelete"
    Me.mnuDelete.Size = New System.Drawing.Size(105, 22)
    Me.mnuDelete.Text = "Delete"
    '
    's1
    '
    Me.s1.Name = "s1"
    Me.s1.Size = New System.Drawing.Size(102, 6)
    '
    'mnuExit
    '
    Me.mnuExit.Name = "mnuExit"
    Me.mnuExit.Size = New System.Drawing.Size(105, 22)
    Me.mnuExit.Text = "E&xit"
    '
    'chkAccountDisabled
    '
    Me.chkAccountDisabled.AutoSize = True
    Me.chkAccountDisabled.Location = New System.Drawing.Point(18, 273)
    Me.chkAccountDisabled.Name = "chkAccountDisabled"
    Me.chkAccountDisabled.Size = New System.Drawing.Size(110, 17)
    Me.chkAccountDisabled.TabIndex = 10
    Me.chkAccountDisabled.Text = "Account Disabled"
    '
    'ImageList
    '
    Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImageList.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.ImageList.Images.SetKeyName(0, "")
    Me.ImageList.Images.SetKeyName(1, "")
    Me.ImageList.Images.SetKeyName(2, "")
    Me.ImageList.Images.SetKeyName(3, "")
    Me.ImageList.Images.SetKeyName(4, "")
    Me.ImageList.Images.SetKeyName(5, "")
    Me.ImageList.Images.SetKeyName(6, "")
    '
    'Toolbar
    '
    Me.Toolbar.ImageList = Me.ImageList
    Me.Toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton})
    Me.Toolbar.Location = New System.Drawing.Point(0, 24)
    Me.Toolbar.Name = "Toolbar"
    Me.Toolbar.Size = New System.Drawing.Size(376, 25)
    Me.Toolbar.TabIndex = 13
    '
    'NewToolStripButton
    '
    Me.NewToolStripButton.AutoSize = False
    Me.NewToolStripButton.ImageIndex = 0
    Me.NewToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.NewToolStripButton.Name = "NewToolStripButton"
    Me.NewToolStripButton.Size = New System.Drawing.Size(24, 21)
    Me.NewToolStripButton.Tag = "New"
    Me.NewToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.NewToolStripButton.ToolTipText = "New"
    '
    'SaveToolStripButton
    '
    Me.SaveToolStripButton.AutoSize = False
    Me.SaveToolStripButton.ImageIndex = 2
    Me.SaveToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.SaveToolStripButton.Name = "SaveToolStripButton"
    Me.SaveToolStripButton.Size = New System.Drawing.Size(24, 21)
    Me.SaveToolStripButton.Tag = "Save"
    Me.SaveToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.SaveToolStripButton.ToolTipText = "Save"
    '
    'DeleteToolStripButton
    '
    Me.DeleteToolStripButton.AutoSize = False
    Me.DeleteToolStripButton.ImageIndex = 6
    Me.DeleteToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
    Me.DeleteToolStripButton.Size = New System.Drawing.Size(24, 21)
    Me.DeleteToolStripButton.Tag = "Delete"
    Me.DeleteToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.DeleteToolStripButton.ToolTipText = "Delete"
    '
    'txtSecType
    '
    Me.txtSecType.Location = New System.Drawing.Point(72, 111)
    Me.txtSecType.MaxLength = 30
    Me.txtSecType.Name = "txtSecType"
    Me.txtSecType.Size = New System.Drawing.Size(292, 20)
    Me.txtSecType.TabIndex = 3
    Me.txtSecType.Visible = False
    '
    'cmdRemove
    '
    Me.cmdRemove.Location = New System.Drawing.Point(154, 230)
    Me.cmdRemove.Name = "cmdRemove"
    Me.cmdRemove.Size = New System.Drawing.Size(74, 21)
    Me.cmdRemove.TabIndex = 9
    Me.cmdRemove.Text = "<-&Remove"
    '
    'cmdAdd
    '
    Me.cmdAdd.Location = New System.Drawing.Point(154, 203)
    Me.cmdAdd.Name = "cmdAdd"
    Me.cmdAdd.Size = New System.Drawing.Size(74, 21)
    Me.cmdAdd.TabIndex = 7
    Me.cmdAdd.Text = "&Add->"
    '
    'lstNotMemberOf
    '
    Me.lstNotMemberOf.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NotMemberColumnHeader})
    Me.lstNotMemberOf.FullRowSelect = True
    Me.lstNotMemberOf.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
    Me.lstNotMemberOf.HideSelection = False
    Me.lstNotMemberOf.Location = New System.Drawing.Point(18, 182)
    Me.lstNotMemberOf.Name = "lstNotMemberOf"
    Me.lstNotMemberOf.Size = New System.Drawing.Size(130, 90)
    Me.lstNotMemberOf.TabIndex = 6
    Me.lstNotMemberOf.UseCompatibleStateImageBehavior = False
    Me.lstNotMemberOf.View = System.Windows.Forms.View.Details
    '
    'NotMemberColumnHeader
    '
    Me.NotMemberColumnHeader.Text = "Group"
    Me.NotMemberColumnHeader.Width = 106
    '
    'txtFullName
    '
    Me.txtFullName.Location = New System.Drawing.Point(72, 87)
    Me.txtFullName.MaxLength = 30
    Me.txtFullName.Name = "txtFullName"
    Me.txtFullName.Size = New System.Drawing.Size(292, 20)
    Me.txtFullName.TabIndex = 2
    '
    'txtName
    '
    Me.txtName.Location = New System.Drawing.Point(72, 61)
    Me.txtName.MaxLength = 20
    Me.txtName.Name = "txtName"
    Me.txtName.Size = New System.Drawing.Size(292, 20)
    Me.txtName.TabIndex = 1
    '
    'lstMemberOf
    '
    Me.lstMemberOf.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.MemberColumnHeader})
    Me.lstMemberOf.FullRowSelect = True
    Me.lstMemberOf.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
    Me.lstMemberOf.HideSelection = False
    Me.lstMemberOf.Location = New System.Drawing.Point(234, 182)
    Me.lstMemberOf.Name = "lstMemberOf"
    Me.lstMemberOf.Size = New System.Drawing.Size(130, 90)
    Me.lstMemberOf.TabIndex = 8
    Me.lstMemberOf.UseCompatibleStateImageBehavior = False
    Me.lstMemberOf.View = System.Windows.Forms.View.Details
    '
    'MemberColumnHeader
    '
    Me.MemberColumnHeader.Text = "Group"
    Me.MemberColumnHeader.Width = 106
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(18, 137)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(44, 13)
    Me.Label6.TabIndex = 0
    Me.Label6.Text = "Contact"
    '
    'lblLastModified
    '
    Me.lblLastModified.Anchor = System.Windows.Forms.AnchorStyles.Top
    Me.lblLastModified.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblLastModified.Location = New System.Drawing.Point(18, 296)
    Me.lblLastModified.Name = "lblLastModified"
    Me.lblLastModified.Size = New System.Drawing.Size(346, 14)
    Me.lblLastModified.TabIndex = 0
    Me.lblLastModified.Text = "Last Modified By:"
    Me.lblLastModified.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'lblSecType
    '
    Me.lblSecType.AutoSize = True
    Me.lblSecType.Location = New System.Drawing.Point(18, 113)
    Me.lblSecType.Name = "lblSecType"
    Me.lblSecType.Size = New System.Drawing.Size(50, 13)
    Me.lblSecType.TabIndex = 0
    Me.lblSecType.Text = "SecType"
    Me.lblSecType.Visible = False
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(20, 169)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(79, 13)
    Me.Label5.TabIndex = 0
    Me.Label5.Text = "Not Member Of"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(226, 167)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(62, 13)
    Me.Label4.TabIndex = 0
    Me.Label4.Text = "Member Of:"
    '
    'lblLastLogin
    '
    Me.lblLastLogin.Anchor = System.Windows.Forms.AnchorStyles.Top
    Me.lblLastLogin.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblLastLogin.Location = New System.Drawing.Point(18, 310)
    Me.lblLastLogin.Name = "lblLastLogin"
    Me.lblLastLogin.Size = New System.Drawing.Size(346, 14)
    Me.lblLastLogin.TabIndex = 0
    Me.lblLastLogin.Text = "Last Login:"
    Me.lblLastLogin.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(18, 91)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(54, 13)
    Me.Label2.TabIndex = 0
    Me.Label2.Text = "Full Name"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(18, 65)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(35, 13)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Name"
    '
    'txbContact
    '
    Me.txbContact.Location = New System.Drawing.Point(72, 136)
    Me.txbContact.Name = "txbContact"
    Me.txbContact.Size = New System.Drawing.Size(292, 20)
    Me.txbContact.TabIndex = 4
    '
    'frmSystemUserProperties
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(376, 333)
    Me.Controls.Add(Me.txbContact)
    Me.Controls.Add(Me.chkAccountDisabled)
    Me.Controls.Add(Me.Toolbar)
    Me.Controls.Add(Me.txtSecType)
    Me.Controls.Add(Me.cmdRemove)
    Me.Controls.Add(Me.cmdAdd)
    Me.Controls.Add(Me.lstNotMemberOf)
    Me.Controls.Add(Me.txtFullName)
    Me.Controls.Add(Me.txtName)
    Me.Controls.Add(Me.lstMemberOf)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.lblLastModified)
    Me.Controls.Add(Me.lblSecType)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.lblLastLogin)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.MainMenu1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(10, 45)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmSystemUserProperties"
    Me.Text = "System User Properties"
    Me.MainMenu1.ResumeLayout(False)
    Me.MainMenu1.PerformLayout()
    Me.Toolbar.ResumeLayout(False)
    Me.Toolbar.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
  Public WithEvents ImageList As System.Windows.Forms.ImageList
  Public WithEvents Toolbar As System.Windows.Forms.ToolStrip
  Friend WithEvents lstNotMemberOf As System.Windows.Forms.ListView
  Friend WithEvents lstMemberOf As System.Windows.Forms.ListView
  Friend WithEvents chkAccountDisabled As System.Windows.Forms.CheckBox
  Friend WithEvents txtSecType As System.Windows.Forms.TextBox
  Friend WithEvents txtFullName As System.Windows.Forms.TextBox
  Friend WithEvents txtName As System.Windows.Forms.TextBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents lblLastModified As System.Windows.Forms.Label
  Friend WithEvents lblSecType As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents lblLastLogin As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents cmdRemove As System.Windows.Forms.Button
  Friend WithEvents cmdAdd As System.Windows.Forms.Button
  Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents s1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
  Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
  Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
  Friend WithEvents NotMemberColumnHeader As System.Windows.Forms.ColumnHeader
  Friend WithEvents MemberColumnHeader As System.Windows.Forms.ColumnHeader
  Public WithEvents txbContact As VelviLin.TextBrowse
#End Region
End Class
