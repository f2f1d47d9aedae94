<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWeb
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
        Me.UrlLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.PageTextBox = New System.Windows.Forms.TextBox()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'UrlLinkLabel
        '
        Me.UrlLinkLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.UrlLinkLabel.Location = New System.Drawing.Point(0, 0)
        Me.UrlLinkLabel.Name = "UrlLinkLabel"
        Me.UrlLinkLabel.Size = New System.Drawing.Size(584, 26)
        Me.UrlLinkLabel.TabIndex = 2
        Me.UrlLinkLabel.TabStop = True
        Me.UrlLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PageTextBox
        '
        Me.PageTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PageTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageTextBox.Location = New System.Drawing.Point(0, 26)
        Me.PageTextBox.Multiline = True
        Me.PageTextBox.Name = "PageTextBox"
        Me.PageTextBox.ReadOnly = True
        Me.PageTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.PageTextBox.Size = New System.Drawing.Size(584, 376)
        Me.PageTextBox.TabIndex = 1
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.OK_Button)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 402)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(584, 40)
        Me.ButtonPanel.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(497, 8)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'frmWeb
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 442)
        Me.Controls.Add(Me.PageTextBox)
        Me.Controls.Add(Me.UrlLinkLabel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.MinimizeBox = False
        Me.Name = "frmWeb"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Message"
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UrlLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents PageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
End Class
