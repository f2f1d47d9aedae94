<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCategoryList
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.BitwiseSMSDataSetBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.BitwiseSMSDataSet = New VelviLin.BitwiseSMSDataSet
        Me.OkButton = New System.Windows.Forms.Button
        Me.SafetyCategoryBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SafetyCategoryTableAdapter = New VelviLin.BitwiseSMSDataSetTableAdapters.SafetyCategoryTableAdapter
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.InactiveDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BitwiseSMSDataSetBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BitwiseSMSDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SafetyCategoryBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameDataGridViewTextBoxColumn, Me.InactiveDataGridViewCheckBoxColumn})
        Me.DataGridView1.DataSource = Me.SafetyCategoryBindingSource
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(337, 457)
        Me.DataGridView1.TabIndex = 0
        '
        'BitwiseSMSDataSetBindingSource
        '
        Me.BitwiseSMSDataSetBindingSource.DataSource = Me.BitwiseSMSDataSet
        Me.BitwiseSMSDataSetBindingSource.Position = 0
        '
        'BitwiseSMSDataSet
        '
        Me.BitwiseSMSDataSet.DataSetName = "BitwiseSMSDataSet"
        Me.BitwiseSMSDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(128, 463)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 1
        Me.OkButton.Text = "&Ok"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'SafetyCategoryBindingSource
        '
        Me.SafetyCategoryBindingSource.DataMember = "SafetyCategory"
        Me.SafetyCategoryBindingSource.DataSource = Me.BitwiseSMSDataSet
        '
        'SafetyCategoryTableAdapter
        '
        Me.SafetyCategoryTableAdapter.ClearBeforeFill = True
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        '
        'InactiveDataGridViewCheckBoxColumn
        '
        Me.InactiveDataGridViewCheckBoxColumn.DataPropertyName = "Inactive"
        Me.InactiveDataGridViewCheckBoxColumn.HeaderText = "Inactive"
        Me.InactiveDataGridViewCheckBoxColumn.Name = "InactiveDataGridViewCheckBoxColumn"
        '
        'frmCategoryList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(337, 498)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "frmCategoryList"
        Me.Text = "frmCategoryList"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BitwiseSMSDataSetBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BitwiseSMSDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SafetyCategoryBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents BitwiseSMSDataSetBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents BitwiseSMSDataSet As VelviLin.BitwiseSMSDataSet
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents SafetyCategoryBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SafetyCategoryTableAdapter As VelviLin.BitwiseSMSDataSetTableAdapters.SafetyCategoryTableAdapter
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InactiveDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
