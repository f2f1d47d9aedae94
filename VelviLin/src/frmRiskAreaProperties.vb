''' <summary>
''' Edits one risk area's labels, bracket values, score cut-offs and inactive flag in a dialog,
''' writing every change straight into the shared area object as it is typed. On Load, SetupForm
''' copies the area's values into the controls, and each assignment raises the matching TextChanged
''' handler. That handler writes the trimmed or parsed value back and, for score ends, refreshes the
''' range labels. SetupSecurity then locks the form when the user lacks write rights for the area's
''' kind. OK saves the object and closes unless the save fails, while Cancel closes without saving
''' even though the object already holds the edits.
''' </summary>
Public Class frmRiskAreaProperties
    ''' <summary>
    ''' The area being edited; the handlers change this same instance, so the caller sees edits even
    ''' when the dialog is cancelled.
    ''' </summary>
    Private mArea As cRiskArea
    ''' <summary>
    ''' Supplies the current user's rights that SetupSecurity checks.
    ''' </summary>
    Private mSystemConfiguration As cSystemConfiguration

    Public Sub New(ByVal Area As cRiskArea, ByVal systemConfiguration As cSystemConfiguration)
        MyBase.New()
        InitializeComponent()
        ' The fields are set after InitializeComponent but before Load, which is when SetupForm
        ' reads them.
        mArea = Area
        mSystemConfiguration = systemConfiguration
    End Sub
    Private Sub SetupForm()
        DescriptionLabelTextBox.Text = mArea.DescriptionLabel
        NameTextBox.Text = mArea.Name
        UserText1LabelTextBox.Text = mArea.UserText1Label
        UserText2LabelTextbox.Text = mArea.UserText2Label
        UserText3LabelTextbox.Text = mArea.UserText3Label
        UserText4LabelTextbox.Text = mArea.UserText4Label
        UserDate1TextBox.Text = mArea.UserDate1Label
        InactiveCheckBox.Checked = mArea.Inactive
        Bracket1TextValue.Text = mArea.Bracket1Value
        Bracket2TextValue.Text = mArea.Bracket2Value
        Bracket3TextValue.Text = mArea.Bracket3Value
        Bracket4TextValue.Text = mArea.Bracket4Value
        ' Setting score-end text fires its TextChanged handler, so the "Scores from" labels are
        ' filled here without a separate call.
        Braket1ScoreEnd.Text = mArea.Bracket1ScoreEnd
        Bracket2ScoreEnd.Text = mArea.Bracket2ScoreEnd
        Bracket3ScoreEnd.Text = mArea.Bracket3ScoreEnd
        ' Runs after the controls are filled, so the lock applies to the loaded values.
        SetupSecurity()
    End Sub

    Private Sub SetupSecurity()
        ' Only IDs 1 and 2 are checked; any other ID leaves the form editable.
        If mArea.RiskAreaID = 1 Then
            'Flight risk areas
            If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskArea, cSystemUser.Rights.Write) = False Then
                SetControlsReadOnly(Me.Controls)
                Me.OkButton.Enabled = False
            End If
        ElseIf mArea.RiskAreaID = 2 Then
            'Maint risk areas
            If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskArea, cSystemUser.Rights.Write) = False Then
                SetControlsReadOnly(Me.Controls)
                Me.OkButton.Enabled = False
            End If
        End If

    End Sub
    Private Sub SetScoreLabels()
        ' Each range starts one above the previous bracket's end, e.g. a Bracket1ScoreEnd of 10
        ' gives "Scores from 11 to".
        Me.ScoreLabel2.Text = "Scores from " & CStr(mArea.Bracket1ScoreEnd + 1) & " to"
        Me.ScoreLabel3.Text = "Scores from " & CStr(mArea.Bracket2ScoreEnd + 1) & " to"
        Me.ScoreLabel4.Text = "Scores from " & CStr(mArea.Bracket3ScoreEnd + 1) & " to 9999"
    End Sub

    Private Sub frmAreaProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetupForm()
    End Sub

    Private Sub Braket1ScoreEnd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Braket1ScoreEnd.TextChanged
        ' Val reads the leading number and ignores the rest, so "12x" stores 12 and "abc" or an
        ' empty box stores 0.
        mArea.Bracket1ScoreEnd = Val(Braket1ScoreEnd.Text)
        SetScoreLabels()
    End Sub

    Private Sub Bracket2ScoreEnd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bracket2ScoreEnd.TextChanged
        mArea.Bracket2ScoreEnd = Val(Bracket2ScoreEnd.Text)
        SetScoreLabels()
    End Sub

    Private Sub Bracket3ScoreEnd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bracket3ScoreEnd.TextChanged
        mArea.Bracket3ScoreEnd = Val(Bracket3ScoreEnd.Text)
        SetScoreLabels()

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetScoreLabels()
    End Sub

    Private Sub NameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NameTextBox.TextChanged
        ' The stored name is trimmed but the box keeps its spaces; a name of "North" gives the
        ' caption "Area: 'North' Properties".
        mArea.Name = Trim(NameTextBox.Text)
        Me.Text = "Area: '" & mArea.Name & "' Properties"
    End Sub

    Private Sub DescriptionLabelTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescriptionLabelTextBox.TextChanged
        mArea.DescriptionLabel = Trim(DescriptionLabelTextBox.Text)
    End Sub

    Private Sub UserText1LabelTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserText1LabelTextBox.TextChanged
        mArea.UserText1Label = Trim(UserText1LabelTextBox.Text)
    End Sub

    Private Sub UserText2LabelTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserText2LabelTextbox.TextChanged
        mArea.UserText2Label = Trim(UserText2LabelTextbox.Text)
    End Sub

    Private Sub Bracket1TextValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bracket1TextValue.TextChanged
        mArea.Bracket1Value = Trim(Bracket1TextValue.Text)
    End Sub

    Private Sub Bracket2TextValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bracket2TextValue.TextChanged
        mArea.Bracket2Value = Trim(Bracket2TextValue.Text)
    End Sub

    Private Sub Bracket3TextValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bracket3TextValue.TextChanged
        mArea.Bracket3Value = Trim(Bracket3TextValue.Text)
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bracket4TextValue.TextChanged
        mArea.Bracket4Value = Trim(Bracket4TextValue.Text)
    End Sub

    Private Sub InactiveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InactiveCheckBox.CheckedChanged
        ' Fires only when the state actually changes, so loading a False value into an unchecked
        ' box does not call this.
        mArea.Inactive = InactiveCheckBox.Checked
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ' Any status other than SaveFailed closes the dialog; on failure it stays open so the user
        ' can correct and retry.
        If mArea.SaveToDatabase <> dcRiskArea.SaveStatus.SaveFailed Then
            Me.Close()
        End If
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Closes without reverting mArea, so edits made so far remain on the object.
        Me.Close()
    End Sub

    Private Sub UserDate1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserDate1TextBox.TextChanged
        ' Trimmed like the other label fields before being stored.
        mArea.UserDate1Label = Trim(UserDate1TextBox.Text)
    End Sub

    Private Sub UserText3LabelTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserText3LabelTextbox.TextChanged
        mArea.UserText3Label = Trim(UserText3LabelTextbox.Text)
    End Sub

    Private Sub UserText4LabelTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserText4LabelTextbox.TextChanged
        mArea.UserText4Label = Trim(UserText4LabelTextbox.Text)
    End Sub
End Class
