' Edits one IEP audit. LoadAudit copies a cIEPAudit into the controls, and the TextChanged and
' SelectedIndexChanged handlers write each edit straight back into that same object, whose
' ClassDataChanged event turns the Save button on. SaveRecord stores the audit through
' SaveToDatabase and then raises the system-wide audit change event; closing the form goes through
' SaveRecord with a prompt. The read right gates loading, while the write right and the DropDead
' date gate editing and saving. The handlers dereference mAudit, so they expect LoadAudit to have
' run after the constructor.
Option Explicit On

Partial Public Class frmIEPAuditProperties
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so ClassDataChanged reaches mAudit_ClassDataChanged once LoadAudit
    ''' assigns the audit.
    ''' </summary>
    Private WithEvents mAudit As cIEPAudit
    ''' <summary>
    ''' Reused on every load: LoadAreaListBox clears it, refills it and binds it as the area combo's
    ''' data source.
    ''' </summary>
    Private mAreaCollection As cIEPAreaCollection = New cIEPAreaCollection
    Private FontMicrosoftSanSerif8Bold As Font = New Font("Microsoft Sans Serif", CType(8.25!, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
    Private FontMicrosoftSanSerif8 As Font = New Font("Microsoft Sans Serif", CType(8.25!, Single))

    Public Sub New(ByVal systemConfiguration As cSystemConfiguration)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' These must be set before SetupForm, because SetupSecurity reads mSystemConfiguration and
        ' the loaders use dbConnection and mCategoryCollection.
        Me.mSystemConfiguration = systemConfiguration
        dbConnection = systemConfiguration.DatabaseConnection
        mCategoryCollection = New cIEPCategoryCollection(dbConnection)
        SetupForm()
    End Sub

#Region " Form Handling Code "
    ''' <summary>
    ''' Save starts disabled and only turns on through ClassDataChanged. SetupSecurity runs last so
    ''' it can switch off the buttons enabled just above.
    ''' </summary>
    Private Sub SetupForm()
        SaveToolStripButton.Enabled = False
        PrintToolStripButton.Enabled = True
        NewToolStripButton.Enabled = True
        ScoreLabel.Text = ""

        SetupSecurity()
    End Sub

    ''' <summary>
    ''' The Or evaluates both tests, so the form locks when the user lacks the IEPAudit write right,
    ''' and also when the DropDead date is now or already past, even if the right is held.
    ''' </summary>
    Private Sub SetupSecurity()
        'check permissions first
        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.IEPAudit, cSystemUser.Rights.Write) = False Or mSystemConfiguration.DropDead <= System.DateTime.UtcNow Then
            NewEventToolStripMenuItem.Enabled = False
            NewToolStripButton.Enabled = False
            SaveToolStripMenuItem.Enabled = False
            SaveToolStripButton.Enabled = False
            SpellCheckToolStripButton.Enabled = False
            'lock down all fields
            modSecuritySupport.SetControlsReadOnly(Me.Controls) 'work around for readonly combos not working
        End If
    End Sub

    ''' <summary>
    ''' Close still raises FormClosing, so unsaved changes get the save prompt there.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing only prompts when an audit is loaded and has unsaved changes. If SaveRecord returns
    ''' Cancel, the form stays open, either because the user cancelled or because no category is
    ''' chosen. Yes and No both let it close.
    ''' </summary>
    Private Sub frmAuditProperties_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Response As MsgBoxResult

        If Not mAudit Is Nothing AndAlso mAudit.HasChanged = True Then
            Response = SaveRecord(True)
            If Response = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' The result tells the caller whether to go on. No means the user lacks write rights or the
    ''' DropDead date has passed, and nothing is saved. Cancel means the form stays open. If nothing
    ''' has changed, Response keeps its default value, which is neither Cancel nor Yes.
    ''' </summary>
    Private Function SaveRecord(ByVal PromptUser As Boolean) As MsgBoxResult
        Dim Response As MsgBoxResult

        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.IEPAudit, cSystemUser.Rights.Write) = False Or mSystemConfiguration.DropDead <= System.DateTime.UtcNow Then
            Return MsgBoxResult.No
        End If

        If mAudit.HasChanged = True Then
            ' A category ID below 1 means none is chosen, and the audit cannot be stored without
            ' one.
            If mAudit.IEPCategoryID < 1 Then
                MsgBox("A category selection is required.")
                CategoryComboBox.Focus()
                Return MsgBoxResult.Cancel
            End If

            If PromptUser Then
                Response = MsgBox("Save " & Me.Text & "?", MsgBoxStyle.YesNoCancel)
            Else
                Response = MsgBoxResult.Yes
            End If
            If Response = MsgBoxResult.Yes Then
                mAudit.SaveToDatabase()
            End If
        End If

        ' The title and the change event below run whenever SaveRecord gets past the rights check,
        ' even when the user answered No or nothing was saved.
        Me.Text = "Audit: " & CStr(mAudit.IEPAuditID & " " & mAudit.DateOfAudit)

        'System wide event for audits
        modFormToFormEvents.IEPAuditChangeEvent(mSystemConfiguration)

        Return Response
    End Function

    ''' <summary>
    ''' Returns silently without the read right, which leaves the form empty. The wait cursor is set
    ''' before the fields are loaded and is restored only at the end.
    ''' </summary>
    Public Sub LoadAudit(ByRef EventValue As cIEPAudit)
        'This is the working form for a given audit
        Dim CategoryDescription As String
        Dim Category As cIEPCategory
        Dim AreaValue As cIEPArea

        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.IEPAudit, cSystemUser.Rights.Read) = False Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        If EventValue.IEPAuditID > 0 Then
            Me.Text = "Audit: " & CStr(EventValue.IEPAuditID)
        Else
            Me.Text = "New Audit"
        End If

        ' Read before any binding. Loading the area list can change the audit's category, so the
        ' name has to be captured first.
        CategoryDescription = EventValue.Category.Name
        ' A 1-to-5 matrix hides category E and the extremely rare choice, and a 1-to-10 matrix
        ' shows them. Any other setting leaves the designer's labels and picture as they are.
        If mSystemConfiguration.RiskHazardChart = eRiskMatrixType.Scale_1_to_5 Then
            PictureBox1.Image = My.Resources.severity_of_consequences_chart_4
            ExtremelyRareRadioButton.Visible = False
            CategoryE_RadioButton.Visible = False

            CategoryE_RadioButton.Text = "Category E - NOT USED"
            CategoryD_RadioButton.Text = "Category D - Trivial or inconvenience"
            CategoryC_RadioButton.Text = "Category C - Potential for minor injury or major damage"
            CategoryB_RadioButton.Text = "Category B - Potential for serious injury or major damage"
            CategoryA_RadioButton.Text = "Category A - Potential for loss of life or destruction of property"
        ElseIf mSystemConfiguration.RiskHazardChart = eRiskMatrixType.Scale_1_to_10 Then
            PictureBox1.Image = My.Resources.severity_of_consequences_chart_5x5
            ExtremelyRareRadioButton.Visible = True
            CategoryE_RadioButton.Visible = True

            CategoryE_RadioButton.Text = "Category E - Trivial or inconvenience"
            CategoryD_RadioButton.Text = "Category D - Potential for minor injury or damage to property"
            CategoryC_RadioButton.Text = "Category C - Potential for moderate injury or major damage"
            CategoryB_RadioButton.Text = "Category B - Potential for serious injury or major damage"
            CategoryA_RadioButton.Text = "Category A - Potential for loss of life or destruction of property"
        End If

        ' Assigned only after the chart setup, so ClassDataChanged events start from this point.
        Me.mAudit = EventValue

        If mAudit.IEPAuditID > 0 Then
            Dim CategoryID As Long = mAudit.IEPCategoryID
            LoadAreaListBox()
            AreaComboBox.Text = CategoryDescription
            ' Binding the first area's specifics selected the first of them; the audit's own comes back.
            mAudit.IEPCategoryID = CategoryID
            ' Reloading with the restored ID lets LoadCategoryComboBox find the audit's own
            ' category and select it by its text.
            LoadCategoryComboBox(mAudit.Category())
        Else
            LoadAreaListBox()
            'this doesn't work for the combobox 
            LoadCategoryComboBox(mAudit.Category)
        End If

        ' CDate(Nothing) is Date.MinValue and stands for an unset date here. A missing audit date
        ' defaults to today.
        If mAudit.DateOfAudit = CDate(Nothing) Then mAudit.DateOfAudit = FormatDateTime(Now, DateFormat.ShortDate)
        dtpDateOfAudit.Value = mAudit.DateOfAudit

        If mAudit.AuditClosed = CDate(Nothing) Then
            dtpClosed.Checked = False
        Else
            dtpClosed.Value = mAudit.AuditClosed
            dtpClosed.Checked = True
        End If

        Dim LeaderName As String = mAudit.AuditLeaderName
        Dim LeaderEmail As String = mAudit.AuditLeaderEmail
        Dim LeaderPhonenumber As String = mAudit.AuditLeaderPhonenumber
        Dim LeaderTitle As String = mAudit.AuditLeaderTitle

        ' Filling these boxes runs their TextChanged handlers, which write into mAudit, as the
        ' comment below explains.
        txtAuditLeaderName2.Text = mAudit.InvestigatorName
        txtAuditLeaderEMail2.Text = mAudit.InvestigatorEmail
        txtAuditLeaderPhoneNumber2.Text = mAudit.InvestigatorPhonenumber
        txtAuditLeaderTitle2.Text = mAudit.InvestigatorTitle

        ' These leader boxes are filled after the "2" boxes because each pair copies into the
        ' other through TextChanged. Filling the "2" boxes pushes the investigator values into the
        ' leader boxes and into mAudit, and these lines then overwrite both with the audit's own
        ' leader values, read before the "2" boxes were filled.
        txtAuditLeaderName.Text = LeaderName
        txtAuditLeaderEMail.Text = LeaderEmail
        txtAuditLeaderPhoneNumber.Text = LeaderPhonenumber
        txtAuditLeaderTitle.Text = LeaderTitle

        txtResolutionByName.Text = mAudit.ResolutionActionByName
        txtResolutionByEMail.Text = mAudit.ResolutionActionByEmail
        txtResolutionByPhoneNumber.Text = mAudit.ResolutionActionByPhonenumber()
        txtResolutionByTitle.Text = mAudit.ResolutionActionByTitle

        TrainingByNameTextBox.Text = mAudit.TrainingByName
        TrainingRequiredForTextBox.Text = mAudit.TrainingRequiredFor
        TrainingByTitleTextBox.Text = mAudit.TrainingByTitle
        TrainingByPhoneNumberTextBox.Text = mAudit.TrainingByPhonenumber
        TrainingByEMailTextBox.Text = mAudit.TrainingByEmail

        ' A saved audit keeps its stored description. A new audit starts from the detail text of
        ' whichever category the combo selected, and that text is copied into the audit straight
        ' away.
        If mAudit.IEPAuditID > 0 Then
            rtfAuditDescription.Text = mAudit.AuditDescription
        Else
            Category = CType(CategoryComboBox.SelectedItem, cIEPCategory)
            If Not Category Is Nothing Then
                rtfAuditDescription.Text = Category.Detail()
                mAudit.AuditDescription = rtfAuditDescription.Text
            End If
        End If

        rtfAuditFindings.Text = mAudit.AuditFindings

        rtfOtherWitnesess.Text = mAudit.OtherWitnesses
        rtfProcedure.Text = mAudit.ProcedureChange
        rtfResolution.Text = mAudit.ResolutionAction
        rtfTrainingRequired.Text = mAudit.TrainingRequired
        rtfPartiesInvolved.Text = mAudit.PartiesInvolved
        rtfClosedBy.Text = mAudit.AuditClosedBy
        ProcedureRevisedByTextBox.Text = mAudit.ProcedureRevisedBy
        ProcedureAddedToTextBox.Text = mAudit.ProcedureAddedTo

        ' An unset closed date shows today's date but stays unchecked, so the picker holds a
        ' usable value without recording a date. The training, manual and meeting pickers below
        ' follow the same pattern.
        If mAudit.AuditClosed <> CDate(Nothing) Then
            dtpClosed.Value = mAudit.AuditClosed
            dtpClosed.Checked = True
        Else
            dtpClosed.Value = FormatDateTime(Now, DateFormat.ShortDate)
            dtpClosed.Checked = False
        End If

        If mAudit.TrainingCompleted <> CDate(Nothing) Then
            dtpTrainingCompleted.Value = mAudit.TrainingCompleted
            dtpTrainingCompleted.Checked = True
        Else
            dtpTrainingCompleted.Checked = False
            dtpTrainingCompleted.Value = FormatDateTime(Now, DateFormat.ShortDate)
        End If

        If mAudit.ManualDate <> CDate(Nothing) Then
            ManualCompletedDateTimePicker.Checked = True
            ManualCompletedDateTimePicker.Value = mAudit.ManualDate()
        Else
            ManualCompletedDateTimePicker.Checked = False
            ManualCompletedDateTimePicker.Value = FormatDateTime(Now, DateFormat.ShortDate)
        End If

        If mAudit.AuditReviewedDate <> CDate(Nothing) Then
            dtpMeetingDate.Checked = True
            dtpMeetingDate.Value = mAudit.AuditReviewedDate
        Else
            dtpMeetingDate.Checked = False
            dtpMeetingDate.Value = FormatDateTime(Now, DateFormat.ShortDate)
        End If

        ' An Unknown likelihood only unchecks the very-rare button and leaves the others as they
        ' were.
        If mAudit.Likelihood = cIEPAudit.eLikelihood.High Then
            HighLikelihoodRadioButton.Checked = True
        ElseIf mAudit.Likelihood = cIEPAudit.eLikelihood.Medium Then
            MediumLikelihoodRadioButton.Checked = True
        ElseIf mAudit.Likelihood = cIEPAudit.eLikelihood.Low Then
            LowLikelihoodRadioButton.Checked = True
        ElseIf mAudit.Likelihood = cIEPAudit.eLikelihood.Rare Then
            RareLikelihoodRadioButton.Checked = True
        ElseIf mAudit.Likelihood = cIEPAudit.eLikelihood.VeryRare Then
            VeryRareLikelihoodRadioButton.Checked = True
        ElseIf mAudit.Likelihood = cIEPAudit.eLikelihood.Unknown Then
            VeryRareLikelihoodRadioButton.Checked = False
        End If

        ' An Unknown severity matches no branch, so no severity button is changed.
        If mAudit.Severity = cIEPAudit.eSeverity.CategoryA Then
            CategoryA_RadioButton.Checked = True
        ElseIf mAudit.Severity = cIEPAudit.eSeverity.CategoryB Then
            CategoryB_RadioButton.Checked = True
        ElseIf mAudit.Severity = cIEPAudit.eSeverity.CategoryC Then
            CategoryC_RadioButton.Checked = True
        ElseIf mAudit.Severity = cIEPAudit.eSeverity.CategoryD Then
            CategoryD_RadioButton.Checked = True
        ElseIf mAudit.Severity = cIEPAudit.eSeverity.CategoryE Then
            CategoryE_RadioButton.Checked = True
        End If

        ' The no-risk box is only ever checked here, when both values are Unknown. It is never
        ' cleared here.
        If mAudit.Severity = cIEPAudit.eSeverity.Unknown And mAudit.Likelihood = cIEPAudit.eLikelihood.Unknown Then
            NoRiskCheckBox.Checked = True
        End If

        DayCheckBox.Checked = CBool(mAudit.Day)
        NightCheckBox.Checked = CBool(mAudit.Night)
        WinterCheckBox.Checked = CBool(mAudit.Winter)
        SummerCheckBox.Checked = CBool(mAudit.Summer)
        SpringCheckBox.Checked = CBool(mAudit.Spring)
        FallCheckBox.Checked = CBool(mAudit.Fall)

        'All done, so set flag
        mAudit.HasChanged = False

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Lists only active areas that are linked to at least one category. The join returns an area
    ''' once for each linked category, which is why AddUnique is used instead of Add.
    ''' </summary>
    Private Sub LoadAreaListBox()
        Dim SQLStatement As String
        Dim rsAudit As New ADODB.Recordset
        Dim AreaItem As cIEPArea

        mAreaCollection.Clear()

        ' vbCr separates the SQL clauses, so each appended fragment starts on its own line.
        SQLStatement = "SELECT IEPArea.* FROM IEPArea, IEPAreaCategoryXRef" & vbCr
        SQLStatement &= "WHERE Inactive=False AND IEPArea.IEPAreaID = IEPAreaCategoryXRef.IEPAreaID" & vbCr
        SQLStatement &= "ORDER BY Name"
        rsAudit.Open(SQLStatement, dbConnection)

        Do While rsAudit.EOF = False
            AreaItem = New cIEPArea(dbConnection)
            AreaItem.IEPAreaID = CLng(rsAudit.Fields("IEPAreaID").Value)
            AreaItem.Name = CStr(rsAudit.Fields("Name").Value)

            mAreaCollection.AddUnique(AreaItem)

            rsAudit.MoveNext()
        Loop

        ' Binding the data source selects the first area and runs
        ' AreaComboBox_SelectedIndexChanged, which reloads the categories for that area.
        AreaComboBox.DataSource = mAreaCollection

        rsAudit.Close()
        rsAudit = Nothing

    End Sub

    ''' <summary>
    ''' The category list is cleared first, so a Nothing area leaves it empty and returns before the
    ''' combo is rebound.
    ''' </summary>
    Private Sub LoadCategoryComboBox(ByRef Area As cIEPArea)
        Dim rsCategory As New ADODB.Recordset
        Dim SQLStatement As String
        Dim CategoryItem As cIEPCategory
        Dim ValueFound As String

        mCategoryCollection.Clear()

        If IsNothing(Area) Then Exit Sub

        ' An area ID of -2 loads every active category, whatever its area.
        If Area.IEPAreaID = -2 Then
            SQLStatement = "SELECT * FROM IEPCategory WHERE Inactive=False ORDER BY Name"
        Else
            'Inner join between IEPCategory and IEPAreaCategoryXRef
            SQLStatement = "SELECT * FROM IEPCategory, IEPAreaCategoryXRef " & vbCr
            SQLStatement &= "WHERE IEPCategory.IEPCategoryID=IEPAreaCategoryXRef.IEPCategoryID" & vbCr
            SQLStatement &= "AND IEPAreaCategoryXref.IEPAreaID=" & Area.IEPAreaID & vbCr

            ' Saved audits also get inactive categories, so a category that has since been retired
            ' still appears and can stay selected.
            If mAudit.IEPAuditID < 1 Then
                'only load active items if the audit is new
                SQLStatement &= "AND Inactive=False" & vbCr
            End If
            SQLStatement &= "ORDER BY Inactive DESC, Name"
        End If
        rsCategory.Open(SQLStatement, dbConnection)

        ValueFound = ""
        Do While rsCategory.EOF = False
            'read the whole recordset looking for the text
            CategoryItem = New cIEPCategory(dbConnection)
            CategoryItem.IEPCategoryID = CLng(rsCategory.Fields("IEPCategoryID").Value)
            If rsCategory.Fields("Inactive").Value = CBool(False) Then
                CategoryItem.Name = CStr(rsCategory.Fields("Name").Value)
            Else
                ' Example: an inactive category named "Lifting" is listed as "Lifting (Inactive)".
                ' The same suffix ends up in ValueFound, so selecting by text still matches it.
                CategoryItem.Name = CStr(rsCategory.Fields("Name").Value & " (Inactive)")
            End If


            mCategoryCollection.Add(CategoryItem)

            ' Records the displayed text of the audit's current category. Once the combo is bound,
            ' setting its Text to this value selects the matching entry.
            If rsCategory.Fields("IEPCategoryID").Value = mAudit.IEPCategoryID Then
                ValueFound = CategoryItem.ToString
            End If

            rsCategory.MoveNext()
        Loop

        rsCategory.Close()
        rsCategory = Nothing

        ' The same collection object is refilled on every call. Unbinding it, refreshing its
        ' CurrencyManager and binding it again makes the combo show the new contents.
        CategoryComboBox.DataSource = Nothing
        CType(CategoryComboBox.BindingContext(mCategoryCollection), CurrencyManager).Refresh()
        CategoryComboBox.DataSource = mCategoryCollection

        If ValueFound <> "" Then
            CategoryComboBox.Text = ValueFound
        End If

    End Sub
#End Region

#Region " Device Specific Code "

    ''' <summary>
    ''' Status comes straight from the audit. The Save button follows it only for users with write
    ''' rights, so other users never get Save turned on.
    ''' </summary>
    Private Sub mAudit_ClassDataChanged(ByVal Status As Boolean) Handles mAudit.ClassDataChanged
        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.IEPAudit, cSystemUser.Rights.Write) = True Then
            SaveToolStripButton.Enabled = Status
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Saves without a prompt and ignores the result, so a missing category only shows the message
    ''' box and moves focus to the category combo.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        SaveRecord(False)
    End Sub

    ''' <summary>
    ''' Shares the menu item's path, so both save controls behave the same way.
    ''' </summary>
    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        SaveToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' This handler and the three below push each keystroke into mAudit, so the audit always
    ''' matches the boxes by the time SaveRecord runs.
    ''' </summary>
    Private Sub rtfTrainingRequired_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfTrainingRequired.TextChanged
        mAudit.TrainingRequired = rtfTrainingRequired.Text
    End Sub

    Private Sub rtfProcedure_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfProcedure.TextChanged
        mAudit.ProcedureChange = rtfProcedure.Text
    End Sub

    Private Sub rtfResolution_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfResolution.TextChanged
        mAudit.ResolutionAction = rtfResolution.Text
    End Sub

    Private Sub rtfOtherWitnesess_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfOtherWitnesess.TextChanged
        mAudit.OtherWitnesses = rtfOtherWitnesess.Text
    End Sub

    ''' <summary>
    ''' Categories are reloaded first. The area ID is then stored both on the audit and on its
    ''' Category. When nothing is selected, CLng(Nothing) stores 0.
    ''' </summary>
    Private Sub AreaComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AreaComboBox.SelectedIndexChanged
        Dim AreaSelected As cIEPArea

        LoadCategoryComboBox(AreaComboBox.SelectedItem)
        AreaSelected = CType(AreaComboBox.SelectedItem, cIEPArea)
        If Not IsNothing(AreaSelected) Then
            mAudit.IEPAreaID = AreaSelected.IEPAreaID
            mAudit.Category.IEPAreaID = AreaSelected.IEPAreaID
        Else
            mAudit.IEPAreaID = CLng(Nothing)
            mAudit.Category.IEPAreaID = CLng(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' This handler and the three below keep the leader box and its "2" twin the same: each edit is
    ''' written into mAudit and copied to the twin.
    ''' </summary>
    Private Sub txtAuditLeaderName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAuditLeaderName.TextChanged
        mAudit.AuditLeaderName = txtAuditLeaderName.Text
        txtAuditLeaderName2.Text = txtAuditLeaderName.Text
    End Sub

    Private Sub txtAuditLeaderTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAuditLeaderTitle.TextChanged
        mAudit.AuditLeaderTitle = txtAuditLeaderTitle.Text
        txtAuditLeaderTitle2.Text = txtAuditLeaderTitle.Text
    End Sub

    Private Sub txtAuditLeaderPhoneNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAuditLeaderPhoneNumber.TextChanged
        mAudit.AuditLeaderPhonenumber = txtAuditLeaderPhoneNumber.Text
        txtAuditLeaderPhoneNumber2.Text = txtAuditLeaderPhoneNumber.Text
    End Sub

    Private Sub txtAuditLeaderEMail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAuditLeaderEMail.TextChanged
        mAudit.AuditLeaderEmail = txtAuditLeaderEMail.Text
        txtAuditLeaderEMail2.Text = txtAuditLeaderEMail.Text
    End Sub

    ''' <summary>
    ''' Copies the text back to the leader box. Its handler then writes the value into mAudit, so
    ''' edits made in either box reach the audit.
    ''' </summary>
    Private Sub txtAuditLeaderName2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAuditLeaderName2.TextChanged
        txtAuditLeaderName.Text = txtAuditLeaderName2.Text
    End Sub

    Private Sub txtAuditLeaderTitle2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAuditLeaderTitle2.TextChanged
        txtAuditLeaderTitle.Text = txtAuditLeaderTitle2.Text
    End Sub

    Private Sub txtAuditLeaderPhoneNumber2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAuditLeaderPhoneNumber2.TextChanged
        txtAuditLeaderPhoneNumber.Text = txtAuditLeaderPhoneNumber2.Text
    End Sub

End Class
