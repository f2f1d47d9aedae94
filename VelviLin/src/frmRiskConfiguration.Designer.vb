<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRiskConfiguration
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectDataFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RiskMatrixSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RiskAssessmentReportFooterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SecurityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeSecurityModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.DataFileToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.TreeView = New System.Windows.Forms.TreeView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewRiskAssessmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Sep1ToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator
        Me.NewRiskAreaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewCriteriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditRiskAreaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditCriteriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.SecurityToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(500, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectDataFileToolStripMenuItem, Me.ToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'SelectDataFileToolStripMenuItem
        '
        Me.SelectDataFileToolStripMenuItem.Name = "SelectDataFileToolStripMenuItem"
        Me.SelectDataFileToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.SelectDataFileToolStripMenuItem.Text = "Select Data File"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(156, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RiskMatrixSelectionToolStripMenuItem, Me.RiskAssessmentReportFooterToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'RiskMatrixSelectionToolStripMenuItem
        '
        Me.RiskMatrixSelectionToolStripMenuItem.Name = "RiskMatrixSelectionToolStripMenuItem"
        Me.RiskMatrixSelectionToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.RiskMatrixSelectionToolStripMenuItem.Text = "Risk Matrix Selection"
        '
        'RiskAssessmentReportFooterToolStripMenuItem
        '
        Me.RiskAssessmentReportFooterToolStripMenuItem.Name = "RiskAssessmentReportFooterToolStripMenuItem"
        Me.RiskAssessmentReportFooterToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.RiskAssessmentReportFooterToolStripMenuItem.Text = "Risk Assessment Report Footer"
        '
        'SecurityToolStripMenuItem
        '
        Me.SecurityToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeSecurityModeToolStripMenuItem, Me.UserManagerToolStripMenuItem})
        Me.SecurityToolStripMenuItem.Name = "SecurityToolStripMenuItem"
        Me.SecurityToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.SecurityToolStripMenuItem.Text = "Security"
        '
        'ChangeSecurityModeToolStripMenuItem
        '
        Me.ChangeSecurityModeToolStripMenuItem.Name = "ChangeSecurityModeToolStripMenuItem"
        Me.ChangeSecurityModeToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.ChangeSecurityModeToolStripMenuItem.Text = "Change Security Mode"
        '
        'UserManagerToolStripMenuItem
        '
        Me.UserManagerToolStripMenuItem.Name = "UserManagerToolStripMenuItem"
        Me.UserManagerToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.UserManagerToolStripMenuItem.Text = "User Manager"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataFileToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 327)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(500, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'DataFileToolStripStatusLabel
        '
        Me.DataFileToolStripStatusLabel.Name = "DataFileToolStripStatusLabel"
        Me.DataFileToolStripStatusLabel.Size = New System.Drawing.Size(144, 17)
        Me.DataFileToolStripStatusLabel.Text = "DataFileToolStripStatusLabel"
        '
        'TreeView
        '
        Me.TreeView.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView.Location = New System.Drawing.Point(0, 24)
        Me.TreeView.Name = "TreeView"
        Me.TreeView.Size = New System.Drawing.Size(500, 303)
        Me.TreeView.TabIndex = 2
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewRiskAssessmentToolStripMenuItem, Me.Sep1ToolStripMenuItem, Me.NewRiskAreaToolStripMenuItem, Me.NewCategoryToolStripMenuItem, Me.NewCriteriaToolStripMenuItem, Me.EditRiskAreaToolStripMenuItem, Me.EditCategoryToolStripMenuItem, Me.EditCriteriaToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(190, 164)
        '
        'ViewRiskAssessmentToolStripMenuItem
        '
        Me.ViewRiskAssessmentToolStripMenuItem.Name = "ViewRiskAssessmentToolStripMenuItem"
        Me.ViewRiskAssessmentToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ViewRiskAssessmentToolStripMenuItem.Text = "View Risk Assessment"
        '
        'Sep1ToolStripMenuItem
        '
        Me.Sep1ToolStripMenuItem.Name = "Sep1ToolStripMenuItem"
        Me.Sep1ToolStripMenuItem.Size = New System.Drawing.Size(186, 6)
        '
        'NewRiskAreaToolStripMenuItem
        '
        Me.NewRiskAreaToolStripMenuItem.Enabled = False
        Me.NewRiskAreaToolStripMenuItem.Name = "NewRiskAreaToolStripMenuItem"
        Me.NewRiskAreaToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.NewRiskAreaToolStripMenuItem.Text = "New Risk Area"
        '
        'NewCategoryToolStripMenuItem
        '
        Me.NewCategoryToolStripMenuItem.Name = "NewCategoryToolStripMenuItem"
        Me.NewCategoryToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.NewCategoryToolStripMenuItem.Text = "New Category"
        '
        'NewCriteriaToolStripMenuItem
        '
        Me.NewCriteriaToolStripMenuItem.Name = "NewCriteriaToolStripMenuItem"
        Me.NewCriteriaToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.NewCriteriaToolStripMenuItem.Text = "New Criteria"
        '
        'EditRiskAreaToolStripMenuItem
        '
        Me.EditRiskAreaToolStripMenuItem.Name = "EditRiskAreaToolStripMenuItem"
        Me.EditRiskAreaToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.EditRiskAreaToolStripMenuItem.Text = "Edit Risk Area"
        '
        'EditCategoryToolStripMenuItem
        '
        Me.EditCategoryToolStripMenuItem.Name = "EditCategoryToolStripMenuItem"
        Me.EditCategoryToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.EditCategoryToolStripMenuItem.Text = "Edit Category"
        '
        'EditCriteriaToolStripMenuItem
        '
        Me.EditCriteriaToolStripMenuItem.Name = "EditCriteriaToolStripMenuItem"
        Me.EditCriteriaToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.EditCriteriaToolStripMenuItem.Text = "Edit Criteria"
        '
        'frmRiskConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 349)
        Me.Controls.Add(Me.TreeView)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmRiskConfiguration"
        Me.Text = "Risk Configuration"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TreeView As System.Windows.Forms.TreeView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewRiskAreaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditRiskAreaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewCriteriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditCriteriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewRiskAssessmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sep1ToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataFileToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SelectDataFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RiskMatrixSelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RiskAssessmentReportFooterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SecurityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeSecurityModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
