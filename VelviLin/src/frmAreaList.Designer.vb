<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAreaList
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
        Me.DataGridView = New System.Windows.Forms.DataGridView
        Me.OKButton = New System.Windows.Forms.Button
        Me.BitwiseSMSDataSet = New VelviLin.BitwiseSMSDataSet
        Me.SafetyAreaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SafetyAreaTableAdapter = New VelviLin.BitwiseSMSDataSetTableAdapters.SafetyAreaTableAdapter
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.InactiveDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BitwiseSMSDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SafetyAreaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView
        '
        Me.DataGridView.AllowUserToOrderColumns = True
        Me.DataGridView.AutoGenerateColumns = False
        Me.DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameDataGridViewTextBoxColumn, Me.InactiveDataGridViewCheckBoxColumn})
        Me.DataGridView.DataSource = Me.SafetyAreaBindingSource
        Me.DataGridView.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGridView.EnableHeadersVisualStyles = False
        Me.DataGridView.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView.MultiSelect = False
        Me.DataGridView.Name = "DataGridView"
        Me.DataGridView.Size = New System.Drawing.Size(292, 393)
        Me.DataGridView.TabIndex = 0
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(109, 410)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "&Ok"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'BitwiseSMSDataSet
        '
        Me.BitwiseSMSDataSet.DataSetName = "BitwiseSMSDataSet"
        Me.BitwiseSMSDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SafetyAreaBindingSource
        '
        Me.SafetyAreaBindingSource.DataMember = "SafetyArea"
        Me.SafetyAreaBindingSource.DataSource = Me.BitwiseSMSDataSet
        '
        'SafetyAreaTableAdapter
        '
        Me.SafetyAreaTableAdapter.ClearBeforeFill = True
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.Width = 150
        '
        'InactiveDataGridViewCheckBoxColumn
        '
        Me.InactiveDataGridViewCheckBoxColumn.DataPropertyName = "Inactive"
        Me.InactiveDataGridViewCheckBoxColumn.HeaderText = "Inactive"
        Me.InactiveDataGridViewCheckBoxColumn.Name = "InactiveDataGridViewCheckBoxColumn"
        '
        'frmAreaList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 445)
        Me.ControlBox = False
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.DataGridView)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAreaList"
        Me.Text = "Areas"
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BitwiseSMSDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SafetyAreaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents BitwiseSMSDataSet As VelviLin.BitwiseSMSDataSet
    Friend WithEvents SafetyAreaBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SafetyAreaTableAdapter As VelviLin.BitwiseSMSDataSetTableAdapters.SafetyAreaTableAdapter
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InactiveDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
