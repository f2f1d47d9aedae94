<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDocument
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDocument))
        Me.frmMainMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContentLabel = New System.Windows.Forms.Label()
        Me.ContentTextBox = New System.Windows.Forms.TextBox()
        Me.ContentTypeLabel = New System.Windows.Forms.Label()
        Me.ContentTypeTextBox = New System.Windows.Forms.TextBox()
        Me.InactiveCheckBox = New System.Windows.Forms.CheckBox()
        Me.LastUpdatedLabel1 = New System.Windows.Forms.Label()
        Me.LastUpdatedLabel = New System.Windows.Forms.Label()
        Me.LastUpdatedByLabel1 = New System.Windows.Forms.Label()
        Me.LastUpdatedByLabel = New System.Windows.Forms.Label()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.frmMainMenuStrip.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmMainMenuStrip
        '
        Me.frmMainMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.frmMainMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.frmMainMenuStrip.Name = "frmMainMenuStrip"
        Me.frmMainMenuStrip.Size = New System.Drawing.Size(642, 24)
        Me.frmMainMenuStrip.TabIndex = 0
        Me.frmMainMenuStrip.Text = "frmMainMenuStrip"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'ContentLabel
        '
        Me.ContentLabel.AutoSize = True
        Me.ContentLabel.Location = New System.Drawing.Point(0, 90)
        Me.ContentLabel.Name = "ContentLabel"
        Me.ContentLabel.Size = New System.Drawing.Size(47, 13)
        Me.ContentLabel.TabIndex = 2
        Me.ContentLabel.Text = "Content:"
        '
        'ContentTextBox
        '
        Me.ContentTextBox.Location = New System.Drawing.Point(51, 87)
        Me.ContentTextBox.MaxLength = 4000
        Me.ContentTextBox.Multiline = True
        Me.ContentTextBox.Name = "ContentTextBox"
        Me.ContentTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ContentTextBox.Size = New System.Drawing.Size(579, 363)
        Me.ContentTextBox.TabIndex = 3
        '
        'ContentTypeLabel
        '
        Me.ContentTypeLabel.AutoSize = True
        Me.ContentTypeLabel.Location = New System.Drawing.Point(344, 64)
        Me.ContentTypeLabel.Name = "ContentTypeLabel"
        Me.ContentTypeLabel.Size = New System.Drawing.Size(74, 13)
        Me.ContentTypeLabel.TabIndex = 3
        Me.ContentTypeLabel.Text = "Content Type:"
        '
        'ContentTypeTextBox
        '
        Me.ContentTypeTextBox.Location = New System.Drawing.Point(421, 61)
        Me.ContentTypeTextBox.MaxLength = 4
        Me.ContentTypeTextBox.Name = "ContentTypeTextBox"
        Me.ContentTypeTextBox.ReadOnly = True
        Me.ContentTypeTextBox.Size = New System.Drawing.Size(100, 20)
        Me.ContentTypeTextBox.TabIndex = 4
        '
        'InactiveCheckBox
        '
        Me.InactiveCheckBox.AutoSize = True
        Me.InactiveCheckBox.Location = New System.Drawing.Point(536, 63)
        Me.InactiveCheckBox.Name = "InactiveCheckBox"
        Me.InactiveCheckBox.Size = New System.Drawing.Size(64, 17)
        Me.InactiveCheckBox.TabIndex = 4
        Me.InactiveCheckBox.Text = "Inactive"
        Me.InactiveCheckBox.UseVisualStyleBackColor = True
        '
        'LastUpdatedLabel1
        '
        Me.LastUpdatedLabel1.AutoSize = True
        Me.LastUpdatedLabel1.Location = New System.Drawing.Point(51, 464)
        Me.LastUpdatedLabel1.Name = "LastUpdatedLabel1"
        Me.LastUpdatedLabel1.Size = New System.Drawing.Size(74, 13)
        Me.LastUpdatedLabel1.TabIndex = 5
        Me.LastUpdatedLabel1.Text = "Last Updated:"
        '
        'LastUpdatedLabel
        '
        Me.LastUpdatedLabel.AutoSize = True
        Me.LastUpdatedLabel.Location = New System.Drawing.Point(142, 464)
        Me.LastUpdatedLabel.Name = "LastUpdatedLabel"
        Me.LastUpdatedLabel.Size = New System.Drawing.Size(68, 13)
        Me.LastUpdatedLabel.TabIndex = 6
        Me.LastUpdatedLabel.Text = "LastUpdated"
        '
        'LastUpdatedByLabel1
        '
        Me.LastUpdatedByLabel1.AutoSize = True
        Me.LastUpdatedByLabel1.Location = New System.Drawing.Point(324, 464)
        Me.LastUpdatedByLabel1.Name = "LastUpdatedByLabel1"
        Me.LastUpdatedByLabel1.Size = New System.Drawing.Size(89, 13)
        Me.LastUpdatedByLabel1.TabIndex = 6
        Me.LastUpdatedByLabel1.Text = "Last Updated By:"
        '
        'LastUpdatedByLabel
        '
        Me.LastUpdatedByLabel.AutoSize = True
        Me.LastUpdatedByLabel.Location = New System.Drawing.Point(428, 464)
        Me.LastUpdatedByLabel.Name = "LastUpdatedByLabel"
        Me.LastUpdatedByLabel.Size = New System.Drawing.Size(80, 13)
        Me.LastUpdatedByLabel.TabIndex = 7
        Me.LastUpdatedByLabel.Text = "LastUpdatedBy"
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(9, 64)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(38, 13)
        Me.NameLabel.TabIndex = 7
        Me.NameLabel.Text = "Name:"
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(51, 61)
        Me.NameTextBox.MaxLength = 50
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.ReadOnly = True
        Me.NameTextBox.Size = New System.Drawing.Size(274, 20)
        Me.NameTextBox.TabIndex = 8
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolStripButton, Me.toolStripSeparator})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(642, 25)
        Me.ToolStrip1.TabIndex = 9
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "&Save"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'frmDocument
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(642, 486)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.frmMainMenuStrip)
        Me.Controls.Add(Me.ContentLabel)
        Me.Controls.Add(Me.ContentTextBox)
        Me.Controls.Add(Me.ContentTypeLabel)
        Me.Controls.Add(Me.ContentTypeTextBox)
        Me.Controls.Add(Me.InactiveCheckBox)
        Me.Controls.Add(Me.LastUpdatedLabel1)
        Me.Controls.Add(Me.LastUpdatedLabel)
        Me.Controls.Add(Me.LastUpdatedByLabel1)
        Me.Controls.Add(Me.LastUpdatedByLabel)
        Me.Controls.Add(Me.NameLabel)
        Me.Controls.Add(Me.NameTextBox)
        Me.MainMenuStrip = Me.frmMainMenuStrip
        Me.Name = "frmDocument"
        Me.Text = "Document Properties"
        Me.frmMainMenuStrip.ResumeLayout(False)
        Me.frmMainMenuStrip.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents frmMainMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContentLabel As System.Windows.Forms.Label
    Friend WithEvents ContentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ContentTypeLabel As System.Windows.Forms.Label
    Friend WithEvents ContentTypeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InactiveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LastUpdatedLabel1 As System.Windows.Forms.Label
    Friend WithEvents LastUpdatedLabel As System.Windows.Forms.Label
    Friend WithEvents LastUpdatedByLabel1 As System.Windows.Forms.Label
    Friend WithEvents LastUpdatedByLabel As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
End Class
