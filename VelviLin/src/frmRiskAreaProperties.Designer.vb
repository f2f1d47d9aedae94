<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRiskAreaProperties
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.NameTextBox = New System.Windows.Forms.TextBox
        Me.UserText1LabelTextBox = New System.Windows.Forms.TextBox
        Me.UserText2LabelTextbox = New System.Windows.Forms.TextBox
        Me.DescriptionLabelTextBox = New System.Windows.Forms.TextBox
        Me.InactiveCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Bracket4TextValue = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ScoreLabel4 = New System.Windows.Forms.Label
        Me.Bracket3TextValue = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Bracket3ScoreEnd = New System.Windows.Forms.TextBox
        Me.ScoreLabel3 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Bracket2TextValue = New System.Windows.Forms.TextBox
        Me.Bracket2ScoreEnd = New System.Windows.Forms.TextBox
        Me.Bracket1TextValue = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ScoreLabel2 = New System.Windows.Forms.Label
        Me.ScoreLabel1 = New System.Windows.Forms.Label
        Me.Braket1ScoreEnd = New System.Windows.Forms.TextBox
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.UserDate1TextBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.UserText4LabelTextbox = New System.Windows.Forms.TextBox
        Me.UserText3LabelTextbox = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Area Name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Description Label:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Area Text Field 1 Label:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Area Text Field 2 Label:"
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(79, 6)
        Me.NameTextBox.MaxLength = 50
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(281, 20)
        Me.NameTextBox.TabIndex = 0
        '
        'UserText1LabelTextBox
        '
        Me.UserText1LabelTextBox.Location = New System.Drawing.Point(152, 58)
        Me.UserText1LabelTextBox.MaxLength = 30
        Me.UserText1LabelTextBox.Name = "UserText1LabelTextBox"
        Me.UserText1LabelTextBox.Size = New System.Drawing.Size(208, 20)
        Me.UserText1LabelTextBox.TabIndex = 2
        '
        'UserText2LabelTextbox
        '
        Me.UserText2LabelTextbox.Location = New System.Drawing.Point(152, 84)
        Me.UserText2LabelTextbox.MaxLength = 30
        Me.UserText2LabelTextbox.Name = "UserText2LabelTextbox"
        Me.UserText2LabelTextbox.Size = New System.Drawing.Size(208, 20)
        Me.UserText2LabelTextbox.TabIndex = 3
        '
        'DescriptionLabelTextBox
        '
        Me.DescriptionLabelTextBox.Location = New System.Drawing.Point(110, 32)
        Me.DescriptionLabelTextBox.Name = "DescriptionLabelTextBox"
        Me.DescriptionLabelTextBox.Size = New System.Drawing.Size(250, 20)
        Me.DescriptionLabelTextBox.TabIndex = 1
        '
        'InactiveCheckBox
        '
        Me.InactiveCheckBox.AutoSize = True
        Me.InactiveCheckBox.Enabled = False
        Me.InactiveCheckBox.Location = New System.Drawing.Point(18, 312)
        Me.InactiveCheckBox.Name = "InactiveCheckBox"
        Me.InactiveCheckBox.Size = New System.Drawing.Size(102, 17)
        Me.InactiveCheckBox.TabIndex = 13
        Me.InactiveCheckBox.Text = "Area is not used"
        Me.InactiveCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Bracket4TextValue)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.ScoreLabel4)
        Me.GroupBox1.Controls.Add(Me.Bracket3TextValue)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Bracket3ScoreEnd)
        Me.GroupBox1.Controls.Add(Me.ScoreLabel3)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Bracket2TextValue)
        Me.GroupBox1.Controls.Add(Me.Bracket2ScoreEnd)
        Me.GroupBox1.Controls.Add(Me.Bracket1TextValue)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.ScoreLabel2)
        Me.GroupBox1.Controls.Add(Me.ScoreLabel1)
        Me.GroupBox1.Controls.Add(Me.Braket1ScoreEnd)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 190)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(348, 116)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Area Scoring"
        '
        'Bracket4TextValue
        '
        Me.Bracket4TextValue.Location = New System.Drawing.Point(191, 91)
        Me.Bracket4TextValue.Name = "Bracket4TextValue"
        Me.Bracket4TextValue.Size = New System.Drawing.Size(153, 20)
        Me.Bracket4TextValue.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(146, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "display"
        '
        'ScoreLabel4
        '
        Me.ScoreLabel4.AutoSize = True
        Me.ScoreLabel4.Location = New System.Drawing.Point(7, 94)
        Me.ScoreLabel4.Name = "ScoreLabel4"
        Me.ScoreLabel4.Size = New System.Drawing.Size(99, 13)
        Me.ScoreLabel4.TabIndex = 36
        Me.ScoreLabel4.Text = "For scores from y to"
        '
        'Bracket3TextValue
        '
        Me.Bracket3TextValue.Location = New System.Drawing.Point(191, 65)
        Me.Bracket3TextValue.Name = "Bracket3TextValue"
        Me.Bracket3TextValue.Size = New System.Drawing.Size(153, 20)
        Me.Bracket3TextValue.TabIndex = 10
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(146, 68)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 13)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "display"
        '
        'Bracket3ScoreEnd
        '
        Me.Bracket3ScoreEnd.Location = New System.Drawing.Point(112, 65)
        Me.Bracket3ScoreEnd.Name = "Bracket3ScoreEnd"
        Me.Bracket3ScoreEnd.Size = New System.Drawing.Size(28, 20)
        Me.Bracket3ScoreEnd.TabIndex = 9
        '
        'ScoreLabel3
        '
        Me.ScoreLabel3.AutoSize = True
        Me.ScoreLabel3.Location = New System.Drawing.Point(7, 68)
        Me.ScoreLabel3.Name = "ScoreLabel3"
        Me.ScoreLabel3.Size = New System.Drawing.Size(99, 13)
        Me.ScoreLabel3.TabIndex = 32
        Me.ScoreLabel3.Text = "For scores from y to"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(146, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "display"
        '
        'Bracket2TextValue
        '
        Me.Bracket2TextValue.Location = New System.Drawing.Point(191, 39)
        Me.Bracket2TextValue.Name = "Bracket2TextValue"
        Me.Bracket2TextValue.Size = New System.Drawing.Size(153, 20)
        Me.Bracket2TextValue.TabIndex = 8
        '
        'Bracket2ScoreEnd
        '
        Me.Bracket2ScoreEnd.Location = New System.Drawing.Point(112, 39)
        Me.Bracket2ScoreEnd.Name = "Bracket2ScoreEnd"
        Me.Bracket2ScoreEnd.Size = New System.Drawing.Size(28, 20)
        Me.Bracket2ScoreEnd.TabIndex = 7
        '
        'Bracket1TextValue
        '
        Me.Bracket1TextValue.Location = New System.Drawing.Point(191, 13)
        Me.Bracket1TextValue.Name = "Bracket1TextValue"
        Me.Bracket1TextValue.Size = New System.Drawing.Size(153, 20)
        Me.Bracket1TextValue.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(146, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "display"
        '
        'ScoreLabel2
        '
        Me.ScoreLabel2.AutoSize = True
        Me.ScoreLabel2.Location = New System.Drawing.Point(7, 42)
        Me.ScoreLabel2.Name = "ScoreLabel2"
        Me.ScoreLabel2.Size = New System.Drawing.Size(111, 13)
        Me.ScoreLabel2.TabIndex = 26
        Me.ScoreLabel2.Text = "For scores from x+1 to"
        '
        'ScoreLabel1
        '
        Me.ScoreLabel1.AutoSize = True
        Me.ScoreLabel1.Location = New System.Drawing.Point(6, 16)
        Me.ScoreLabel1.Name = "ScoreLabel1"
        Me.ScoreLabel1.Size = New System.Drawing.Size(100, 13)
        Me.ScoreLabel1.TabIndex = 25
        Me.ScoreLabel1.Text = "For scores from 0 to"
        '
        'Braket1ScoreEnd
        '
        Me.Braket1ScoreEnd.Location = New System.Drawing.Point(112, 13)
        Me.Braket1ScoreEnd.Name = "Braket1ScoreEnd"
        Me.Braket1ScoreEnd.Size = New System.Drawing.Size(28, 20)
        Me.Braket1ScoreEnd.TabIndex = 5
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(207, 333)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 14
        Me.OkButton.Text = "&Ok"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(288, 333)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 15
        Me.CancelButton.Text = "&Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'UserDate1TextBox
        '
        Me.UserDate1TextBox.Location = New System.Drawing.Point(152, 164)
        Me.UserDate1TextBox.MaxLength = 20
        Me.UserDate1TextBox.Name = "UserDate1TextBox"
        Me.UserDate1TextBox.Size = New System.Drawing.Size(208, 20)
        Me.UserDate1TextBox.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 167)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Area Date Field 1 Label:"
        '
        'UserText4LabelTextbox
        '
        Me.UserText4LabelTextbox.Location = New System.Drawing.Point(152, 137)
        Me.UserText4LabelTextbox.MaxLength = 30
        Me.UserText4LabelTextbox.Name = "UserText4LabelTextbox"
        Me.UserText4LabelTextbox.Size = New System.Drawing.Size(208, 20)
        Me.UserText4LabelTextbox.TabIndex = 28
        '
        'UserText3LabelTextbox
        '
        Me.UserText3LabelTextbox.Location = New System.Drawing.Point(152, 111)
        Me.UserText3LabelTextbox.MaxLength = 30
        Me.UserText3LabelTextbox.Name = "UserText3LabelTextbox"
        Me.UserText3LabelTextbox.Size = New System.Drawing.Size(208, 20)
        Me.UserText3LabelTextbox.TabIndex = 27
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 13)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Area Text Field 4 Label:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 114)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(119, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Area Text Field 3 Label:"
        '
        'frmRiskAreaProperties
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 376)
        Me.ControlBox = False
        Me.Controls.Add(Me.UserText4LabelTextbox)
        Me.Controls.Add(Me.UserText3LabelTextbox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.UserDate1TextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.InactiveCheckBox)
        Me.Controls.Add(Me.DescriptionLabelTextBox)
        Me.Controls.Add(Me.UserText2LabelTextbox)
        Me.Controls.Add(Me.UserText1LabelTextBox)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmRiskAreaProperties"
        Me.Text = "frmRiskAreaProperties"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UserText1LabelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UserText2LabelTextbox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionLabelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InactiveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Bracket3TextValue As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Bracket3ScoreEnd As System.Windows.Forms.TextBox
    Friend WithEvents ScoreLabel3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Bracket2TextValue As System.Windows.Forms.TextBox
    Friend WithEvents Bracket2ScoreEnd As System.Windows.Forms.TextBox
    Friend WithEvents Bracket1TextValue As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ScoreLabel2 As System.Windows.Forms.Label
    Friend WithEvents ScoreLabel1 As System.Windows.Forms.Label
    Friend WithEvents Braket1ScoreEnd As System.Windows.Forms.TextBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents Bracket4TextValue As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ScoreLabel4 As System.Windows.Forms.Label
    Friend WithEvents UserDate1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents UserText4LabelTextbox As System.Windows.Forms.TextBox
    Friend WithEvents UserText3LabelTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
