Imports VelviLin.Business.Classes
Imports VelviLin.DAL

Public Class frmRiskCriteriaProperties

    ' state variables
    Private mRiskCriteria As cRiskCriteria
    Private mSystemConfiguration As cSystemConfiguration

    ' styles
    Private FontMicrosoftSanSerif8Bold As New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point)
    Private FontMicrosoftSanSerif8 As New Font("Microsoft Sans Serif", 8.25)

    ''' <summary>
    ''' Initializes a new instance of the <see cref="frmRiskCriteriaProperties" /> class.
    ''' </summary>
    ''' <param name="criteria">The criteria.</param>
    ''' <param name="systemConfiguration">The system configuration.</param>
    Public Sub New(ByRef criteria As cRiskCriteria, ByRef systemConfiguration As cSystemConfiguration)

        ' The form keeps the caller's objects and changes the criteria object in place; nothing is
        ' copied.
        mRiskCriteria = criteria
        mSystemConfiguration = systemConfiguration

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Setups the form.
    ''' </summary>
    Private Sub SetupForm()

        AreaLabel.Text = "Area: " & mRiskCriteria.RiskArea.Name
        CategoryLabel.Text = "Category: " & mRiskCriteria.RiskCategory.Description

        ' If the description is empty the text does not change, TextChanged does not fire, and the
        ' title keeps its designer value.
        DescriptionTextBox.Text = mRiskCriteria.Description
        HelpTextBox.Text = mRiskCriteria.Help
        ' Setting the text raises WeightTextBox_TextChanged, which sets the colour swatch and
        ' explanation when the form first shows.
        WeightTextBox.Text = mRiskCriteria.Weight
        ViewOrderTextBox.Text = mRiskCriteria.ViewOrder
        InactiveCheckBox.Checked = mRiskCriteria.Inactive

        Dim captionText As String = "* This chart is used to set the risk value for a line item in the " & mRiskCriteria.RiskArea.Name & " Risk Assessment."
        ChartCaptionLabel.Text = captionText

        ' A matrix type other than these two keeps the designer chart, and the weight handler then
        ' leaves the explanation blank.
        If (mSystemConfiguration(mRiskCriteria.RiskArea) = eRiskMatrixType.Scale_1_to_5) Then
            PictureBox2.Image = My.Resources.severity_of_consequences_chart_4
        ElseIf (mSystemConfiguration(mRiskCriteria.RiskArea) = eRiskMatrixType.Scale_1_to_10) Then
            PictureBox2.Image = My.Resources.severity_of_consequences_chart_5x5
        End If

        ' The fields are filled first, so their change handlers have already run before any
        ' controls become read-only.
        SetupSecurity()

    End Sub
    ''' <summary>
    ''' Setups the security.
    ''' </summary>
    Private Sub SetupSecurity()

        ' Only areas 1 and 2 are checked. Criteria in any other area stay editable.
        If mRiskCriteria.RiskAreaID = 1 Then
            If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskCriteria, cSystemUser.Rights.Write) Then
                SetControlsReadOnly(Me.Controls)
                ' Without write rights the OK button is disabled, so no save can happen; Cancel
                ' still closes the form.
                OkButton.Enabled = False
            End If
        ElseIf mRiskCriteria.RiskAreaID = 2 Then
            If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskCriteria, cSystemUser.Rights.Write) Then
                SetControlsReadOnly(Me.Controls)
                OkButton.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles the Load event of the frmRiskCategoryProperties control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs" /> instance containing the event data.</param>
    Private Sub frmRiskCategoryProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        SetupForm()

    End Sub

    Private Sub frmRiskCriteriaProperties_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        FontMicrosoftSanSerif8Bold.Dispose()
        FontMicrosoftSanSerif8.Dispose()

    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the InactiveCheckBox control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs" /> instance containing the event data.</param>
    Private Sub InactiveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InactiveCheckBox.CheckedChanged

        mRiskCriteria.Inactive = InactiveCheckBox.Checked

    End Sub

    ''' <summary>
    ''' Handles the Click event of the OkButton control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs" /> instance containing the event data.</param>
    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click

        ' The description is trimmed as it is typed, so a description of only spaces counts as
        ' missing.
        If (mRiskCriteria.Description = "") Then
            MsgBox("A description is required.")
            DescriptionTextBox.Focus()
            Exit Sub
        End If

        ' if the save was successful, close the form
        If (mRiskCriteria.SaveToDatabase() <> dcRiskCriteria.SaveStatus.SaveFailed) Then
            ' If the save fails the form stays open so the user can change the values and try
            ' again.
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Handles the Click event of the CancelButton control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs" /> instance containing the event data.</param>
    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click

        ' Edits are written straight into the shared criteria object as they are typed, so closing
        ' here does not undo them in the caller's copy.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Handles the TextChanged event of the DescriptionTextBox control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs" /> instance containing the event data.</param>
    Private Sub DescriptionTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescriptionTextBox.TextChanged

        mRiskCriteria.Description = Trim(DescriptionTextBox.Text)
        Me.Text = "Criteria: '" & mRiskCriteria.Description & "' Properties"

    End Sub

    ''' <summary>
    ''' Handles the TextChanged event of the HelpTextBox control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs" /> instance containing the event data.</param>
    Private Sub HelpTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpTextBox.TextChanged

        mRiskCriteria.Help = Trim(HelpTextBox.Text)

    End Sub

    ''' <summary>
    ''' Handles the LostFocus event of the WeightTextBox control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs" /> instance containing the event data.</param>
    Private Sub WeightTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeightTextBox.LostFocus

        ' This puts back the last value that parsed, so invalid text is discarded on leaving the
        ' box. The assignment also raises TextChanged, which redraws the colour and explanation
        ' for the restored value.
        WeightTextBox.Text = mRiskCriteria.Weight

    End Sub

    ''' <summary>
    ''' Handles the TextChanged event of the WeightTextBox control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs" /> instance containing the event data.</param>
    Private Sub WeightTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeightTextBox.TextChanged

        ' set the score box
        Dim newText As String = ""
        Try

            If (mSystemConfiguration(mRiskCriteria.RiskArea) = eRiskMatrixType.Scale_1_to_5) Then
                ' Single.Parse follows the current culture's decimal separator. For example "4.5"
                ' is High (red), "3.5" is Medium, and anything below 2.5, including 0 or negative
                ' values, is Acceptable.
                mRiskCriteria.Weight = Single.Parse(WeightTextBox.Text)
                If (mRiskCriteria.Weight >= 4.5) Then
                    PictureBox1.BackColor = Color.Red
                    newText = "• A risk assessment of 4.5 or 5 is High Risk. Either the probablity or the severity" & vbCr
                    newText = newText & " (or both) must be reduced, or policies and procedures put into place to assist with" & vbCr
                    newText = newText & " mitigating actions or the required deviation authorization for risk acceptance."
                ElseIf (mRiskCriteria.Weight >= 3.5) Then
                    PictureBox1.BackColor = Color.Yellow
                    newText = "• A risk assessment score of 3.5 thru 4 is Medium Risk. A deviation authorization " & vbCr
                    newText = newText & " may be required." & vbCr
                    newText = newText & ""
                ElseIf (mRiskCriteria.Weight >= 2.5) Then
                    PictureBox1.BackColor = Color.DeepSkyBlue
                    newText = " • A risk assessment score of 2.5 thru 3 is Low Risk. Management may review the" & vbCr
                    newText = newText & " assessment and be included in possible mitigation steps or acceptance of the risk. " & vbCr
                    newText = newText & ""
                ElseIf (mRiskCriteria.Weight < 2.5) Then
                    PictureBox1.BackColor = Color.MediumSpringGreen
                    newText = "• A risk assessment score of 1 thru 2 is Acceptable, and the decision to proceed" & vbCr
                    newText = newText & " may be made at the operational level by the relevant personnel involved." & vbCr
                    newText = newText & ""
                Else
                    newText = "• Error"
                End If
            ElseIf (mSystemConfiguration(mRiskCriteria.RiskArea) = eRiskMatrixType.Scale_1_to_10) Then
                ' Int32.Parse rejects decimals, so "7.5" on the 1 to 10 scale throws and shows the
                ' error text while Weight keeps its last good value. For example 7 is Medium
                ' (yellow), 8 and anything above 10 are High (red), and 0 or below gives the error
                ' text.
                mRiskCriteria.Weight = Int32.Parse(WeightTextBox.Text)
                If (mRiskCriteria.Weight >= 8) Then
                    PictureBox1.BackColor = Color.Red
                    newText = "• A risk assessment of 8 thru 10 is High Risk. Either the probablity or the severity" & vbCr
                    newText = newText & " (or both) must be reduced, or policies and procedures put into place to assist with" & vbCr
                    newText = newText & " mitigating actions or the required deviation authorization for risk acceptance."
                ElseIf (mRiskCriteria.Weight >= 5) Then
                    PictureBox1.BackColor = Color.Yellow
                    newText = "• A risk assessment score of 5 thru 7 is Medium Risk. A deviation authorization " & vbCr
                    newText = newText & " may be required." & vbCr
                    newText = newText & ""
                ElseIf (mRiskCriteria.Weight >= 1) Then
                    PictureBox1.BackColor = Color.MediumSpringGreen
                    newText = "• A risk assessment score of 1 thru 4 is Acceptable, and the decision to proceed" & vbCr
                    newText = newText & " may be made at the operational level by the relevant personnel involved." & vbCr
                    newText = newText & ""
                Else
                    newText = "• Error"
                End If
            End If
        Catch ex As Exception
            ' Empty, non-numeric or out-of-range text lands here. Weight is not updated and the
            ' swatch keeps its previous colour; only the label shows the error.
            newText = "• Error"
        End Try

        ScoreLabel.Text = newText

    End Sub

    ''' <summary>
    ''' Handles the LostFocus event of the ViewOrderTextBox control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs" /> instance containing the event data.</param>
    Private Sub ViewOrderTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewOrderTextBox.LostFocus

        ' This replaces the typed text with the value actually stored, which shows any change Val
        ' made.
        ViewOrderTextBox.Text = mRiskCriteria.ViewOrder

    End Sub

    ''' <summary>
    ''' Handles the TextChanged event of the ViewOrderTextBox control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs" /> instance containing the event data.</param>
    Private Sub ViewOrderTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewOrderTextBox.TextChanged

        ' Val reads only the leading number, so "7a" gives 7 and "a7" or empty text gives 0. CLng
        ' then rounds the result to a whole number.
        mRiskCriteria.ViewOrder = CLng(Val(ViewOrderTextBox.Text))

    End Sub

End Class
