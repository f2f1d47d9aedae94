<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIEPCategoryList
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
        Me.components = New System.ComponentModel.Container()
        Me.BitwiseSMSDataSet = New VelviLin.BitwiseSMSDataSet()
        Me.IEPCategoryTableAdapter = New VelviLin.BitwiseSMSDataSetTableAdapters.IEPCategoryTableAdapter()
        Me.NameColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.InactiveColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.DescriptionColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.CategoriesContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewContextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditContextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteContextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.BitwiseSMSDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CategoriesContextMenuStrip.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BitwiseSMSDataSet
        '
        Me.BitwiseSMSDataSet.DataSetName = "BitwiseSMSDataSet"
        Me.BitwiseSMSDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'IEPCategoryTableAdapter
        '
        Me.IEPCategoryTableAdapter.ClearBeforeFill = True
        '
        'NameColumnHeader
        '
        Me.NameColumnHeader.Text = "Name"
        Me.NameColumnHeader.Width = 120
        '
        'InactiveColumnHeader
        '
        Me.InactiveColumnHeader.Text = "Inactive"
        Me.InactiveColumnHeader.Width = 50
        '
        'DescriptionColumnHeader
        '
        Me.DescriptionColumnHeader.Text = "Description"
        Me.DescriptionColumnHeader.Width = 160
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameColumnHeader, Me.InactiveColumnHeader, Me.DescriptionColumnHeader})
        Me.ListView1.ContextMenuStrip = Me.CategoriesContextMenuStrip
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(0, 24)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(336, 397)
        Me.ListView1.TabIndex = 2
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'CategoriesContextMenuStrip
        '
        Me.CategoriesContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewContextToolStripMenuItem, Me.EditContextToolStripMenuItem, Me.DeleteContextToolStripMenuItem})
        Me.CategoriesContextMenuStrip.Name = "CategoriesContextMenuStrip"
        Me.CategoriesContextMenuStrip.Size = New System.Drawing.Size(162, 92)
        '
        'NewContextToolStripMenuItem
        '
        Me.NewContextToolStripMenuItem.Name = "NewContextToolStripMenuItem"
        Me.NewContextToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.NewContextToolStripMenuItem.Text = "&New Description"
        '
        'EditContextToolStripMenuItem
        '
        Me.EditContextToolStripMenuItem.Name = "EditContextToolStripMenuItem"
        Me.EditContextToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.EditContextToolStripMenuItem.Text = "&Edit Description"
        '
        'DeleteContextToolStripMenuItem
        '
        Me.DeleteContextToolStripMenuItem.Name = "DeleteContextToolStripMenuItem"
        Me.DeleteContextToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.DeleteContextToolStripMenuItem.Text = "&Delete Description"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(336, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewCategoryToolStripMenuItem, Me.EditCategoryToolStripMenuItem, Me.DeleteCategoryToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewCategoryToolStripMenuItem
        '
        Me.NewCategoryToolStripMenuItem.Name = "NewCategoryToolStripMenuItem"
        Me.NewCategoryToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.NewCategoryToolStripMenuItem.Text = "&New Description"
        '
        'EditCategoryToolStripMenuItem
        '
        Me.EditCategoryToolStripMenuItem.Name = "EditCategoryToolStripMenuItem"
        Me.EditCategoryToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.EditCategoryToolStripMenuItem.Text = "&Edit Description"
        '
        'DeleteCategoryToolStripMenuItem
        '
        Me.DeleteCategoryToolStripMenuItem.Name = "DeleteCategoryToolStripMenuItem"
        Me.DeleteCategoryToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.DeleteCategoryToolStripMenuItem.Text = "&Delete Description"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(150, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'frmIEPCategoryList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(336, 421)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmIEPCategoryList"
        Me.Text = "Specific Descriptions"
        CType(Me.BitwiseSMSDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CategoriesContextMenuStrip.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BitwiseSMSDataSet As VelviLin.BitwiseSMSDataSet
    Friend WithEvents IEPCategoryTableAdapter As VelviLin.BitwiseSMSDataSetTableAdapters.IEPCategoryTableAdapter
    Friend WithEvents NameColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents InactiveColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents DescriptionColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoriesContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewContextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditContextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteContextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
