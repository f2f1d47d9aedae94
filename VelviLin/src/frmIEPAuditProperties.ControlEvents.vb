' Each edit on the audit properties form is copied straight into the shared mAudit object as it
' happens, so the object tracks the screen field by field without a separate read-back step. The
' likelihood and severity radio buttons go through UpdateLikelihood and UpdateSeverity. Those set
' an enum and then call CalculateScore, which asks modIEPAuditScore for the score colour and text.
' A ticked date picker stores a date with its time dropped, and a cleared one stores the default
' Date value. The toolbar handlers spell check the visible tab, save pending changes and print, or
' open a fresh audit in a modal copy of the form.
Imports ADODB

Partial Public Class frmIEPAuditProperties
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The value is copied one way only, from the second e-mail box into the first, so anything
    ''' that reads txtAuditLeaderEMail sees what was typed here.
    ''' </summary>
    Private Sub txtAuditLeaderEMail2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAuditLeaderEMail2.TextChanged
        txtAuditLeaderEMail.Text = txtAuditLeaderEMail2.Text
    End Sub

    ''' <summary>
    ''' The resolution fields are stored exactly as typed, spaces included, unlike the training and
    ''' procedure fields further down, which are trimmed.
    ''' </summary>
    Private Sub txtResolutionByName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResolutionByName.TextChanged
        mAudit.ResolutionActionByName = txtResolutionByName.Text
    End Sub
    Private Sub txtResolutionByTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResolutionByTitle.TextChanged
        mAudit.ResolutionActionByTitle = txtResolutionByTitle.Text

    End Sub
    Private Sub txtResolutionByPhoneNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResolutionByPhoneNumber.TextChanged
        mAudit.ResolutionActionByPhonenumber = txtResolutionByPhoneNumber.Text
    End Sub
    Private Sub txtResolutionByEMail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResolutionByEMail.TextChanged
        mAudit.ResolutionActionByEmail = txtResolutionByEMail.Text
    End Sub

    ' Mono's DateTimePicker raises no ValueChanged when its check box is ticked or cleared, so the
    ' date pickers' mouse and key releases also store their state.
    Private Sub dtpClosed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpClosed.ValueChanged, dtpClosed.MouseUp, dtpClosed.KeyUp
        ' The value is formatted as a day-month-year string and parsed back with DateValue, which
        ' drops the time. For example, 14:35 on a given day is stored as midnight of that day.
        If dtpClosed.Checked Then
            mAudit.AuditClosed = DateValue(Format(dtpClosed.Value, "dd-MMM-yyyy"))
        Else
            ' A cleared check box stores the default Date value, which is year 1 at midnight,
            ' instead of leaving the last picked date in the object.
            mAudit.AuditClosed = #12:00:00 AM#
        End If
    End Sub


    Private Sub rtfAuditDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfAuditDescription.TextChanged
        mAudit.AuditDescription = rtfAuditDescription.Text
    End Sub
    Private Sub rtfAuditFindings_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfAuditFindings.TextChanged
        mAudit.AuditFindings = rtfAuditFindings.Text
    End Sub


    Private Sub SpellCheckToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpellCheckToolStripButton.Click
        ' The main dictionary file is set on every click, before any control is checked.
        C1Spell1.MainDictFile = "C1sp_aec.DCT"

        ' Tabs are matched by name, and only the controls on the selected tab are checked. The
        ' audit area tab runs three checks in turn. A selected tab that matches none of these
        ' branches does nothing.
        If tabDocuments.SelectedTab.Name = tabAuditArea.Name Then
            C1Spell1.CheckControl(rtfAuditDescription)
            C1Spell1.CheckControl(rtfPartiesInvolved)
            C1Spell1.CheckControl(rtfOtherWitnesess)
        ElseIf tabDocuments.SelectedTab.Name = tabTrainingRequired.Name Then
            C1Spell1.CheckControl(rtfTrainingRequired)
        ElseIf tabDocuments.SelectedTab.Name = tabResolution.Name Then
            C1Spell1.CheckControl(rtfResolution)
        ElseIf tabDocuments.SelectedTab.Name = tabProcedure.Name Then
            C1Spell1.CheckControl(rtfProcedure)
        ElseIf tabDocuments.SelectedTab.Name = tabAuditFindings.Name Then
            C1Spell1.CheckControl(rtfAuditFindings)
        ElseIf tabDocuments.SelectedTab.Name = ResolutionTabPage.Name Then
            C1Spell1.CheckControl(rtfClosedBy)
        End If
    End Sub

    ''' <summary>
    ''' The first checked button in this order wins. If no button is checked, as after
    ''' NoRiskCheckBox clears them all, Likelihood keeps its earlier value, but the score is still
    ''' recalculated.
    ''' </summary>
    Private Sub UpdateLikelihood()
        'Determine which likelhood is selected
        If HighLikelihoodRadioButton.Checked Then
            mAudit.Likelihood = cIEPAudit.eLikelihood.High
        ElseIf MediumLikelihoodRadioButton.Checked Then
            mAudit.Likelihood = cIEPAudit.eLikelihood.Medium
        ElseIf LowLikelihoodRadioButton.Checked Then
            mAudit.Likelihood = cIEPAudit.eLikelihood.Low
        ElseIf RareLikelihoodRadioButton.Checked Then
            mAudit.Likelihood = cIEPAudit.eLikelihood.Rare
        ElseIf VeryRareLikelihoodRadioButton.Checked Then
            mAudit.Likelihood = cIEPAudit.eLikelihood.VeryRare
        ElseIf ExtremelyRareRadioButton.Checked Then
            mAudit.Likelihood = cIEPAudit.eLikelihood.ExtremelyRare
        End If

        'Calculate score
        CalculateScore()
    End Sub
    ''' <summary>
    ''' CheckedChanged fires for the button being cleared as well as the one being set, so one click
    ''' can run UpdateLikelihood twice. Each run reads every button, so the last run leaves the
    ''' right value.
    ''' </summary>
    Private Sub HighLikelihoodRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HighLikelihoodRadioButton.CheckedChanged
        UpdateLikelihood()
    End Sub
    Private Sub MediumLikelihoodRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MediumLikelihoodRadioButton.CheckedChanged
        UpdateLikelihood()
    End Sub
    Private Sub LowLikelihoodRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LowLikelihoodRadioButton.CheckedChanged
        UpdateLikelihood()
    End Sub
    Private Sub RareLikelihoodRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RareLikelihoodRadioButton.CheckedChanged
        UpdateLikelihood()
    End Sub
    Private Sub VeryRareLikelihoodRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VeryRareLikelihoodRadioButton.CheckedChanged
        UpdateLikelihood()
    End Sub
    Private Sub ExtremelyRareRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtremelyRareRadioButton.CheckedChanged
        UpdateLikelihood()
    End Sub


    ''' <summary>
    ''' This works the same way as UpdateLikelihood: the first checked category wins, the value is
    ''' left alone when none is checked, and the score is always recalculated.
    ''' </summary>
    Private Sub UpdateSeverity()
        'Determine which severity is selected
        If CategoryA_RadioButton.Checked Then
            mAudit.Severity = cIEPAudit.eSeverity.CategoryA
        ElseIf CategoryB_RadioButton.Checked Then
            mAudit.Severity = cIEPAudit.eSeverity.CategoryB
        ElseIf CategoryC_RadioButton.Checked Then
            mAudit.Severity = cIEPAudit.eSeverity.CategoryC
        ElseIf CategoryD_RadioButton.Checked Then
            mAudit.Severity = cIEPAudit.eSeverity.CategoryD
        ElseIf CategoryE_RadioButton.Checked Then
            mAudit.Severity = cIEPAudit.eSeverity.CategoryE
        End If

        'Calculate score
        CalculateScore()
    End Sub
    ''' <summary>
    ''' As with the likelihood buttons, a change of selection can call UpdateSeverity once for the
    ''' old button and once for the new one.
    ''' </summary>
    Private Sub CategoryA_RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryA_RadioButton.CheckedChanged
        UpdateSeverity()
    End Sub
    Private Sub CategoryB_RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryB_RadioButton.CheckedChanged
        UpdateSeverity()
    End Sub
    Private Sub CategoryC_RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryC_RadioButton.CheckedChanged
        UpdateSeverity()
    End Sub
    Private Sub CategoryD_RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryD_RadioButton.CheckedChanged
        UpdateSeverity()
    End Sub
    Private Sub CategoryE_RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryE_RadioButton.CheckedChanged
        UpdateSeverity()
    End Sub

    ''' <summary>
    ''' This text is stored untrimmed, like the description and findings boxes.
    ''' </summary>
    Private Sub rtfPartiesInvolved_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfPartiesInvolved.TextChanged
        mAudit.PartiesInvolved = rtfPartiesInvolved.Text
    End Sub
    Private Sub rtfClosedBy_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfClosedBy.TextChanged
        mAudit.AuditClosedBy = rtfClosedBy.Text
    End Sub
    ''' <summary>
    ''' This uses the same pattern as dtpClosed. The mouse and key events are included so that
    ''' ticking or clearing the check box is also stored.
    ''' </summary>
    Private Sub dtpMeetingDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpMeetingDate.ValueChanged, dtpMeetingDate.MouseUp, dtpMeetingDate.KeyUp
        If dtpMeetingDate.Checked Then
            mAudit.AuditReviewedDate = DateValue(Format(dtpMeetingDate.Value, "dd-MMM-yyyy"))
        Else
            mAudit.AuditReviewedDate = #12:00:00 AM#
        End If
    End Sub


    ''' <summary>
    ''' Trim removes leading and trailing spaces before the value is stored, so a box holding "  x
    ''' " stores "x". The same applies to the other training boxes.
    ''' </summary>
    Private Sub TrainingByNameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrainingByNameTextBox.TextChanged
        mAudit.TrainingByName = Trim(TrainingByNameTextBox.Text)
    End Sub
    Private Sub TrainingByPhoneNumberTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrainingByPhoneNumberTextBox.TextChanged
        mAudit.TrainingByPhonenumber = Trim(TrainingByPhoneNumberTextBox.Text)
    End Sub
    Private Sub TrainingByEMailTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrainingByEMailTextBox.TextChanged
        mAudit.TrainingByEmail = Trim(TrainingByEMailTextBox.Text)
    End Sub
    Private Sub TrainingByTitleTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrainingByTitleTextBox.TextChanged
        mAudit.TrainingByTitle = Trim(TrainingByTitleTextBox.Text)
    End Sub
    Private Sub TrainingRequiredForTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrainingRequiredForTextBox.TextChanged
        mAudit.TrainingRequiredFor = Trim(TrainingRequiredForTextBox.Text)
    End Sub
    Private Sub dtpTrainingCompleted_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTrainingCompleted.ValueChanged, dtpTrainingCompleted.MouseUp, dtpTrainingCompleted.KeyUp
        If dtpTrainingCompleted.Checked Then
            ' CDate is used here instead of DateValue, but because the formatted string has no
            ' time part, the stored value is still midnight of the picked day.
            mAudit.TrainingCompleted = CDate(Format(dtpTrainingCompleted.Value, "dd-MMM-yyyy"))
        Else
            mAudit.TrainingCompleted = #12:00:00 AM#
        End If
    End Sub


    ''' <summary>
    ''' A new print document and a new preview form are built on each click, so repeated clicks open
    ''' separate previews.
    ''' </summary>
    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        Dim lDocument As New C1.C1PrintDocument.C1PrintDocument
        Dim lForm As New frmPrintPreview

        'Make sure we update the event before we print it'
        If mAudit.HasChanged Then SaveRecord(False)

        'Do some generic things with the printing form'
        lForm.C1PrintPreview.Document = lDocument
        ' The preview window title joins the audit date and its ID, so an unsaved record shows
        ' whatever ID it currently holds.
        lForm.Text = "IEP Audit: " & mAudit.DateOfAudit & " / " & mAudit.IEPAuditID

        'Call module to load data into the C1 print object'
        Call modAuditReport.PrintAudit(lDocument, mAudit, mSystemConfiguration)

        'Show the preview
        lForm.Show()
    End Sub

    ''' <summary>
    ''' Each check box maps directly to one Boolean on the audit. The boxes are independent, so any
    ''' mix of shift and season flags can be stored.
    ''' </summary>
    Private Sub DayCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DayCheckBox.CheckedChanged
        mAudit.Day = DayCheckBox.Checked
    End Sub
    Private Sub NightCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NightCheckBox.CheckedChanged
        mAudit.Night = NightCheckBox.Checked
    End Sub
    Private Sub WinterCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WinterCheckBox.CheckedChanged
        mAudit.Winter = WinterCheckBox.Checked
    End Sub
    Private Sub SpringCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpringCheckBox.CheckedChanged
        mAudit.Spring = SpringCheckBox.Checked
    End Sub
    Private Sub SummerCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummerCheckBox.CheckedChanged
        mAudit.Summer = SummerCheckBox.Checked
    End Sub
    Private Sub FallCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FallCheckBox.CheckedChanged
        mAudit.Fall = FallCheckBox.Checked
    End Sub

    Private Sub CompletedDateTimePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualCompletedDateTimePicker.ValueChanged, ManualCompletedDateTimePicker.MouseUp, ManualCompletedDateTimePicker.KeyUp
        'NOTE: Format by DD-MMM-YYYY other servers can handle it

        If ManualCompletedDateTimePicker.Checked Then
            ' Unlike the other pickers, the formatted string is passed straight to ManualDate,
            ' with no DateValue or CDate step in between.
            mAudit.ManualDate = Format(ManualCompletedDateTimePicker.Value, "dd-MMM-yyyy")
        Else
            mAudit.ManualDate = #12:00:00 AM#
        End If

    End Sub

    ''' <summary>
    ''' Both procedure fields are trimmed before they are stored.
    ''' </summary>
    Private Sub ProcedureAddedTo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcedureAddedToTextBox.TextChanged
        mAudit.ProcedureAddedTo = Trim(ProcedureAddedToTextBox.Text)
    End Sub
    Private Sub ProcedureRevisedBy_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcedureRevisedByTextBox.TextChanged
        mAudit.ProcedureRevisedBy = Trim(ProcedureRevisedByTextBox.Text)
    End Sub

    Private Sub CategoryComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryComboBox.SelectedIndexChanged
        Dim lSelected As cIEPCategory
        'First see if we have anything
        lSelected = CategoryComboBox.SelectedItem
        If Not IsNothing(lSelected) Then


            'Save things into the object'
            mAudit.IEPCategoryID = lSelected.IEPCategoryID
            ' The audit's own ID field and its nested category object get the same ID, so the two
            ' stay equal.
            mAudit.IEPCategory.IEPCategoryID = lSelected.IEPCategoryID

            'Now what we do on a GUI level: If we have no text type in something based on
            'category or if the detail exactly matches the detail then set it
            'If it doesn't tell the end user we want to update it and ask if they want to 
            'update it
            If mAudit.IEPAuditID < 1 OrElse (rtfAuditDescription.Text = "" AndAlso Me.Visible) Then
                rtfAuditDescription.Text = lSelected.Detail
            ElseIf rtfAuditDescription.Text <> lSelected.Detail And rtfAuditDescription.Text <> "" Then
                ' The prompt shows at most the first 100 characters of the trimmed detail, but
                ' answering Yes stores the full, untrimmed detail.
                If MsgBox("You have changed the category. " _
                & "Do you want to update the audit area description to match category '" _
                & lSelected.Name & "'? " & vbCrLf & vbCr _
                & "New Text:" & vbLf _
                & Mid(Trim(lSelected.Detail), 1, 100) _
                & vbCr & vbCr _
                & "The current value will be replaced.", _
                MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    rtfAuditDescription.Text = lSelected.Detail
                End If
            End If
        Else
            ' Clearing the selection sets both IDs to 0 and leaves the description text as it is.
            mAudit.IEPCategoryID = 0
            mAudit.IEPCategory.IEPCategoryID = 0
        End If


    End Sub

    ''' <summary>
    ''' The toolbar button and the menu item share one code path.
    ''' </summary>
    Private Sub NewToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        NewEventToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub NewEventToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewEventToolStripMenuItem.Click
        ' The new form gets the same system configuration, and the new record uses the same
        ' database connection. ShowDialog blocks this form until the new one closes.
        Dim jForm As New frmIEPAuditProperties(mSystemConfiguration)
        Dim jRecord As New cIEPAudit(dbConnection)
        jRecord.ReadFromDatabase(-1) 'Create a new record'
        jForm.LoadAudit(jRecord)
        jForm.ShowDialog(Me) ' Open in a dialog style window
    End Sub
    ''' <summary>
    ''' Unlike the other pickers, this one keeps the time part and has no check box test, so every
    ''' change is stored as is.
    ''' </summary>
    Private Sub dtpDateOfAudit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDateOfAudit.ValueChanged
        mAudit.DateOfAudit = dtpDateOfAudit.Value
    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    ''' <summary>
    ''' The module receives the audit, the picture box colour and an empty text. The label then
    ''' shows whatever text the module leaves in loText.
    ''' </summary>
    Public Sub CalculateScore()
        Dim loText = ""
        modIEPAuditScore.CalculateAuditRiskScore(mAudit, ScorePictureBox.BackColor, loText, mSystemConfiguration)

        'Save on screen values
        ScoreLabel.Text = loText


    End Sub

    Private Sub NoRiskCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoRiskCheckBox.CheckedChanged
        ' The two enums are reset to Unknown before the radio buttons are cleared. Each cleared
        ' button raises CheckedChanged, and when none is checked, UpdateSeverity and
        ' UpdateLikelihood keep the current value, so these recalculations score Unknown.
        If NoRiskCheckBox.Checked Then
            'Reset other options
            mAudit.Severity = cIEPAudit.eSeverity.Unknown
            CategoryA_RadioButton.Checked = False
            CategoryB_RadioButton.Checked = False
            CategoryC_RadioButton.Checked = False
            CategoryD_RadioButton.Checked = False
            CategoryE_RadioButton.Checked = False

            mAudit.Likelihood = cIEPAudit.eLikelihood.Unknown
            HighLikelihoodRadioButton.Checked = False
            MediumLikelihoodRadioButton.Checked = False
            LowLikelihoodRadioButton.Checked = False
            RareLikelihoodRadioButton.Checked = False
            VeryRareLikelihoodRadioButton.Checked = False
            ExtremelyRareRadioButton.Checked = False
            'Disable both group boxes. Reflect this condition in the requirements for the audit basically, 
            'there are no categories, and likelihood is so low that it is not a risk'

            LikelihoodGroupBox.Enabled = False
            SeverityGroupBox.Enabled = False
        Else
            ' Unticking stores Unknown severity and ExtremelyRare likelihood, but no radio button
            ' is checked, so the object and the screen differ until the user picks one. No score
            ' is recalculated in this branch.
            mAudit.Severity = cIEPAudit.eSeverity.Unknown
            mAudit.Likelihood = cIEPAudit.eLikelihood.ExtremelyRare

            LikelihoodGroupBox.Enabled = True
            SeverityGroupBox.Enabled = True
        End If
    End Sub

End Class
