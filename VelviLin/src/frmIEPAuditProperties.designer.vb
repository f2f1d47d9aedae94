Partial Class frmIEPAuditProperties
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIEPAuditProperties))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewEventToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SpellCheckToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CategoryComboBox = New System.Windows.Forms.ComboBox()
        Me.AreaComboBox = New System.Windows.Forms.ComboBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.tabDocuments = New System.Windows.Forms.TabControl()
        Me.tabAuditArea = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rtfOtherWitnesess = New System.Windows.Forms.RichTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rtfPartiesInvolved = New System.Windows.Forms.RichTextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rtfAuditDescription = New System.Windows.Forms.RichTextBox()
        Me.ReportedByGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAuditLeaderEMail = New System.Windows.Forms.TextBox()
        Me.txtAuditLeaderPhoneNumber = New System.Windows.Forms.TextBox()
        Me.txtAuditLeaderTitle = New System.Windows.Forms.TextBox()
        Me.txtAuditLeaderName = New System.Windows.Forms.TextBox()
        Me.grpTimeofEvent = New System.Windows.Forms.GroupBox()
        Me.FallCheckBox = New System.Windows.Forms.CheckBox()
        Me.SummerCheckBox = New System.Windows.Forms.CheckBox()
        Me.SpringCheckBox = New System.Windows.Forms.CheckBox()
        Me.WinterCheckBox = New System.Windows.Forms.CheckBox()
        Me.NightCheckBox = New System.Windows.Forms.CheckBox()
        Me.DayCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dtpDateOfAudit = New System.Windows.Forms.DateTimePicker()
        Me.tabAuditFindings = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtAuditLeaderEMail2 = New System.Windows.Forms.TextBox()
        Me.txtAuditLeaderPhoneNumber2 = New System.Windows.Forms.TextBox()
        Me.txtAuditLeaderTitle2 = New System.Windows.Forms.TextBox()
        Me.txtAuditLeaderName2 = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rtfAuditFindings = New System.Windows.Forms.RichTextBox()
        Me.tabResolution = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtResolutionByPhoneNumber = New System.Windows.Forms.TextBox()
        Me.txtResolutionByEMail = New System.Windows.Forms.TextBox()
        Me.txtResolutionByTitle = New System.Windows.Forms.TextBox()
        Me.txtResolutionByName = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.rtfResolution = New System.Windows.Forms.RichTextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.NoRiskCheckBox = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ScorePictureBox = New System.Windows.Forms.PictureBox()
        Me.ScoreLabel = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.SeverityGroupBox = New System.Windows.Forms.GroupBox()
        Me.CategoryE_RadioButton = New System.Windows.Forms.RadioButton()
        Me.CategoryD_RadioButton = New System.Windows.Forms.RadioButton()
        Me.CategoryC_RadioButton = New System.Windows.Forms.RadioButton()
        Me.CategoryB_RadioButton = New System.Windows.Forms.RadioButton()
        Me.CategoryA_RadioButton = New System.Windows.Forms.RadioButton()
        Me.LikelihoodGroupBox = New System.Windows.Forms.GroupBox()
        Me.ExtremelyRareRadioButton = New System.Windows.Forms.RadioButton()
        Me.RareLikelihoodRadioButton = New System.Windows.Forms.RadioButton()
        Me.HighLikelihoodRadioButton = New System.Windows.Forms.RadioButton()
        Me.MediumLikelihoodRadioButton = New System.Windows.Forms.RadioButton()
        Me.VeryRareLikelihoodRadioButton = New System.Windows.Forms.RadioButton()
        Me.LowLikelihoodRadioButton = New System.Windows.Forms.RadioButton()
        Me.tabTrainingRequired = New System.Windows.Forms.TabPage()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.dtpTrainingCompleted = New System.Windows.Forms.DateTimePicker()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TrainingRequiredForTextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.rtfTrainingRequired = New System.Windows.Forms.RichTextBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TrainingByEMailTextBox = New System.Windows.Forms.TextBox()
        Me.TrainingByPhoneNumberTextBox = New System.Windows.Forms.TextBox()
        Me.TrainingByTitleTextBox = New System.Windows.Forms.TextBox()
        Me.TrainingByNameTextBox = New System.Windows.Forms.TextBox()
        Me.tabProcedure = New System.Windows.Forms.TabPage()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.rtfProcedure = New System.Windows.Forms.RichTextBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.ManualCompletedDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ProcedureAddedToTextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ProcedureRevisedByTextBox = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ResolutionTabPage = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.dtpMeetingDate = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.rtfClosedBy = New System.Windows.Forms.RichTextBox()
        Me.dtpClosed = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1Spell1 = New C1.Win.C1Spell.C1Spell()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.tabDocuments.SuspendLayout()
        Me.tabAuditArea.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ReportedByGroupBox.SuspendLayout()
        Me.grpTimeofEvent.SuspendLayout()
        Me.tabAuditFindings.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.tabResolution.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScorePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SeverityGroupBox.SuspendLayout()
        Me.LikelihoodGroupBox.SuspendLayout()
        Me.tabTrainingRequired.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.tabProcedure.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.ResolutionTabPage.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(895, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewEventToolStripMenuItem, Me.SaveToolStripMenuItem, Me.ToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewEventToolStripMenuItem
        '
        Me.NewEventToolStripMenuItem.Name = "NewEventToolStripMenuItem"
        Me.NewEventToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NewEventToolStripMenuItem.Text = "&New Audit"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(149, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.PrintToolStripButton, Me.toolStripSeparator, Me.SpellCheckToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(895, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "&New"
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
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "&Print"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'SpellCheckToolStripButton
        '
        Me.SpellCheckToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SpellCheckToolStripButton.Image = CType(resources.GetObject("SpellCheckToolStripButton.Image"), System.Drawing.Image)
        Me.SpellCheckToolStripButton.ImageTransparentColor = System.Drawing.Color.Silver
        Me.SpellCheckToolStripButton.Name = "SpellCheckToolStripButton"
        Me.SpellCheckToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SpellCheckToolStripButton.Text = "ToolStripButton1"
        Me.SpellCheckToolStripButton.ToolTipText = "Spell Check"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.CategoryComboBox)
        Me.Panel1.Controls.Add(Me.AreaComboBox)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(895, 37)
        Me.Panel1.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(236, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(131, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Audit Specific Description:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Area:"
        '
        'CategoryComboBox
        '
        Me.CategoryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoryComboBox.FormattingEnabled = True
        Me.CategoryComboBox.Location = New System.Drawing.Point(373, 8)
        Me.CategoryComboBox.Name = "CategoryComboBox"
        Me.CategoryComboBox.Size = New System.Drawing.Size(194, 21)
        Me.CategoryComboBox.TabIndex = 3
        '
        'AreaComboBox
        '
        Me.AreaComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AreaComboBox.FormattingEnabled = True
        Me.AreaComboBox.Location = New System.Drawing.Point(47, 8)
        Me.AreaComboBox.Name = "AreaComboBox"
        Me.AreaComboBox.Size = New System.Drawing.Size(179, 21)
        Me.AreaComboBox.TabIndex = 2
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 86)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tabDocuments)
        Me.SplitContainer1.Size = New System.Drawing.Size(895, 592)
        Me.SplitContainer1.SplitterDistance = 864
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 2
        '
        'tabDocuments
        '
        Me.tabDocuments.Controls.Add(Me.tabAuditArea)
        Me.tabDocuments.Controls.Add(Me.tabAuditFindings)
        Me.tabDocuments.Controls.Add(Me.tabResolution)
        Me.tabDocuments.Controls.Add(Me.TabPage1)
        Me.tabDocuments.Controls.Add(Me.tabTrainingRequired)
        Me.tabDocuments.Controls.Add(Me.tabProcedure)
        Me.tabDocuments.Controls.Add(Me.ResolutionTabPage)
        Me.tabDocuments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDocuments.Location = New System.Drawing.Point(0, 0)
        Me.tabDocuments.Multiline = True
        Me.tabDocuments.Name = "tabDocuments"
        Me.tabDocuments.SelectedIndex = 0
        Me.tabDocuments.Size = New System.Drawing.Size(860, 588)
        Me.tabDocuments.TabIndex = 1
        '
        'tabAuditArea
        '
        Me.tabAuditArea.Controls.Add(Me.GroupBox4)
        Me.tabAuditArea.Controls.Add(Me.GroupBox3)
        Me.tabAuditArea.Controls.Add(Me.GroupBox2)
        Me.tabAuditArea.Controls.Add(Me.ReportedByGroupBox)
        Me.tabAuditArea.Controls.Add(Me.grpTimeofEvent)
        Me.tabAuditArea.Location = New System.Drawing.Point(4, 22)
        Me.tabAuditArea.Name = "tabAuditArea"
        Me.tabAuditArea.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAuditArea.Size = New System.Drawing.Size(852, 562)
        Me.tabAuditArea.TabIndex = 0
        Me.tabAuditArea.Text = "Audit Area/Specific"
        Me.tabAuditArea.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rtfOtherWitnesess)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 143)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(782, 67)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Other Audit Team Members  (Name, Company, Title, Phone, E-Mail)"
        '
        'rtfOtherWitnesess
        '
        Me.rtfOtherWitnesess.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfOtherWitnesess.Location = New System.Drawing.Point(3, 16)
        Me.rtfOtherWitnesess.Name = "rtfOtherWitnesess"
        Me.rtfOtherWitnesess.Size = New System.Drawing.Size(776, 48)
        Me.rtfOtherWitnesess.TabIndex = 1
        Me.rtfOtherWitnesess.Text = ""
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rtfPartiesInvolved)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 82)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(782, 55)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Dept./Leader Audited (Name, Company, Title, Phone, E-Mail)"
        '
        'rtfPartiesInvolved
        '
        Me.rtfPartiesInvolved.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfPartiesInvolved.Location = New System.Drawing.Point(3, 16)
        Me.rtfPartiesInvolved.Name = "rtfPartiesInvolved"
        Me.rtfPartiesInvolved.Size = New System.Drawing.Size(776, 36)
        Me.rtfPartiesInvolved.TabIndex = 1
        Me.rtfPartiesInvolved.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rtfAuditDescription)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 216)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(782, 237)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Audit Area/Specific Description"
        '
        'rtfAuditDescription
        '
        Me.rtfAuditDescription.AcceptsTab = True
        Me.rtfAuditDescription.AutoWordSelection = True
        Me.rtfAuditDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfAuditDescription.EnableAutoDragDrop = True
        Me.rtfAuditDescription.Location = New System.Drawing.Point(3, 16)
        Me.rtfAuditDescription.Name = "rtfAuditDescription"
        Me.rtfAuditDescription.Size = New System.Drawing.Size(776, 218)
        Me.rtfAuditDescription.TabIndex = 2
        Me.rtfAuditDescription.Text = ""
        '
        'ReportedByGroupBox
        '
        Me.ReportedByGroupBox.Controls.Add(Me.Label4)
        Me.ReportedByGroupBox.Controls.Add(Me.Label3)
        Me.ReportedByGroupBox.Controls.Add(Me.Label2)
        Me.ReportedByGroupBox.Controls.Add(Me.Label1)
        Me.ReportedByGroupBox.Controls.Add(Me.txtAuditLeaderEMail)
        Me.ReportedByGroupBox.Controls.Add(Me.txtAuditLeaderPhoneNumber)
        Me.ReportedByGroupBox.Controls.Add(Me.txtAuditLeaderTitle)
        Me.ReportedByGroupBox.Controls.Add(Me.txtAuditLeaderName)
        Me.ReportedByGroupBox.Location = New System.Drawing.Point(383, 6)
        Me.ReportedByGroupBox.Name = "ReportedByGroupBox"
        Me.ReportedByGroupBox.Size = New System.Drawing.Size(405, 70)
        Me.ReportedByGroupBox.TabIndex = 3
        Me.ReportedByGroupBox.TabStop = False
        Me.ReportedByGroupBox.Text = "Audit Leader"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(201, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "E-Mail:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(201, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Phone Number:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Title:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Name:"
        '
        'txtAuditLeaderEMail
        '
        Me.txtAuditLeaderEMail.Location = New System.Drawing.Point(246, 38)
        Me.txtAuditLeaderEMail.Name = "txtAuditLeaderEMail"
        Me.txtAuditLeaderEMail.Size = New System.Drawing.Size(142, 20)
        Me.txtAuditLeaderEMail.TabIndex = 3
        '
        'txtAuditLeaderPhoneNumber
        '
        Me.txtAuditLeaderPhoneNumber.Location = New System.Drawing.Point(288, 16)
        Me.txtAuditLeaderPhoneNumber.Name = "txtAuditLeaderPhoneNumber"
        Me.txtAuditLeaderPhoneNumber.Size = New System.Drawing.Size(100, 20)
        Me.txtAuditLeaderPhoneNumber.TabIndex = 2
        '
        'txtAuditLeaderTitle
        '
        Me.txtAuditLeaderTitle.Location = New System.Drawing.Point(52, 38)
        Me.txtAuditLeaderTitle.Name = "txtAuditLeaderTitle"
        Me.txtAuditLeaderTitle.Size = New System.Drawing.Size(143, 20)
        Me.txtAuditLeaderTitle.TabIndex = 1
        '
        'txtAuditLeaderName
        '
        Me.txtAuditLeaderName.Location = New System.Drawing.Point(52, 16)
        Me.txtAuditLeaderName.Name = "txtAuditLeaderName"
        Me.txtAuditLeaderName.Size = New System.Drawing.Size(143, 20)
        Me.txtAuditLeaderName.TabIndex = 0
        '
        'grpTimeofEvent
        '
        Me.grpTimeofEvent.Controls.Add(Me.FallCheckBox)
        Me.grpTimeofEvent.Controls.Add(Me.SummerCheckBox)
        Me.grpTimeofEvent.Controls.Add(Me.SpringCheckBox)
        Me.grpTimeofEvent.Controls.Add(Me.WinterCheckBox)
        Me.grpTimeofEvent.Controls.Add(Me.NightCheckBox)
        Me.grpTimeofEvent.Controls.Add(Me.DayCheckBox)
        Me.grpTimeofEvent.Controls.Add(Me.Label11)
        Me.grpTimeofEvent.Controls.Add(Me.dtpDateOfAudit)
        Me.grpTimeofEvent.Location = New System.Drawing.Point(6, 6)
        Me.grpTimeofEvent.Name = "grpTimeofEvent"
        Me.grpTimeofEvent.Size = New System.Drawing.Size(371, 70)
        Me.grpTimeofEvent.TabIndex = 1
        Me.grpTimeofEvent.TabStop = False
        Me.grpTimeofEvent.Text = "Time Of Audit"
        '
        'FallCheckBox
        '
        Me.FallCheckBox.AutoSize = True
        Me.FallCheckBox.Location = New System.Drawing.Point(291, 36)
        Me.FallCheckBox.Name = "FallCheckBox"
        Me.FallCheckBox.Size = New System.Drawing.Size(42, 17)
        Me.FallCheckBox.TabIndex = 28
        Me.FallCheckBox.Text = "Fall"
        Me.FallCheckBox.UseVisualStyleBackColor = True
        '
        'SummerCheckBox
        '
        Me.SummerCheckBox.AutoSize = True
        Me.SummerCheckBox.Location = New System.Drawing.Point(291, 19)
        Me.SummerCheckBox.Name = "SummerCheckBox"
        Me.SummerCheckBox.Size = New System.Drawing.Size(64, 17)
        Me.SummerCheckBox.TabIndex = 27
        Me.SummerCheckBox.Text = "Summer"
        Me.SummerCheckBox.UseVisualStyleBackColor = True
        '
        'SpringCheckBox
        '
        Me.SpringCheckBox.AutoSize = True
        Me.SpringCheckBox.Location = New System.Drawing.Point(223, 36)
        Me.SpringCheckBox.Name = "SpringCheckBox"
        Me.SpringCheckBox.Size = New System.Drawing.Size(56, 17)
        Me.SpringCheckBox.TabIndex = 26
        Me.SpringCheckBox.Text = "Spring"
        Me.SpringCheckBox.UseVisualStyleBackColor = True
        '
        'WinterCheckBox
        '
        Me.WinterCheckBox.AutoSize = True
        Me.WinterCheckBox.Location = New System.Drawing.Point(223, 19)
        Me.WinterCheckBox.Name = "WinterCheckBox"
        Me.WinterCheckBox.Size = New System.Drawing.Size(57, 17)
        Me.WinterCheckBox.TabIndex = 25
        Me.WinterCheckBox.Text = "Winter"
        Me.WinterCheckBox.UseVisualStyleBackColor = True
        '
        'NightCheckBox
        '
        Me.NightCheckBox.AutoSize = True
        Me.NightCheckBox.Location = New System.Drawing.Point(153, 36)
        Me.NightCheckBox.Name = "NightCheckBox"
        Me.NightCheckBox.Size = New System.Drawing.Size(51, 17)
        Me.NightCheckBox.TabIndex = 24
        Me.NightCheckBox.Text = "Night"
        Me.NightCheckBox.UseVisualStyleBackColor = True
        '
        'DayCheckBox
        '
        Me.DayCheckBox.AutoSize = True
        Me.DayCheckBox.Location = New System.Drawing.Point(153, 19)
        Me.DayCheckBox.Name = "DayCheckBox"
        Me.DayCheckBox.Size = New System.Drawing.Size(45, 17)
        Me.DayCheckBox.TabIndex = 23
        Me.DayCheckBox.Text = "Day"
        Me.DayCheckBox.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Date:"
        '
        'dtpDateOfAudit
        '
        Me.dtpDateOfAudit.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDateOfAudit.Location = New System.Drawing.Point(48, 28)
        Me.dtpDateOfAudit.Name = "dtpDateOfAudit"
        Me.dtpDateOfAudit.Size = New System.Drawing.Size(90, 20)
        Me.dtpDateOfAudit.TabIndex = 21
        '
        'tabAuditFindings
        '
        Me.tabAuditFindings.Controls.Add(Me.GroupBox1)
        Me.tabAuditFindings.Controls.Add(Me.GroupBox5)
        Me.tabAuditFindings.Location = New System.Drawing.Point(4, 22)
        Me.tabAuditFindings.Name = "tabAuditFindings"
        Me.tabAuditFindings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAuditFindings.Size = New System.Drawing.Size(852, 562)
        Me.tabAuditFindings.TabIndex = 1
        Me.tabAuditFindings.Text = "Audit Findings"
        Me.tabAuditFindings.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtAuditLeaderEMail2)
        Me.GroupBox1.Controls.Add(Me.txtAuditLeaderPhoneNumber2)
        Me.GroupBox1.Controls.Add(Me.txtAuditLeaderTitle2)
        Me.GroupBox1.Controls.Add(Me.txtAuditLeaderName2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(846, 43)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Audit Leader"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(394, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "E-Mail:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(201, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Phone Number:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(587, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Title:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Name:"
        '
        'txtAuditLeaderEMail2
        '
        Me.txtAuditLeaderEMail2.Location = New System.Drawing.Point(439, 13)
        Me.txtAuditLeaderEMail2.Name = "txtAuditLeaderEMail2"
        Me.txtAuditLeaderEMail2.Size = New System.Drawing.Size(142, 20)
        Me.txtAuditLeaderEMail2.TabIndex = 2
        '
        'txtAuditLeaderPhoneNumber2
        '
        Me.txtAuditLeaderPhoneNumber2.Location = New System.Drawing.Point(288, 13)
        Me.txtAuditLeaderPhoneNumber2.Name = "txtAuditLeaderPhoneNumber2"
        Me.txtAuditLeaderPhoneNumber2.Size = New System.Drawing.Size(100, 20)
        Me.txtAuditLeaderPhoneNumber2.TabIndex = 1
        '
        'txtAuditLeaderTitle2
        '
        Me.txtAuditLeaderTitle2.Location = New System.Drawing.Point(623, 13)
        Me.txtAuditLeaderTitle2.Name = "txtAuditLeaderTitle2"
        Me.txtAuditLeaderTitle2.Size = New System.Drawing.Size(72, 20)
        Me.txtAuditLeaderTitle2.TabIndex = 3
        '
        'txtAuditLeaderName2
        '
        Me.txtAuditLeaderName2.Location = New System.Drawing.Point(52, 13)
        Me.txtAuditLeaderName2.Name = "txtAuditLeaderName2"
        Me.txtAuditLeaderName2.Size = New System.Drawing.Size(143, 20)
        Me.txtAuditLeaderName2.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rtfAuditFindings)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 52)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(698, 437)
        Me.GroupBox5.TabIndex = 13
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Audit Findings"
        '
        'rtfAuditFindings
        '
        Me.rtfAuditFindings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfAuditFindings.Location = New System.Drawing.Point(3, 16)
        Me.rtfAuditFindings.Name = "rtfAuditFindings"
        Me.rtfAuditFindings.Size = New System.Drawing.Size(692, 418)
        Me.rtfAuditFindings.TabIndex = 1
        Me.rtfAuditFindings.Text = ""
        '
        'tabResolution
        '
        Me.tabResolution.Controls.Add(Me.GroupBox6)
        Me.tabResolution.Controls.Add(Me.GroupBox7)
        Me.tabResolution.Location = New System.Drawing.Point(4, 22)
        Me.tabResolution.Name = "tabResolution"
        Me.tabResolution.Padding = New System.Windows.Forms.Padding(3)
        Me.tabResolution.Size = New System.Drawing.Size(852, 562)
        Me.tabResolution.TabIndex = 4
        Me.tabResolution.Text = "Actions for Resolution"
        Me.tabResolution.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.txtResolutionByPhoneNumber)
        Me.GroupBox6.Controls.Add(Me.txtResolutionByEMail)
        Me.GroupBox6.Controls.Add(Me.txtResolutionByTitle)
        Me.GroupBox6.Controls.Add(Me.txtResolutionByName)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(846, 43)
        Me.GroupBox6.TabIndex = 15
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Resolution By"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(394, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(39, 13)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "E-Mail:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(201, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(81, 13)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Phone Number:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(587, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 13)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Title:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 13)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Name:"
        '
        'txtResolutionByPhoneNumber
        '
        Me.txtResolutionByPhoneNumber.Location = New System.Drawing.Point(288, 13)
        Me.txtResolutionByPhoneNumber.Name = "txtResolutionByPhoneNumber"
        Me.txtResolutionByPhoneNumber.Size = New System.Drawing.Size(100, 20)
        Me.txtResolutionByPhoneNumber.TabIndex = 1
        '
        'txtResolutionByEMail
        '
        Me.txtResolutionByEMail.Location = New System.Drawing.Point(439, 13)
        Me.txtResolutionByEMail.Name = "txtResolutionByEMail"
        Me.txtResolutionByEMail.Size = New System.Drawing.Size(142, 20)
        Me.txtResolutionByEMail.TabIndex = 2
        '
        'txtResolutionByTitle
        '
        Me.txtResolutionByTitle.Location = New System.Drawing.Point(623, 13)
        Me.txtResolutionByTitle.Name = "txtResolutionByTitle"
        Me.txtResolutionByTitle.Size = New System.Drawing.Size(72, 20)
        Me.txtResolutionByTitle.TabIndex = 3
        '
        'txtResolutionByName
        '
        Me.txtResolutionByName.Location = New System.Drawing.Point(52, 13)
        Me.txtResolutionByName.Name = "txtResolutionByName"
        Me.txtResolutionByName.Size = New System.Drawing.Size(143, 20)
        Me.txtResolutionByName.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.rtfResolution)
        Me.GroupBox7.Location = New System.Drawing.Point(3, 57)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(698, 437)
        Me.GroupBox7.TabIndex = 17
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Action for Resolution"
        '
        'rtfResolution
        '
        Me.rtfResolution.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfResolution.Location = New System.Drawing.Point(3, 16)
        Me.rtfResolution.Name = "rtfResolution"
        Me.rtfResolution.Size = New System.Drawing.Size(692, 418)
        Me.rtfResolution.TabIndex = 1
        Me.rtfResolution.Text = ""
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.NoRiskCheckBox)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.ScorePictureBox)
        Me.TabPage1.Controls.Add(Me.ScoreLabel)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.SeverityGroupBox)
        Me.TabPage1.Controls.Add(Me.LikelihoodGroupBox)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(852, 562)
        Me.TabPage1.TabIndex = 7
        Me.TabPage1.Text = "Risk/Hazard Assessment"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'NoRiskCheckBox
        '
        Me.NoRiskCheckBox.AutoSize = True
        Me.NoRiskCheckBox.Location = New System.Drawing.Point(179, 152)
        Me.NoRiskCheckBox.Name = "NoRiskCheckBox"
        Me.NoRiskCheckBox.Size = New System.Drawing.Size(64, 17)
        Me.NoRiskCheckBox.TabIndex = 22
        Me.NoRiskCheckBox.Text = "No Risk"
        Me.NoRiskCheckBox.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.severity_of_consequences_chart_4
        Me.PictureBox1.Location = New System.Drawing.Point(6, 215)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(585, 368)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'ScorePictureBox
        '
        Me.ScorePictureBox.Location = New System.Drawing.Point(6, 175)
        Me.ScorePictureBox.Name = "ScorePictureBox"
        Me.ScorePictureBox.Size = New System.Drawing.Size(50, 17)
        Me.ScorePictureBox.TabIndex = 4
        Me.ScorePictureBox.TabStop = False
        '
        'ScoreLabel
        '
        Me.ScoreLabel.AutoSize = True
        Me.ScoreLabel.Location = New System.Drawing.Point(62, 175)
        Me.ScoreLabel.Name = "ScoreLabel"
        Me.ScoreLabel.Size = New System.Drawing.Size(61, 13)
        Me.ScoreLabel.TabIndex = 3
        Me.ScoreLabel.Text = "ScoreLabel"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(609, 136)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(183, 26)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "* The aviation department manager " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "determines the like" & _
    "lihood and severity"
        '
        'SeverityGroupBox
        '
        Me.SeverityGroupBox.Controls.Add(Me.CategoryE_RadioButton)
        Me.SeverityGroupBox.Controls.Add(Me.CategoryD_RadioButton)
        Me.SeverityGroupBox.Controls.Add(Me.CategoryC_RadioButton)
        Me.SeverityGroupBox.Controls.Add(Me.CategoryB_RadioButton)
        Me.SeverityGroupBox.Controls.Add(Me.CategoryA_RadioButton)
        Me.SeverityGroupBox.Location = New System.Drawing.Point(172, 6)
        Me.SeverityGroupBox.Name = "SeverityGroupBox"
        Me.SeverityGroupBox.Size = New System.Drawing.Size(419, 136)
        Me.SeverityGroupBox.TabIndex = 21
        Me.SeverityGroupBox.TabStop = False
        Me.SeverityGroupBox.Text = "Severity"
        '
        'CategoryE_RadioButton
        '
        Me.CategoryE_RadioButton.AutoSize = True
        Me.CategoryE_RadioButton.Location = New System.Drawing.Point(7, 111)
        Me.CategoryE_RadioButton.Name = "CategoryE_RadioButton"
        Me.CategoryE_RadioButton.Size = New System.Drawing.Size(199, 17)
        Me.CategoryE_RadioButton.TabIndex = 4
        Me.CategoryE_RadioButton.Text = "Category E - Trivial or inconvenience"
        Me.CategoryE_RadioButton.UseVisualStyleBackColor = True
        '
        'CategoryD_RadioButton
        '
        Me.CategoryD_RadioButton.AutoSize = True
        Me.CategoryD_RadioButton.Location = New System.Drawing.Point(7, 88)
        Me.CategoryD_RadioButton.Name = "CategoryD_RadioButton"
        Me.CategoryD_RadioButton.Size = New System.Drawing.Size(200, 17)
        Me.CategoryD_RadioButton.TabIndex = 3
        Me.CategoryD_RadioButton.Text = "Category D - Trivial or inconvenience"
        Me.CategoryD_RadioButton.UseVisualStyleBackColor = True
        '
        'CategoryC_RadioButton
        '
        Me.CategoryC_RadioButton.AutoSize = True
        Me.CategoryC_RadioButton.Location = New System.Drawing.Point(7, 65)
        Me.CategoryC_RadioButton.Name = "CategoryC_RadioButton"
        Me.CategoryC_RadioButton.Size = New System.Drawing.Size(315, 17)
        Me.CategoryC_RadioButton.TabIndex = 2
        Me.CategoryC_RadioButton.Text = "Category C - Potential for minor injury or damage to the aircraft"
        Me.CategoryC_RadioButton.UseVisualStyleBackColor = True
        '
        'CategoryB_RadioButton
        '
        Me.CategoryB_RadioButton.AutoSize = True
        Me.CategoryB_RadioButton.Location = New System.Drawing.Point(7, 42)
        Me.CategoryB_RadioButton.Name = "CategoryB_RadioButton"
        Me.CategoryB_RadioButton.Size = New System.Drawing.Size(286, 17)
        Me.CategoryB_RadioButton.TabIndex = 1
        Me.CategoryB_RadioButton.Text = "Category B - Potential for serious injury or major damage"
        Me.CategoryB_RadioButton.UseVisualStyleBackColor = True
        '
        'CategoryA_RadioButton
        '
        Me.CategoryA_RadioButton.AutoSize = True
        Me.CategoryA_RadioButton.Location = New System.Drawing.Point(7, 19)
        Me.CategoryA_RadioButton.Name = "CategoryA_RadioButton"
        Me.CategoryA_RadioButton.Size = New System.Drawing.Size(323, 17)
        Me.CategoryA_RadioButton.TabIndex = 0
        Me.CategoryA_RadioButton.Text = "Category A - Potential for loss of life or destruction of the aircraft"
        Me.CategoryA_RadioButton.UseVisualStyleBackColor = True
        '
        'LikelihoodGroupBox
        '
        Me.LikelihoodGroupBox.Controls.Add(Me.ExtremelyRareRadioButton)
        Me.LikelihoodGroupBox.Controls.Add(Me.RareLikelihoodRadioButton)
        Me.LikelihoodGroupBox.Controls.Add(Me.HighLikelihoodRadioButton)
        Me.LikelihoodGroupBox.Controls.Add(Me.MediumLikelihoodRadioButton)
        Me.LikelihoodGroupBox.Controls.Add(Me.VeryRareLikelihoodRadioButton)
        Me.LikelihoodGroupBox.Controls.Add(Me.LowLikelihoodRadioButton)
        Me.LikelihoodGroupBox.Location = New System.Drawing.Point(6, 6)
        Me.LikelihoodGroupBox.Name = "LikelihoodGroupBox"
        Me.LikelihoodGroupBox.Size = New System.Drawing.Size(156, 163)
        Me.LikelihoodGroupBox.TabIndex = 19
        Me.LikelihoodGroupBox.TabStop = False
        Me.LikelihoodGroupBox.Text = "Likelihood"
        '
        'ExtremelyRareRadioButton
        '
        Me.ExtremelyRareRadioButton.AutoSize = True
        Me.ExtremelyRareRadioButton.Location = New System.Drawing.Point(6, 134)
        Me.ExtremelyRareRadioButton.Name = "ExtremelyRareRadioButton"
        Me.ExtremelyRareRadioButton.Size = New System.Drawing.Size(96, 17)
        Me.ExtremelyRareRadioButton.TabIndex = 6
        Me.ExtremelyRareRadioButton.Text = "Extremely Rare"
        Me.ExtremelyRareRadioButton.UseVisualStyleBackColor = True
        '
        'RareLikelihoodRadioButton
        '
        Me.RareLikelihoodRadioButton.AutoSize = True
        Me.RareLikelihoodRadioButton.Location = New System.Drawing.Point(6, 88)
        Me.RareLikelihoodRadioButton.Name = "RareLikelihoodRadioButton"
        Me.RareLikelihoodRadioButton.Size = New System.Drawing.Size(94, 17)
        Me.RareLikelihoodRadioButton.TabIndex = 4
        Me.RareLikelihoodRadioButton.Text = "Rare - Unlikley"
        Me.RareLikelihoodRadioButton.UseVisualStyleBackColor = True
        '
        'HighLikelihoodRadioButton
        '
        Me.HighLikelihoodRadioButton.AutoSize = True
        Me.HighLikelihoodRadioButton.Location = New System.Drawing.Point(6, 19)
        Me.HighLikelihoodRadioButton.Name = "HighLikelihoodRadioButton"
        Me.HighLikelihoodRadioButton.Size = New System.Drawing.Size(82, 17)
        Me.HighLikelihoodRadioButton.TabIndex = 1
        Me.HighLikelihoodRadioButton.Text = "High - Often"
        Me.HighLikelihoodRadioButton.UseVisualStyleBackColor = True
        '
        'MediumLikelihoodRadioButton
        '
        Me.MediumLikelihoodRadioButton.AutoSize = True
        Me.MediumLikelihoodRadioButton.Location = New System.Drawing.Point(6, 42)
        Me.MediumLikelihoodRadioButton.Name = "MediumLikelihoodRadioButton"
        Me.MediumLikelihoodRadioButton.Size = New System.Drawing.Size(124, 17)
        Me.MediumLikelihoodRadioButton.TabIndex = 2
        Me.MediumLikelihoodRadioButton.Text = "Medium - Occasional"
        Me.MediumLikelihoodRadioButton.UseVisualStyleBackColor = True
        '
        'VeryRareLikelihoodRadioButton
        '
        Me.VeryRareLikelihoodRadioButton.AutoSize = True
        Me.VeryRareLikelihoodRadioButton.Location = New System.Drawing.Point(6, 111)
        Me.VeryRareLikelihoodRadioButton.Name = "VeryRareLikelihoodRadioButton"
        Me.VeryRareLikelihoodRadioButton.Size = New System.Drawing.Size(145, 17)
        Me.VeryRareLikelihoodRadioButton.TabIndex = 5
        Me.VeryRareLikelihoodRadioButton.Text = "Very rare - Highly Unlikley"
        Me.VeryRareLikelihoodRadioButton.UseVisualStyleBackColor = True
        '
        'LowLikelihoodRadioButton
        '
        Me.LowLikelihoodRadioButton.AutoSize = True
        Me.LowLikelihoodRadioButton.Location = New System.Drawing.Point(6, 65)
        Me.LowLikelihoodRadioButton.Name = "LowLikelihoodRadioButton"
        Me.LowLikelihoodRadioButton.Size = New System.Drawing.Size(89, 17)
        Me.LowLikelihoodRadioButton.TabIndex = 3
        Me.LowLikelihoodRadioButton.Text = "Low - Seldom"
        Me.LowLikelihoodRadioButton.UseVisualStyleBackColor = True
        '
        'tabTrainingRequired
        '
        Me.tabTrainingRequired.Controls.Add(Me.GroupBox13)
        Me.tabTrainingRequired.Controls.Add(Me.GroupBox11)
        Me.tabTrainingRequired.Controls.Add(Me.GroupBox10)
        Me.tabTrainingRequired.Location = New System.Drawing.Point(4, 22)
        Me.tabTrainingRequired.Name = "tabTrainingRequired"
        Me.tabTrainingRequired.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTrainingRequired.Size = New System.Drawing.Size(852, 562)
        Me.tabTrainingRequired.TabIndex = 6
        Me.tabTrainingRequired.Text = "Training Required"
        Me.tabTrainingRequired.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.dtpTrainingCompleted)
        Me.GroupBox13.Controls.Add(Me.Label24)
        Me.GroupBox13.Controls.Add(Me.Label25)
        Me.GroupBox13.Controls.Add(Me.TrainingRequiredForTextBox)
        Me.GroupBox13.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox13.Location = New System.Drawing.Point(3, 46)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(846, 43)
        Me.GroupBox13.TabIndex = 25
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Training Required For"
        '
        'dtpTrainingCompleted
        '
        Me.dtpTrainingCompleted.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTrainingCompleted.Location = New System.Drawing.Point(653, 15)
        Me.dtpTrainingCompleted.Name = "dtpTrainingCompleted"
        Me.dtpTrainingCompleted.ShowCheckBox = True
        Me.dtpTrainingCompleted.Size = New System.Drawing.Size(119, 20)
        Me.dtpTrainingCompleted.TabIndex = 6
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(587, 19)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(60, 13)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "Completed:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(43, 13)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Names:"
        '
        'TrainingRequiredForTextBox
        '
        Me.TrainingRequiredForTextBox.Location = New System.Drawing.Point(52, 17)
        Me.TrainingRequiredForTextBox.Name = "TrainingRequiredForTextBox"
        Me.TrainingRequiredForTextBox.Size = New System.Drawing.Size(529, 20)
        Me.TrainingRequiredForTextBox.TabIndex = 0
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.rtfTrainingRequired)
        Me.GroupBox11.Location = New System.Drawing.Point(3, 95)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(848, 395)
        Me.GroupBox11.TabIndex = 27
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Description of Training"
        '
        'rtfTrainingRequired
        '
        Me.rtfTrainingRequired.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfTrainingRequired.Location = New System.Drawing.Point(3, 16)
        Me.rtfTrainingRequired.Name = "rtfTrainingRequired"
        Me.rtfTrainingRequired.Size = New System.Drawing.Size(842, 376)
        Me.rtfTrainingRequired.TabIndex = 1
        Me.rtfTrainingRequired.Text = ""
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label13)
        Me.GroupBox10.Controls.Add(Me.Label14)
        Me.GroupBox10.Controls.Add(Me.Label15)
        Me.GroupBox10.Controls.Add(Me.Label16)
        Me.GroupBox10.Controls.Add(Me.TrainingByEMailTextBox)
        Me.GroupBox10.Controls.Add(Me.TrainingByPhoneNumberTextBox)
        Me.GroupBox10.Controls.Add(Me.TrainingByTitleTextBox)
        Me.GroupBox10.Controls.Add(Me.TrainingByNameTextBox)
        Me.GroupBox10.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox10.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(846, 43)
        Me.GroupBox10.TabIndex = 23
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Training By"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(394, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "E-Mail:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(201, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(81, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Phone Number:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(587, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(30, 13)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Title:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Name:"
        '
        'TrainingByEMailTextBox
        '
        Me.TrainingByEMailTextBox.Location = New System.Drawing.Point(439, 13)
        Me.TrainingByEMailTextBox.Name = "TrainingByEMailTextBox"
        Me.TrainingByEMailTextBox.Size = New System.Drawing.Size(142, 20)
        Me.TrainingByEMailTextBox.TabIndex = 2
        '
        'TrainingByPhoneNumberTextBox
        '
        Me.TrainingByPhoneNumberTextBox.Location = New System.Drawing.Point(288, 13)
        Me.TrainingByPhoneNumberTextBox.Name = "TrainingByPhoneNumberTextBox"
        Me.TrainingByPhoneNumberTextBox.Size = New System.Drawing.Size(100, 20)
        Me.TrainingByPhoneNumberTextBox.TabIndex = 1
        '
        'TrainingByTitleTextBox
        '
        Me.TrainingByTitleTextBox.Location = New System.Drawing.Point(623, 13)
        Me.TrainingByTitleTextBox.Name = "TrainingByTitleTextBox"
        Me.TrainingByTitleTextBox.Size = New System.Drawing.Size(72, 20)
        Me.TrainingByTitleTextBox.TabIndex = 3
        '
        'TrainingByNameTextBox
        '
        Me.TrainingByNameTextBox.Location = New System.Drawing.Point(52, 13)
        Me.TrainingByNameTextBox.Name = "TrainingByNameTextBox"
        Me.TrainingByNameTextBox.Size = New System.Drawing.Size(143, 20)
        Me.TrainingByNameTextBox.TabIndex = 0
        '
        'tabProcedure
        '
        Me.tabProcedure.Controls.Add(Me.GroupBox16)
        Me.tabProcedure.Controls.Add(Me.GroupBox15)
        Me.tabProcedure.Controls.Add(Me.GroupBox14)
        Me.tabProcedure.Controls.Add(Me.Label23)
        Me.tabProcedure.Location = New System.Drawing.Point(4, 22)
        Me.tabProcedure.Name = "tabProcedure"
        Me.tabProcedure.Padding = New System.Windows.Forms.Padding(3)
        Me.tabProcedure.Size = New System.Drawing.Size(852, 562)
        Me.tabProcedure.TabIndex = 5
        Me.tabProcedure.Text = "Procedures and Documents"
        Me.tabProcedure.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.rtfProcedure)
        Me.GroupBox16.Location = New System.Drawing.Point(6, 127)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(842, 294)
        Me.GroupBox16.TabIndex = 33
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Description of policy/procedure/process"
        '
        'rtfProcedure
        '
        Me.rtfProcedure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfProcedure.Location = New System.Drawing.Point(3, 16)
        Me.rtfProcedure.Name = "rtfProcedure"
        Me.rtfProcedure.Size = New System.Drawing.Size(836, 275)
        Me.rtfProcedure.TabIndex = 1
        Me.rtfProcedure.Text = ""
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.ManualCompletedDateTimePicker)
        Me.GroupBox15.Controls.Add(Me.Label26)
        Me.GroupBox15.Controls.Add(Me.Label29)
        Me.GroupBox15.Controls.Add(Me.ProcedureAddedToTextBox)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 78)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(842, 43)
        Me.GroupBox15.TabIndex = 31
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Procedure Added To (Manual and/or Checklist and revisions)"
        '
        'ManualCompletedDateTimePicker
        '
        Me.ManualCompletedDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.ManualCompletedDateTimePicker.Location = New System.Drawing.Point(717, 17)
        Me.ManualCompletedDateTimePicker.Name = "ManualCompletedDateTimePicker"
        Me.ManualCompletedDateTimePicker.ShowCheckBox = True
        Me.ManualCompletedDateTimePicker.Size = New System.Drawing.Size(119, 20)
        Me.ManualCompletedDateTimePicker.TabIndex = 30
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(587, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(128, 13)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "Complete and Distributed:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 20)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(64, 13)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Documents:"
        '
        'ProcedureAddedToTextBox
        '
        Me.ProcedureAddedToTextBox.Location = New System.Drawing.Point(78, 17)
        Me.ProcedureAddedToTextBox.Name = "ProcedureAddedToTextBox"
        Me.ProcedureAddedToTextBox.Size = New System.Drawing.Size(503, 20)
        Me.ProcedureAddedToTextBox.TabIndex = 0
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label27)
        Me.GroupBox14.Controls.Add(Me.ProcedureRevisedByTextBox)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 29)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(842, 43)
        Me.GroupBox14.TabIndex = 29
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "To be revised by:  (Name, Title, Phone, E-Mail)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(8, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(43, 13)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Names:"
        '
        'ProcedureRevisedByTextBox
        '
        Me.ProcedureRevisedByTextBox.Location = New System.Drawing.Point(52, 17)
        Me.ProcedureRevisedByTextBox.Name = "ProcedureRevisedByTextBox"
        Me.ProcedureRevisedByTextBox.Size = New System.Drawing.Size(784, 20)
        Me.ProcedureRevisedByTextBox.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(6, 10)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(589, 13)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "New/Revised ""policy/procedure/process"" added to the appropriate company manual and" & _
    "/or checklist."
        '
        'ResolutionTabPage
        '
        Me.ResolutionTabPage.Controls.Add(Me.Label21)
        Me.ResolutionTabPage.Controls.Add(Me.dtpMeetingDate)
        Me.ResolutionTabPage.Controls.Add(Me.GroupBox12)
        Me.ResolutionTabPage.Controls.Add(Me.dtpClosed)
        Me.ResolutionTabPage.Controls.Add(Me.Label12)
        Me.ResolutionTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ResolutionTabPage.Name = "ResolutionTabPage"
        Me.ResolutionTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ResolutionTabPage.Size = New System.Drawing.Size(852, 562)
        Me.ResolutionTabPage.TabIndex = 8
        Me.ResolutionTabPage.Text = "Resolution"
        Me.ResolutionTabPage.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(96, 121)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(374, 13)
        Me.Label21.TabIndex = 27
        Me.Label21.Text = "Audit Team reviewed event and concur with final resolution.  Date of Meeting:"
        '
        'dtpMeetingDate
        '
        Me.dtpMeetingDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpMeetingDate.Location = New System.Drawing.Point(475, 117)
        Me.dtpMeetingDate.Name = "dtpMeetingDate"
        Me.dtpMeetingDate.ShowCheckBox = True
        Me.dtpMeetingDate.Size = New System.Drawing.Size(107, 20)
        Me.dtpMeetingDate.TabIndex = 37
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.rtfClosedBy)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(579, 100)
        Me.GroupBox12.TabIndex = 35
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Closed by (Flight Department Manager and Safety)"
        '
        'rtfClosedBy
        '
        Me.rtfClosedBy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfClosedBy.Location = New System.Drawing.Point(3, 16)
        Me.rtfClosedBy.Name = "rtfClosedBy"
        Me.rtfClosedBy.Size = New System.Drawing.Size(573, 81)
        Me.rtfClosedBy.TabIndex = 1
        Me.rtfClosedBy.Text = ""
        '
        'dtpClosed
        '
        Me.dtpClosed.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpClosed.Location = New System.Drawing.Point(475, 143)
        Me.dtpClosed.Name = "dtpClosed"
        Me.dtpClosed.ShowCheckBox = True
        Me.dtpClosed.Size = New System.Drawing.Size(107, 20)
        Me.dtpClosed.TabIndex = 39
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(396, 147)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(69, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Audit Closed:"
        '
        'C1Spell1
        '
        Me.C1Spell1.CustomDictFiles = Nothing
        Me.C1Spell1.DialogChangedWord = ""
        Me.C1Spell1.DialogProp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1Spell1.DialogProp.Location = New System.Drawing.Point(0, 0)
        Me.C1Spell1.DialogProp.Title = "Spelling Check"
        Me.C1Spell1.IntegerTag = 0
        Me.C1Spell1.MainDictFile = ""
        Me.C1Spell1.Tag = ""
        Me.C1Spell1.UnderlineColor = System.Drawing.Color.Red
        '
        'frmIEPAuditProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(895, 678)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmIEPAuditProperties"
        Me.Text = "Audit Properties"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.tabDocuments.ResumeLayout(False)
        Me.tabAuditArea.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ReportedByGroupBox.ResumeLayout(False)
        Me.ReportedByGroupBox.PerformLayout()
        Me.grpTimeofEvent.ResumeLayout(False)
        Me.grpTimeofEvent.PerformLayout()
        Me.tabAuditFindings.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.tabResolution.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScorePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SeverityGroupBox.ResumeLayout(False)
        Me.SeverityGroupBox.PerformLayout()
        Me.LikelihoodGroupBox.ResumeLayout(False)
        Me.LikelihoodGroupBox.PerformLayout()
        Me.tabTrainingRequired.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.tabProcedure.ResumeLayout(False)
        Me.tabProcedure.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.ResolutionTabPage.ResumeLayout(False)
        Me.ResolutionTabPage.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
