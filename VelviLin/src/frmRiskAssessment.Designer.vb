<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRiskAssessment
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRiskAssessment))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeCriteriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditCriteriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LabelsAndScoringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ScoreToolStripLabel = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ScoreStatusToolStripLabel = New System.Windows.Forms.ToolStripLabel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.LastUpdatedToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.LastUpdatedByToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.DeviationAuthorizationTextBox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.UserText4TextBox = New System.Windows.Forms.TextBox
        Me.User4Label = New System.Windows.Forms.Label
        Me.UserText3TextBox = New System.Windows.Forms.TextBox
        Me.User3Label = New System.Windows.Forms.Label
        Me.DateLabel = New System.Windows.Forms.Label
        Me.dtpUserDate1 = New System.Windows.Forms.DateTimePicker
        Me.UserTextComboBox = New System.Windows.Forms.ComboBox
        Me.UserText2TextBox = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewCriteriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.User2Label = New System.Windows.Forms.Label
        Me.User1Label = New System.Windows.Forms.Label
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox
        Me.DescriptionLabel = New System.Windows.Forms.Label
        Me.C1FlexGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip.SuspendLayout()
        CType(Me.C1FlexGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(882, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.SaveToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ToolStripMenuItem1, Me.PrintToolStripMenuItem, Me.ToolStripMenuItem2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(113, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(113, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigurationToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'ConfigurationToolStripMenuItem
        '
        Me.ConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeCriteriaToolStripMenuItem, Me.EditCriteriaToolStripMenuItem, Me.LabelsAndScoringToolStripMenuItem})
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ConfigurationToolStripMenuItem.Text = "&Configuration"
        '
        'ChangeCriteriaToolStripMenuItem
        '
        Me.ChangeCriteriaToolStripMenuItem.Name = "ChangeCriteriaToolStripMenuItem"
        Me.ChangeCriteriaToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ChangeCriteriaToolStripMenuItem.Text = "Change Criteria"
        '
        'EditCriteriaToolStripMenuItem
        '
        Me.EditCriteriaToolStripMenuItem.Name = "EditCriteriaToolStripMenuItem"
        Me.EditCriteriaToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.EditCriteriaToolStripMenuItem.Text = "Edit Criteria"
        '
        'LabelsAndScoringToolStripMenuItem
        '
        Me.LabelsAndScoringToolStripMenuItem.Name = "LabelsAndScoringToolStripMenuItem"
        Me.LabelsAndScoringToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.LabelsAndScoringToolStripMenuItem.Text = "Labels and Scoring"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.PrintToolStripButton, Me.toolStripSeparator1, Me.ScoreToolStripLabel, Me.ToolStripSeparator2, Me.ScoreStatusToolStripLabel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(882, 27)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 24)
        Me.NewToolStripButton.Text = "&New"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 24)
        Me.SaveToolStripButton.Text = " "
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 24)
        Me.PrintToolStripButton.Text = "&Print"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'ScoreToolStripLabel
        '
        Me.ScoreToolStripLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScoreToolStripLabel.Name = "ScoreToolStripLabel"
        Me.ScoreToolStripLabel.Size = New System.Drawing.Size(200, 24)
        Me.ScoreToolStripLabel.Text = "ScoreToolStripLabel"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'ScoreStatusToolStripLabel
        '
        Me.ScoreStatusToolStripLabel.Font = New System.Drawing.Font("MS Reference Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScoreStatusToolStripLabel.Name = "ScoreStatusToolStripLabel"
        Me.ScoreStatusToolStripLabel.Size = New System.Drawing.Size(176, 24)
        Me.ScoreStatusToolStripLabel.Text = "ToolStripLabel1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LastUpdatedToolStripStatusLabel, Me.LastUpdatedByToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 588)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(882, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'LastUpdatedToolStripStatusLabel
        '
        Me.LastUpdatedToolStripStatusLabel.Name = "LastUpdatedToolStripStatusLabel"
        Me.LastUpdatedToolStripStatusLabel.Size = New System.Drawing.Size(111, 17)
        Me.LastUpdatedToolStripStatusLabel.Text = "ToolStripStatusLabel1"
        '
        'LastUpdatedByToolStripStatusLabel
        '
        Me.LastUpdatedByToolStripStatusLabel.Name = "LastUpdatedByToolStripStatusLabel"
        Me.LastUpdatedByToolStripStatusLabel.Size = New System.Drawing.Size(111, 17)
        Me.LastUpdatedByToolStripStatusLabel.Text = "ToolStripStatusLabel1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DeviationAuthorizationTextBox)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.UserText4TextBox)
        Me.Panel1.Controls.Add(Me.User4Label)
        Me.Panel1.Controls.Add(Me.UserText3TextBox)
        Me.Panel1.Controls.Add(Me.User3Label)
        Me.Panel1.Controls.Add(Me.DateLabel)
        Me.Panel1.Controls.Add(Me.dtpUserDate1)
        Me.Panel1.Controls.Add(Me.UserTextComboBox)
        Me.Panel1.Controls.Add(Me.UserText2TextBox)
        Me.Panel1.Controls.Add(Me.User2Label)
        Me.Panel1.Controls.Add(Me.User1Label)
        Me.Panel1.Controls.Add(Me.DescriptionTextBox)
        Me.Panel1.Controls.Add(Me.DescriptionLabel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 51)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(882, 97)
        Me.Panel1.TabIndex = 3
        '
        'DeviationAuthorizationTextBox
        '
        Me.DeviationAuthorizationTextBox.Location = New System.Drawing.Point(133, 71)
        Me.DeviationAuthorizationTextBox.MaxLength = 150
        Me.DeviationAuthorizationTextBox.Name = "DeviationAuthorizationTextBox"
        Me.DeviationAuthorizationTextBox.Size = New System.Drawing.Size(573, 20)
        Me.DeviationAuthorizationTextBox.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Deviation Authorization:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UserText4TextBox
        '
        Me.UserText4TextBox.Location = New System.Drawing.Point(554, 48)
        Me.UserText4TextBox.MaxLength = 30
        Me.UserText4TextBox.Name = "UserText4TextBox"
        Me.UserText4TextBox.Size = New System.Drawing.Size(152, 20)
        Me.UserText4TextBox.TabIndex = 16
        '
        'User4Label
        '
        Me.User4Label.Location = New System.Drawing.Point(421, 51)
        Me.User4Label.Name = "User4Label"
        Me.User4Label.Size = New System.Drawing.Size(127, 13)
        Me.User4Label.TabIndex = 15
        Me.User4Label.Text = "Misc:"
        Me.User4Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UserText3TextBox
        '
        Me.UserText3TextBox.Location = New System.Drawing.Point(554, 26)
        Me.UserText3TextBox.MaxLength = 30
        Me.UserText3TextBox.Name = "UserText3TextBox"
        Me.UserText3TextBox.Size = New System.Drawing.Size(152, 20)
        Me.UserText3TextBox.TabIndex = 14
        '
        'User3Label
        '
        Me.User3Label.Location = New System.Drawing.Point(421, 29)
        Me.User3Label.Name = "User3Label"
        Me.User3Label.Size = New System.Drawing.Size(127, 13)
        Me.User3Label.TabIndex = 13
        Me.User3Label.Text = "Misc:"
        Me.User3Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateLabel
        '
        Me.DateLabel.Location = New System.Drawing.Point(424, 7)
        Me.DateLabel.Name = "DateLabel"
        Me.DateLabel.Size = New System.Drawing.Size(124, 13)
        Me.DateLabel.TabIndex = 12
        Me.DateLabel.Text = "Date:"
        Me.DateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpUserDate1
        '
        Me.dtpUserDate1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpUserDate1.Location = New System.Drawing.Point(554, 3)
        Me.dtpUserDate1.Name = "dtpUserDate1"
        Me.dtpUserDate1.Size = New System.Drawing.Size(152, 20)
        Me.dtpUserDate1.TabIndex = 11
        '
        'UserTextComboBox
        '
        Me.UserTextComboBox.FormattingEnabled = True
        Me.UserTextComboBox.Location = New System.Drawing.Point(133, 26)
        Me.UserTextComboBox.Name = "UserTextComboBox"
        Me.UserTextComboBox.Size = New System.Drawing.Size(256, 21)
        Me.UserTextComboBox.TabIndex = 10
        '
        'UserText2TextBox
        '
        Me.UserText2TextBox.ContextMenuStrip = Me.ContextMenuStrip
        Me.UserText2TextBox.Location = New System.Drawing.Point(133, 48)
        Me.UserText2TextBox.MaxLength = 30
        Me.UserText2TextBox.Name = "UserText2TextBox"
        Me.UserText2TextBox.Size = New System.Drawing.Size(256, 20)
        Me.UserText2TextBox.TabIndex = 6
        '
        'ContextMenuStrip
        '
        Me.ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewCriteriaToolStripMenuItem, Me.EditToolStripMenuItem1})
        Me.ContextMenuStrip.Name = "ContextMenuStrip"
        Me.ContextMenuStrip.Size = New System.Drawing.Size(145, 48)
        '
        'NewCriteriaToolStripMenuItem
        '
        Me.NewCriteriaToolStripMenuItem.Name = "NewCriteriaToolStripMenuItem"
        Me.NewCriteriaToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.NewCriteriaToolStripMenuItem.Text = "New Criteria"
        '
        'EditToolStripMenuItem1
        '
        Me.EditToolStripMenuItem1.Name = "EditToolStripMenuItem1"
        Me.EditToolStripMenuItem1.Size = New System.Drawing.Size(144, 22)
        Me.EditToolStripMenuItem1.Text = "Edit Criteria"
        '
        'User2Label
        '
        Me.User2Label.Location = New System.Drawing.Point(0, 51)
        Me.User2Label.Name = "User2Label"
        Me.User2Label.Size = New System.Drawing.Size(127, 13)
        Me.User2Label.TabIndex = 5
        Me.User2Label.Text = "Misc:"
        Me.User2Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'User1Label
        '
        Me.User1Label.Location = New System.Drawing.Point(3, 29)
        Me.User1Label.Name = "User1Label"
        Me.User1Label.Size = New System.Drawing.Size(124, 13)
        Me.User1Label.TabIndex = 3
        Me.User1Label.Text = "Aircraft:"
        Me.User1Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(133, 4)
        Me.DescriptionTextBox.MaxLength = 150
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.DescriptionTextBox.Size = New System.Drawing.Size(256, 20)
        Me.DescriptionTextBox.TabIndex = 2
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Location = New System.Drawing.Point(3, 7)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.Size = New System.Drawing.Size(124, 13)
        Me.DescriptionLabel.TabIndex = 1
        Me.DescriptionLabel.Text = "Description"
        Me.DescriptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1FlexGrid
        '
        Me.C1FlexGrid.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Spill
        Me.C1FlexGrid.AutoGenerateColumns = False
        Me.C1FlexGrid.ColumnInfo = "10,1,0,0,0,85,Columns:6{AllowSorting:False;AllowDragging:False;AllowEditing:False" & _
            ";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.C1FlexGrid.ContextMenuStrip = Me.ContextMenuStrip
        Me.C1FlexGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid.Location = New System.Drawing.Point(0, 148)
        Me.C1FlexGrid.Name = "C1FlexGrid"
        Me.C1FlexGrid.Rows.Count = 2
        Me.C1FlexGrid.Rows.DefaultSize = 17
        Me.C1FlexGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid.Size = New System.Drawing.Size(882, 440)
        Me.C1FlexGrid.TabIndex = 6
        '
        'ToolTip
        '
        Me.ToolTip.Active = False
        '
        'frmRiskAssessment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(882, 610)
        Me.Controls.Add(Me.C1FlexGrid)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmRiskAssessment"
        Me.Text = "frmRiskAssessment"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip.ResumeLayout(False)
        CType(Me.C1FlexGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents UserText2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents User2Label As System.Windows.Forms.Label
    Friend WithEvents User1Label As System.Windows.Forms.Label
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserTextComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents dtpUserDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeCriteriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditCriteriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelsAndScoringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewCriteriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScoreToolStripLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ScoreStatusToolStripLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LastUpdatedToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LastUpdatedByToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents UserText3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents User3Label As System.Windows.Forms.Label
    Friend WithEvents UserText4TextBox As System.Windows.Forms.TextBox
    Friend WithEvents User4Label As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeviationAuthorizationTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents C1FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
