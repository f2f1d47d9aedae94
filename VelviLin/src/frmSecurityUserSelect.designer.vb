<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSecurityUserSelect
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
        Me.Select_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.UsersListView = New System.Windows.Forms.ListView
        Me.NameColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.FullNameColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.LastLoginColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Select_Button
        '
        Me.Select_Button.Location = New System.Drawing.Point(276, 12)
        Me.Select_Button.Name = "Select_Button"
        Me.Select_Button.Size = New System.Drawing.Size(70, 30)
        Me.Select_Button.TabIndex = 0
        Me.Select_Button.Text = "&Select"
        Me.Select_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(276, 121)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(70, 30)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "&Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'UsersListView
        '
        Me.UsersListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameColumnHeader, Me.FullNameColumnHeader, Me.LastLoginColumnHeader})
        Me.UsersListView.FullRowSelect = True
        Me.UsersListView.HideSelection = False
        Me.UsersListView.Location = New System.Drawing.Point(12, 12)
        Me.UsersListView.Name = "UsersListView"
        Me.UsersListView.Size = New System.Drawing.Size(258, 277)
        Me.UsersListView.TabIndex = 2
        Me.UsersListView.UseCompatibleStateImageBehavior = False
        Me.UsersListView.View = System.Windows.Forms.View.Details
        '
        'NameColumnHeader
        '
        Me.NameColumnHeader.Text = "Name"
        Me.NameColumnHeader.Width = 75
        '
        'FullNameColumnHeader
        '
        Me.FullNameColumnHeader.Text = "Full Name"
        Me.FullNameColumnHeader.Width = 90
        '
        'LastLoginColumnHeader
        '
        Me.LastLoginColumnHeader.Text = "Last Login"
        Me.LastLoginColumnHeader.Width = 65
        '
        'SecurityUserSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(358, 301)
        Me.Controls.Add(Me.UsersListView)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.Select_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SecurityUserSelect"
        Me.Text = "Select Users"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Select_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents UsersListView As System.Windows.Forms.ListView
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents NameColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents FullNameColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents LastLoginColumnHeader As System.Windows.Forms.ColumnHeader
End Class
