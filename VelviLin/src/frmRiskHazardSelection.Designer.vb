<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRiskHazardSelection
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
        Me.Scale1To5RadioButton = New System.Windows.Forms.RadioButton()
        Me.Scale1To10RadioButton = New System.Windows.Forms.RadioButton()
        Me.Chart4PictureBox = New System.Windows.Forms.PictureBox()
        Me.Chart5x5PictureBox = New System.Windows.Forms.PictureBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.Chart4PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart5x5PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Scale1To5RadioButton
        '
        Me.Scale1To5RadioButton.AutoSize = True
        Me.Scale1To5RadioButton.Location = New System.Drawing.Point(12, 12)
        Me.Scale1To5RadioButton.Name = "Scale1To5RadioButton"
        Me.Scale1To5RadioButton.Size = New System.Drawing.Size(196, 17)
        Me.Scale1To5RadioButton.TabIndex = 2
        Me.Scale1To5RadioButton.TabStop = True
        Me.Scale1To5RadioButton.Text = "Risk scale 1 to 5 (severity A to D)"
        Me.Scale1To5RadioButton.UseVisualStyleBackColor = True
        '
        'Scale1To10RadioButton
        '
        Me.Scale1To10RadioButton.AutoSize = True
        Me.Scale1To10RadioButton.Location = New System.Drawing.Point(424, 12)
        Me.Scale1To10RadioButton.Name = "Scale1To10RadioButton"
        Me.Scale1To10RadioButton.Size = New System.Drawing.Size(202, 17)
        Me.Scale1To10RadioButton.TabIndex = 3
        Me.Scale1To10RadioButton.TabStop = True
        Me.Scale1To10RadioButton.Text = "Risk scale 1 to 10 (severity A to E)"
        Me.Scale1To10RadioButton.UseVisualStyleBackColor = True
        '
        'Chart4PictureBox
        '
        Me.Chart4PictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Chart4PictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Chart4PictureBox.Location = New System.Drawing.Point(12, 35)
        Me.Chart4PictureBox.Name = "Chart4PictureBox"
        Me.Chart4PictureBox.Size = New System.Drawing.Size(400, 300)
        Me.Chart4PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Chart4PictureBox.TabIndex = 4
        Me.Chart4PictureBox.TabStop = False
        '
        'Chart5x5PictureBox
        '
        Me.Chart5x5PictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Chart5x5PictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Chart5x5PictureBox.Location = New System.Drawing.Point(424, 35)
        Me.Chart5x5PictureBox.Name = "Chart5x5PictureBox"
        Me.Chart5x5PictureBox.Size = New System.Drawing.Size(400, 300)
        Me.Chart5x5PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Chart5x5PictureBox.TabIndex = 5
        Me.Chart5x5PictureBox.TabStop = False
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(668, 347)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(749, 347)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'frmRiskHazardSelection
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(836, 382)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Chart5x5PictureBox)
        Me.Controls.Add(Me.Chart4PictureBox)
        Me.Controls.Add(Me.Scale1To10RadioButton)
        Me.Controls.Add(Me.Scale1To5RadioButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRiskHazardSelection"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Risk/Hazard Chart"
        CType(Me.Chart4PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart5x5PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Scale1To5RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Scale1To10RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Chart4PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Chart5x5PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
