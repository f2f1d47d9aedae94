' Shows one safety event in a form, lets the user edit it and writes the changes back to the
' database. LoadEvent copies a cSafetyEvent into the controls, fills the area and category combos
' from dbConnection, and then clears HasChanged. From then on each control's change handler copies
' its value straight onto mEvent. Saving, printing and closing all go through SaveRecord, which
' refuses to save without write right or once DropDead has passed. The likelihood and severity
' buttons feed CalculateScore. The handlers read mEvent, so LoadEvent must set it before the user
' can edit anything.
Imports ADODB
Imports VelviLin.Classes
Partial Public Class frmSafetyEventProperties
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region
#Region " Title "
    '****************************************************************************************************
    '   frmEventProperties
    '
    '   Started: NA
    '
    '   Inheirits From: 
    '   
    '   Traits:   Resizable
    '             Has main form
    '             Requires no filename
    '
    '
    '   Description: Display and modify Event information
    '
    '****************************************************************************************************
#End Region

#Region " Public Properties "
#End Region

#Region " Private Properties "
    ''' <summary>
    ''' Declared WithEvents, so ClassDataChanged is handled for whichever event object LoadEvent
    ''' assigns here, and only for that one.
    ''' </summary>
    Private WithEvents mEvent As cSafetyEvent
#End Region

#Region " Declarations "
    ''' <summary>
    ''' This single instance is cleared and refilled by LoadAreaListBox and stays bound as
    ''' AreaComboBox's data source.
    ''' </summary>
    Private mAreaCollection As New cSafetyAreaCollection
    ''' <summary>
    ''' This single instance is refilled by LoadCategoryComboBox for each area and bound to
    ''' CategoryComboBox.
    ''' </summary>
    Private mCategoryCollection As New cAreaCategoryCollection

    Private FontMicrosoftSanSerif8Bold As New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
    Private FontMicrosoftSanSerif8 As New System.Drawing.Font("Microsoft Sans Serif", 8.25!)

#End Region

#Region " Constructor "
    ''' <summary>
    ''' The configuration and its connection are stored before SetupForm runs, because SetupSecurity
    ''' reads mSystemConfiguration.
    ''' </summary>
    Public Sub New(ByRef SystemConfiguration As cSystemConfiguration)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Setup Form Specific Constants
        mSystemConfiguration = SystemConfiguration
        ' Every query on this form and every cSafetyArea and cSafetyCategory it builds uses this
        ' connection.
        dbConnection = SystemConfiguration.DatabaseConnection

        ' Initialize form
        SetupForm()

    End Sub
#End Region

#Region " Setup "
    ''' <summary>
    ''' Save starts disabled. Only mEvent_ClassDataChanged turns it on later.
    ''' </summary>
    Private Sub SetupForm()
        ' Enable/Disable Buttons
        Me.SaveToolStripButton.Enabled = False
        Me.PrintToolStripButton.Enabled = True
        Me.NewToolStripButton.Enabled = True
        Me.ScoreLabel.Text = ""

        ' Security runs last so that, for read-only users, it overrides the enables set just
        ' above.
        SetupSecurity()
    End Sub

    ''' <summary>
    ''' The form goes read-only when the user lacks the SafetyEvent write right, or when DropDead is
    ''' at or before the current UTC time. SaveRecord repeats the same test.
    ''' </summary>
    Private Sub SetupSecurity()
        ' Is write allowed?  If not, make form read only
        If (Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.SafetyEvent, cSystemUser.Rights.Write)) Or _
           (mSystemConfiguration.DropDead <= DateTime.UtcNow) Then
            ' New and Save are disabled in both their menu and toolbar forms, so neither path
            ' stays open.
            Me.NewEventToolStripMenuItem.Enabled = False
            Me.NewToolStripButton.Enabled = False
            Me.SaveToolStripMenuItem.Enabled = False
            Me.SaveToolStripButton.Enabled = False
            Me.SpellCheckToolStripButton.Enabled = False

            ' Make sure all fields are read only
            SetControlsReadOnly(Me.Controls)
        End If

    End Sub

#End Region

#Region " Form Menu Routines "
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' EXIT application
        Close()
    End Sub
    ''' <summary>
    ''' The user is prompted only when a loaded event has unsaved changes. Only a Cancel answer
    ''' keeps the form open.
    ''' </summary>
    Private Sub frmEventProperties_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Check to see if there are changes
        If mEvent IsNot Nothing AndAlso mEvent.HasChanged Then
            ' Save Event - only prompt user in the future 
            Dim Response As MsgBoxResult = SaveRecord(True)

            ' Yes saves and closes, and No closes and drops the changes.
            If Response = MsgBoxResult.Cancel Then
                ' Sne cancle request
                e.Cancel = True
            End If

        End If

    End Sub
    ''' <summary>
    ''' Saves mEvent when it has changed, prompting first only if PromptUser is True. Returns the
    ''' answer given, or the assumed Yes when no prompt is shown.
    ''' </summary>
    Private Function SaveRecord(ByVal PromptUser As Boolean) As MsgBoxResult
        ' First make sure we have write permission
        If (Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.SafetyEvent, cSystemUser.Rights.Write)) Or _
           (mSystemConfiguration.DropDead <= DateTime.UtcNow) Then
            ' The method returns No rather than Cancel, so a read-only user's close still goes
            ' ahead in FormClosing.
            Return MsgBoxResult.No
        End If

        ' Save the file to the database
        If mEvent.HasChanged Then
            ' Only Yes saves. No and Cancel leave the database untouched, and the caller decides
            ' what Cancel means.
            Dim Response As MsgBoxResult
            ' Check to see if the user want things saved and what to do if the system is in batch mode
            If PromptUser Then
                ' The prompt embeds the current caption, so for an event with ID 12 it reads "Save
                ' Event: 12?".
                Response = MsgBox("Save " & Me.Text & "?", MsgBoxStyle.YesNoCancel)
            Else
                ' The save menu, the toolbar and printing call with PromptUser False, so they save
                ' without asking.
                Response = MsgBoxResult.Yes
            End If

            If Response = MsgBoxResult.Yes Then
                mEvent.SaveToDatabase()
            End If
            ' The assignment sets the function's return value.
            SaveRecord = Response

        End If

        ' The caption is rebuilt from the event's ID and date even when nothing was saved. ID 12
        ' gives "Event: 12 " followed by the date text.
        Me.Text = "Event: " & mEvent.SafetyEventID & " " & mEvent.DateOfEvent

    End Function
#End Region

#Region " Event-specific Routines "
    ''' <summary>
    ''' Fills every control from EventValue and takes it as the form's event. It must run before the
    ''' form is shown.
    ''' </summary>
    Public Sub LoadEvent(ByRef EventValue As cSafetyEvent)
        ' Load the event specified in the argument into the form
        Dim AreaName As String

        ' First make sure we have read permission
        If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.SafetyEvent, cSystemUser.Rights.Read) Then
            ' Without read right the method leaves before the wait cursor is set, so the form
            ' stays blank and the cursor unchanged.
            Exit Sub
        End If

        ' Restored at the end of the method.
        Cursor = Cursors.WaitCursor

        ' An ID above 0 marks a stored event. An ID of 0 or below is titled as new.
        If EventValue.SafetyEventID > 0 Then
            Me.Text = "Event: " & EventValue.SafetyEventID
        Else
            Me.Text = "New Event"
        End If

        ' Some variables need to be set before the PropertyChanged event is called
        ' Set them before the PropertyChanged event is "connected"
        AreaName = EventValue.SafetyArea.Name

        ' Setup the severity picture for the sheet that the user selects
        If mSystemConfiguration.RiskHazardChart = eRiskMatrixType.Scale_1_to_5 Then
            ' On the 1-to-5 chart the fifth likelihood button and Category E are hidden, leaving
            ' four severity categories.
            PictureBox1.Image = My.Resources.severity_of_consequences_chart_4
            ExtremelyRareRadioButton.Visible = False
            CategoryE_RadioButton.Visible = False
            CategoryE_RadioButton.Text = "Category E - NOT USED"
            CategoryD_RadioButton.Text = "Category D - Trivial or inconvenience"
            CategoryC_RadioButton.Text = "Category C - Potential for minor injury or major damage"
            CategoryB_RadioButton.Text = "Category B - Potential for serious injury or major damage"
            CategoryA_RadioButton.Text = "Category A - Potential for loss of life or destruction of property"
        Else
            ' On the 1-to-10 chart all five likelihood buttons and all five categories are shown.
            ' Any other chart value keeps the designer's image and labels.
            If mSystemConfiguration.RiskHazardChart = eRiskMatrixType.Scale_1_to_10 Then
                PictureBox1.Image = My.Resources.severity_of_consequences_chart_5x5
                ExtremelyRareRadioButton.Visible = True
                CategoryE_RadioButton.Visible = True
                CategoryE_RadioButton.Text = "Category E - Trivial or inconvenience"
                CategoryD_RadioButton.Text = "Category D - Potential for minor injury or damage to property"
                CategoryC_RadioButton.Text = "Category C - Potential for moderate injury or major damage"
                CategoryB_RadioButton.Text = "Category B - Potential for serious injury or major damage"
                CategoryA_RadioButton.Text = "Category A - Potential for loss of life or destruction of property"
            End If
        End If

        ' After this assignment, the control loads below fire the change handlers, and those
        ' handlers write into this event.
        mEvent = EventValue

        ' Load Sub Areas
        If mEvent.SafetyEventID > 0 Then
            ' Binding the area list can fire AreaComboBox_SelectedIndexChanged, which rewrites
            ' mEvent's area ID with the first listed area. Setting the saved name reselects the
            ' event's own area before its categories load.
            LoadAreaListBox()
            AreaComboBox.Text = AreaName
            LoadCategoryComboBox(mEvent.SafetyArea)
        Else
            ' A new event keeps whatever area the binding selected first.
            LoadAreaListBox()
            LoadCategoryComboBox(mEvent.SafetyArea)
        End If

        ' Setup the Haz Assmnt form
        If mEvent.DateOfEvent = #12:00:00 AM# Then mEvent.DateOfEvent = Format(Now(), "dd-MMM-yyyy")
        ' Setting Value fires dtpDateOfEvent_ValueChanged, which writes this date back to mEvent.
        ' A missing date was replaced on the line above with today's date, with its time dropped
        ' by the dd-MMM-yyyy round trip.
        dtpDateOfEvent.Value = mEvent.DateOfEvent
        ' #12:00:00 AM# is the zero Date value, and this form uses it throughout to mean no date.
        If mEvent.EventClosed = #12:00:00 AM# Then
            dtpClosed.Checked = False
        Else
            dtpClosed.Value = mEvent.EventClosed
            dtpClosed.Checked = True
        End If

        ' Each Text assignment fires that box's TextChanged handler, which copies the same value
        ' back onto mEvent. The HasChanged reset at the end of the method covers this.
        txtInvestigatorName.Text = mEvent.InvestigatorName
        txtInvestigatorEMail.Text = mEvent.InvestigatorEmail
        txtInvestigatorPhoneNumber.Text = mEvent.InvestigatorPhonenumber
        txtInvestigatorTitle.Text = mEvent.InvestigatorTitle

        txtReportedByName.Text = mEvent.ReportedByName
        txtReportedByEMail.Text = mEvent.ReportedByEmail
        txtReportedByPhoneNumber.Text = mEvent.ReportedByPhonenumber
        txtReportedByTitle.Text = mEvent.ReportedByTitle

        txtResolutionByName.Text = mEvent.ResolutionActionByName
        txtResolutionByEMail.Text = mEvent.ResolutionActionByEmail
        txtResolutionByPhoneNumber.Text = mEvent.ResolutionActionByPhonenumber
        txtResolutionByTitle.Text = mEvent.ResolutionActionByTitle

        TrainingByNameTextBox.Text = mEvent.TrainingByName
        TrainingRequiredForTextBox.Text = mEvent.TrainingRequiredFor
        TrainingByTitleTextBox.Text = mEvent.TrainingByTitle
        TrainingByPhoneNumberTextBox.Text = mEvent.TrainingByPhonenumber
        TrainingByEMailTextBox.Text = mEvent.TrainingByEmail

        rtfWhatHappened.Text = mEvent.WhatHappened
        rtfProbableCause.Text = mEvent.ProbableCause
        rtfOtherWitnesess.Text = mEvent.OtherWitnesses
        rtfProcedure.Text = mEvent.ProcedureChange
        rtfResolution.Text = mEvent.ResolutionAction
        rtfTrainingRequired.Text = mEvent.TrainingRequired

        rtfPartiesInvolved.Text = mEvent.PartiesInvolved
        rtfClosedBy.Text = mEvent.EventClosedBy
        ProcedureRevisedByTextBox.Text = mEvent.ProcedureRevisedBy
        ProcedureAddedToTextBox.Text = mEvent.ProcedureAddedTo

        If mEvent.EventClosed <> #12:00:00 AM# Then
            dtpClosed.Value = mEvent.EventClosed
            dtpClosed.Checked = True
        Else
            ' In this branch Checked was already cleared above, so the ValueChanged handler stores
            ' the zero date again, not today's date.
            dtpClosed.Value = Format(Now(), "dd-MMM-yyyy")
            dtpClosed.Checked = False
        End If

        ' Checked is set before Value, so the ValueChanged handler stores the date only when it is
        ' checked.
        If mEvent.TrainingCompleted <> #12:00:00 AM# Then
            dtpTrainingCompleted.Checked = True
            dtpTrainingCompleted.Value = mEvent.TrainingCompleted
        Else
            dtpTrainingCompleted.Checked = False
            dtpTrainingCompleted.Value = Format(Now(), "dd-MMM-yyyy")
        End If

        ' This follows the same Checked-before-Value order as the training date.
        If mEvent.ManualDate <> #12:00:00 AM# Then
            ManualCompletedDateTimePicker.Checked = True
            ManualCompletedDateTimePicker.Value = mEvent.ManualDate
        Else
            ManualCompletedDateTimePicker.Checked = False
            ManualCompletedDateTimePicker.Value = Format(Now(), "dd-MMM-yyyy")
        End If


        ' The review meeting date uses the same pattern.
        If mEvent.EventReviewedDate <> #12:00:00 AM# Then
            dtpMeetingDate.Checked = True
            dtpMeetingDate.Value = mEvent.EventReviewedDate
        Else
            dtpMeetingDate.Checked = False
            dtpMeetingDate.Value = Format(Now(), "dd-MMM-yyyy")
        End If

        ' Setup severity
        If mEvent.Likelihood = cSafetyEvent.eEventLikelihood.High Then
            ' Checking a button fires UpdateLikelihood, which stores the same value and
            ' recalculates the score label.
            HighLikelihoodRadioButton.Checked = True
        ElseIf mEvent.Likelihood = cSafetyEvent.eEventLikelihood.Medium Then
            MediumLikelihoodRadioButton.Checked = True
        ElseIf mEvent.Likelihood = cSafetyEvent.eEventLikelihood.Low Then
            LowLikelihoodRadioButton.Checked = True
        ElseIf mEvent.Likelihood = cSafetyEvent.eEventLikelihood.Rare Then
            RareLikelihoodRadioButton.Checked = True
        ElseIf mEvent.Likelihood = cSafetyEvent.eEventLikelihood.VeryRare Then
            VeryRareLikelihoodRadioButton.Checked = True
        ElseIf mEvent.Likelihood = cSafetyEvent.eEventLikelihood.Unknown Then
            VeryRareLikelihoodRadioButton.Checked = False
        End If

        ' Setup Severity
        If mEvent.Severity = cSafetyEvent.eEventSeverity.CategoryA Then
            ' Checking a category fires UpdateSeverity, which also recalculates the score.
            CategoryA_RadioButton.Checked = True
        ElseIf mEvent.Severity = cSafetyEvent.eEventSeverity.CategoryB Then
            CategoryB_RadioButton.Checked = True
        ElseIf mEvent.Severity = cSafetyEvent.eEventSeverity.CategoryC Then
            CategoryC_RadioButton.Checked = True
        ElseIf mEvent.Severity = cSafetyEvent.eEventSeverity.CategoryD Then
            CategoryD_RadioButton.Checked = True
        ElseIf mEvent.Severity = cSafetyEvent.eEventSeverity.CategoryE Then
            CategoryE_RadioButton.Checked = True
        End If
        ' Any nonzero stored value, such as -1 or 1, ticks the box.
        DayCheckBox.Checked = mEvent.Day <> 0
        NightCheckBox.Checked = mEvent.Night <> 0
        WinterCheckBox.Checked = mEvent.Winter <> 0
        SummerCheckBox.Checked = mEvent.Summer <> 0
        SpringCheckBox.Checked = mEvent.Spring <> 0
        FallCheckBox.Checked = mEvent.Fall <> 0

        ' Set HasChanged to false.  Since user could not have changed anything yet.  Some changes
        ' occur because fields are initialized.
        mEvent.HasChanged = False

        ' This is reached only through the read-permission path. The early exit above leaves
        ' before the cursor changes.
        Cursor = Cursors.Default
    End Sub
#End Region

#Region " Area listbox and combo routines "
    ''' <summary>
    ''' Fills mAreaCollection from SafetyArea, ordered by name, and rebinds AreaComboBox to it.
    ''' </summary>
    Private Sub LoadAreaListBox()
        ' This routine updates the listbox depending on the Area selected
        Dim rs As New Recordset
        Dim cmd As New Command
        Dim SQL As String

        ' Inactive areas are not listed, except the area a saved event already uses, so that
        ' AreaComboBox.Text can still select it by name.
        SQL = "SELECT * FROM SafetyArea WHERE Inactive=False OR SafetyAreaID=? ORDER BY Name"
        cmd.ActiveConnection = dbConnection
        cmd.CommandText = SQL
        ' The ? is a positional ADO parameter, a 4-byte integer. A saved event passes its area's
        ' ID, so an inactive area it uses still appears. A new event passes 0.
        cmd.Parameters.Append(cmd.CreateParameter("SafetyAreaID", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 4,
            If(mEvent.SafetyEventID > 0, mEvent.SafetyArea.SafetyAreaID, 0)))

        ' Clear the current list box
        mAreaCollection.Clear()

        rs.Open(cmd)

        While Not rs.EOF
            ' Each area carries only its ID and name from the row, plus the shared connection.
            Dim Area As New cSafetyArea(dbConnection)

            Area.SafetyAreaID = rs.Fields("SafetyAreaID").Value
            Area.Name = rs.Fields("Name").Value

            mAreaCollection.AddUnique(Area)
            rs.MoveNext()
        End While
        ' AreaComboBox is bound only after the recordset is read and closed, so the combo sees the
        ' complete list at once.
        rs.Close()

        ' point the combo file to the filenums collection
        AreaComboBox.DataSource = mAreaCollection

    End Sub
    ''' <summary>
    ''' Fills mCategoryCollection with the categories for Area and reselects the event's current
    ''' category by its display text. A Nothing area leaves the previous list in place.
    ''' </summary>
    Private Sub LoadCategoryComboBox(ByRef Area As cSafetyArea)
        ' This routine updates the listbox depending on the selected AREA
        Dim rs As New Recordset
        Dim SQL As String
        Dim Category As cSafetyCategory
        Dim SelectedItem As String

        If IsNothing(Area) Then
            Exit Sub
        Else
            ' Area ID -2 lists every active category regardless of area.
            If Area.SafetyAreaID = -2 Then
                SQL = "SELECT * FROM SafetyCategory WHERE Inactive=False ORDER BY Name"
            Else
                ' Each fragment ends with vbCr so the clauses stay separated when joined.
                SQL = "SELECT SafetyCategory.SafetyCategoryID, SafetyCategory.Name, SafetyAreaID, SafetyCategory.Inactive" & vbCr
                SQL = SQL & "FROM SafetyCategory, SafetyAreaCategoryXRef" & vbCr
                SQL = SQL & "WHERE SafetyCategory.SafetyCategoryID = SafetyAreaCategoryXRef.SafetyCategoryID" & vbCr
                SQL = SQL & "AND SafetyAreaCategoryXref.SafetyAreaID=" & Area.SafetyAreaID & vbCr
                ' A new event, with ID below 1, lists only the area's active categories.
                If mEvent.SafetyEventID < 1 Then
                    SQL = SQL & "AND SafetyCategory.Inactive=False" & vbCr
                Else
                    ' A saved event also gets its own category through a UNION. That second SELECT
                    ' pairs the category with the event's area row so its columns match the first
                    ' SELECT, which keeps an inactive category the event uses in the list.
                    SQL = SQL & "UNION" & vbCr
                    SQL = SQL & "SELECT SafetyCategory.SafetyCategoryID, SafetyCategory.Name, SafetyAreaID, SafetyCategory.Inactive" & vbCr
                    SQL = SQL & "FROM SafetyCategory, SafetyArea" & vbCr
                    SQL = SQL & "WHERE SafetyArea.SafetyAreaID=" & mEvent.SafetyArea.SafetyAreaID & vbCr
                    SQL = SQL & "AND SafetyCategory.SafetyCategoryID=" & mEvent.SafetyCategory().SafetyCategoryID & vbCr
                End If
                ' Rows are ordered by the Inactive flag first and by name second.
                SQL = SQL & "ORDER BY Inactive DESC, Name" & vbCr
            End If


            rs.Open(SQL, dbConnection)
            SelectedItem = ""

            ' Clear the current listboxes
            mCategoryCollection.Clear()

            While Not rs.EOF
                Category = New cSafetyCategory(dbConnection)
                Category.SafetyCategoryID = rs.Fields("SafetyCategoryID").Value
                ' An inactive category is labelled with a suffix, so "Ladders" is shown as
                ' "Ladders (Inactive)".
                If rs.Fields("Inactive").Value = False Then
                    Category.Name = rs.Fields("Name").Value
                Else
                    Category.Name = rs.Fields("Name").Value & " (Inactive)"
                End If
                mCategoryCollection.Add(Category)
                ' The event's category is remembered by display text, because the combo is
                ' reselected through its Text after rebinding.
                If rs.Fields("SafetyCategoryID").Value = mEvent.SafetyCategoryID Then
                    SelectedItem = Category.ToString
                End If
                rs.MoveNext()
            End While
            rs.Close()

            ' point the combo file to the filenumd collection
            CategoryComboBox.DataSource = Nothing
            ' The data source is cleared and its currency manager refreshed before the same
            ' collection instance is bound again, so the combo shows the refilled items.
            CType(CategoryComboBox.BindingContext(mCategoryCollection), CurrencyManager).Refresh()
            ' If no row matched the event's category, SelectedItem stays empty. The combo then
            ' keeps the item the binding chose, and CategoryComboBox_SelectedIndexChanged stores
            ' that item.
            CategoryComboBox.DataSource = mCategoryCollection

            ' try to set the file number to whatever is being currently displayed
            If SelectedItem <> "" Then CategoryComboBox.Text = SelectedItem
        End If

    End Sub

#End Region

#Region " Event Notifications "
    Private Sub RichTextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Update description
        mEvent.WhatHappened = rtfWhatHappened.Text
    End Sub
    ''' <summary>
    ''' Status comes from the event object. Users without write right never see Save enabled by it.
    ''' </summary>
    Private Sub mEvent_ClassDataChanged(ByVal Status As Boolean) Handles mEvent.ClassDataChanged
        ' Enable/disable save button
        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.SafetyEvent, cSystemUser.Rights.Write) Then
            Me.SaveToolStripButton.Enabled = Status
        End If
    End Sub

    ''' <summary>
    ''' The menu path saves without prompting, and the toolbar button reuses it.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        SaveRecord(False)
    End Sub
    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        SaveToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub rtfTrainingRequired_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfTrainingRequired.TextChanged
        mEvent.TrainingRequired = rtfTrainingRequired.Text
    End Sub

    Private Sub rtfProcedure_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfProcedure.TextChanged
        mEvent.ProcedureChange = rtfProcedure.Text
    End Sub

    Private Sub rtfResolution_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfResolution.TextChanged
        mEvent.ResolutionAction = rtfResolution.Text
    End Sub

    Private Sub rtfOtherWitnesess_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfOtherWitnesess.TextChanged
        mEvent.OtherWitnesses = rtfOtherWitnesess.Text
    End Sub

    ''' <summary>
    ''' Categories are reloaded for the new selection before the event's area IDs change. The
    ''' saved-event branch of LoadCategoryComboBox therefore still sees the previous area's ID.
    ''' </summary>
    Private Sub AreaComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreaComboBox.SelectedIndexChanged
        Dim Area As cSafetyArea

        LoadCategoryComboBox(AreaComboBox.SelectedItem)
        Area = AreaComboBox.SelectedItem

        If Not IsNothing(Area) Then
            ' Both the event's own area ID and the ID on its SafetyArea object are kept in step.
            mEvent.SafetyAreaID = Area.SafetyAreaID
            mEvent.SafetyArea.SafetyAreaID = Area.SafetyAreaID
        Else
            ' With no area selected, both IDs are stored as 0.
            mEvent.SafetyAreaID = 0
            mEvent.SafetyArea.SafetyAreaID = 0
        End If
    End Sub

    ''' <summary>
    ''' Like the other text handlers, this copies the whole text onto mEvent on every change.
    ''' </summary>
    Private Sub txtReportedByTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReportedByTitle.TextChanged
        mEvent.ReportedByTitle = txtReportedByTitle.Text
    End Sub

    Private Sub txtReportedByPhoneNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReportedByPhoneNumber.TextChanged
        mEvent.ReportedByPhonenumber = txtReportedByPhoneNumber.Text
    End Sub

    Private Sub txtReportedByEMail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReportedByEMail.TextChanged
        mEvent.ReportedByEmail = txtReportedByEMail.Text
    End Sub

    Private Sub txtInvestigatorName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvestigatorName.TextChanged
        mEvent.InvestigatorName = txtInvestigatorName.Text
    End Sub

    Private Sub txtInvestigatorTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvestigatorTitle.TextChanged
        mEvent.InvestigatorTitle = txtInvestigatorTitle.Text
    End Sub

    Private Sub txtInvestigatorPhoneNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvestigatorPhoneNumber.TextChanged
        mEvent.InvestigatorPhonenumber = txtInvestigatorPhoneNumber.Text
    End Sub

    Private Sub txtInvestigatorEMail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvestigatorEMail.TextChanged
        mEvent.InvestigatorEmail = txtInvestigatorEMail.Text
    End Sub

    Private Sub txtReportedByName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReportedByName.TextChanged
        mEvent.ReportedByName = txtReportedByName.Text
    End Sub

    Private Sub txtResolutionByName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResolutionByName.TextChanged
        mEvent.ResolutionActionByName = txtResolutionByName.Text
    End Sub

    Private Sub txtResolutionByTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResolutionByTitle.TextChanged
        mEvent.ResolutionActionByTitle = txtResolutionByTitle.Text
    End Sub

    Private Sub txtResolutionByPhoneNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResolutionByPhoneNumber.TextChanged
        mEvent.ResolutionActionByPhonenumber = txtResolutionByPhoneNumber.Text
    End Sub

    Private Sub txtResolutionByEMail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResolutionByEMail.TextChanged
        mEvent.ResolutionActionByEmail = txtResolutionByEMail.Text
    End Sub

    ''' <summary>
    ''' Mono's DateTimePicker raises no ValueChanged when its check box is ticked or cleared, so the
    ''' picker's mouse and key releases also store the state. The other date pickers do the same.
    ''' </summary>
    Private Sub dtpClosed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpClosed.ValueChanged, dtpClosed.MouseUp, dtpClosed.KeyUp
        ' Only the date is kept. Formatting to dd-MMM-yyyy and reading back with DateValue turns a
        ' 2:30 PM value into that day at midnight.
        If dtpClosed.Checked Then
            mEvent.EventClosed = DateValue(Format(dtpClosed.Value, "dd-MMM-yyyy"))
        Else
            ' An unticked picker stores the zero date, which is the value LoadEvent tests for.
            mEvent.EventClosed = #12:00:00 AM#
        End If
    End Sub

    Private Sub rtfWhatHappened_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfWhatHappened.TextChanged
        mEvent.WhatHappened = rtfWhatHappened.Text
    End Sub

    Private Sub rtfProbableCause_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfProbableCause.TextChanged
        mEvent.ProbableCause = rtfProbableCause.Text
    End Sub

    Private Sub rtfPartiesInvolved_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfPartiesInvolved.TextChanged
        mEvent.PartiesInvolved = rtfPartiesInvolved.Text
    End Sub

    Private Sub rtfClosedBy_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfClosedBy.TextChanged
        mEvent.EventClosedBy = rtfClosedBy.Text
    End Sub

    Private Sub dtpDateOfEvent_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDateOfEvent.ValueChanged
        ' Unlike the other pickers, this one stores the value with its time of day and has no
        ' check box handling.
        mEvent.DateOfEvent = dtpDateOfEvent.Value
    End Sub

    ''' <summary>
    ''' Shares the closed-date pattern, including the mouse and key hooks, for the review date.
    ''' </summary>
    Private Sub dtpMeetingDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpMeetingDate.ValueChanged, dtpMeetingDate.MouseUp, dtpMeetingDate.KeyUp
        If dtpMeetingDate.Checked Then
            mEvent.EventReviewedDate = DateValue(Format(dtpMeetingDate.Value, "dd-MMM-yyyy"))
        Else
            mEvent.EventReviewedDate = #12:00:00 AM#
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the training completion date.
    ''' </summary>
    Private Sub dtpTrainingCompleted_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTrainingCompleted.ValueChanged, dtpTrainingCompleted.MouseUp, dtpTrainingCompleted.KeyUp
        If dtpTrainingCompleted.Checked Then
            mEvent.TrainingCompleted = DateValue(Format(dtpTrainingCompleted.Value, "dd-MMM-yyyy"))
        Else
            mEvent.TrainingCompleted = #12:00:00 AM#
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the manual completion date.
    ''' </summary>
    Private Sub ManualCompletedDateTimePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualCompletedDateTimePicker.ValueChanged, ManualCompletedDateTimePicker.MouseUp, ManualCompletedDateTimePicker.KeyUp
        If ManualCompletedDateTimePicker.Checked Then
            mEvent.ManualDate = DateValue(Format(ManualCompletedDateTimePicker.Value, "dd-MMM-yyyy"))
        Else
            mEvent.ManualDate = #12:00:00 AM#
        End If
    End Sub

    Private Sub TrainingByNameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrainingByNameTextBox.TextChanged
        mEvent.TrainingByName = TrainingByNameTextBox.Text
    End Sub

    Private Sub TrainingByTitleTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrainingByTitleTextBox.TextChanged
        mEvent.TrainingByTitle = TrainingByTitleTextBox.Text
    End Sub

    Private Sub TrainingByPhoneNumberTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrainingByPhoneNumberTextBox.TextChanged
        mEvent.TrainingByPhonenumber = TrainingByPhoneNumberTextBox.Text
    End Sub

    Private Sub TrainingByEMailTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrainingByEMailTextBox.TextChanged
        mEvent.TrainingByEmail = TrainingByEMailTextBox.Text
    End Sub

    Private Sub TrainingRequiredForTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrainingRequiredForTextBox.TextChanged
        mEvent.TrainingRequiredFor = TrainingRequiredForTextBox.Text
    End Sub

    Private Sub ProcedureRevisedByTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcedureRevisedByTextBox.TextChanged
        mEvent.ProcedureRevisedBy = ProcedureRevisedByTextBox.Text
    End Sub

    Private Sub ProcedureAddedToTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcedureAddedToTextBox.TextChanged
        mEvent.ProcedureAddedTo = ProcedureAddedToTextBox.Text
    End Sub

    ''' <summary>
    ''' Checked is stored as a number, so a ticked box is stored as -1, the value the report and
    ''' LoadEvent read as set.
    ''' </summary>
    Private Sub DayCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DayCheckBox.CheckedChanged
        mEvent.Day = DayCheckBox.Checked
    End Sub

    Private Sub NightCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NightCheckBox.CheckedChanged
        ' Stored the same way as Day, and likewise for the four season boxes below.
        mEvent.Night = NightCheckBox.Checked
    End Sub

    Private Sub WinterCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WinterCheckBox.CheckedChanged
        mEvent.Winter = WinterCheckBox.Checked
    End Sub

    Private Sub SpringCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpringCheckBox.CheckedChanged
        mEvent.Spring = SpringCheckBox.Checked
    End Sub

    Private Sub SummerCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummerCheckBox.CheckedChanged
        mEvent.Summer = SummerCheckBox.Checked
    End Sub

    Private Sub FallCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FallCheckBox.CheckedChanged
        mEvent.Fall = FallCheckBox.Checked
    End Sub

    Private Sub CategoryComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryComboBox.SelectedIndexChanged
        ' SelectedItem is Nothing when the list is empty or nothing is chosen.
        Dim Category As cSafetyCategory = CategoryComboBox.SelectedItem

        ' With no category selected, the event's category is stored as 0, as for the area.
        If Not IsNothing(Category) Then
            mEvent.SafetyCategoryID = Category.SafetyCategoryID
        Else
            mEvent.SafetyCategoryID = 0
        End If
    End Sub

    ''' <summary>
    ''' The first checked button wins. With none checked, Likelihood keeps its value, but the score
    ''' is still recalculated.
    ''' </summary>
    Private Sub UpdateLikelihood(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HighLikelihoodRadioButton.CheckedChanged, MediumLikelihoodRadioButton.CheckedChanged, LowLikelihoodRadioButton.CheckedChanged, RareLikelihoodRadioButton.CheckedChanged, VeryRareLikelihoodRadioButton.CheckedChanged, ExtremelyRareRadioButton.CheckedChanged
        ' High is tested first. Switching between buttons raises CheckedChanged on both, so this
        ' method runs twice, and each run reads the buttons' current state.
        If HighLikelihoodRadioButton.Checked Then
            mEvent.Likelihood = cSafetyEvent.eEventLikelihood.High
        ElseIf MediumLikelihoodRadioButton.Checked Then
            mEvent.Likelihood = cSafetyEvent.eEventLikelihood.Medium
        ElseIf LowLikelihoodRadioButton.Checked Then
            mEvent.Likelihood = cSafetyEvent.eEventLikelihood.Low
        ElseIf RareLikelihoodRadioButton.Checked Then
            mEvent.Likelihood = cSafetyEvent.eEventLikelihood.Rare
        ElseIf VeryRareLikelihoodRadioButton.Checked Then
            mEvent.Likelihood = cSafetyEvent.eEventLikelihood.VeryRare
        ElseIf ExtremelyRareRadioButton.Checked Then
            ' This button is visible only on the 1-to-10 chart.
            mEvent.Likelihood = cSafetyEvent.eEventLikelihood.ExtreamlyRare
        End If
        CalculateScore()
    End Sub

    ''' <summary>
    ''' Category A is tested first. With no category checked, Severity keeps its value, but the
    ''' score is still recalculated.
    ''' </summary>
    Private Sub UpdateSeverity(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryA_RadioButton.CheckedChanged, CategoryB_RadioButton.CheckedChanged, CategoryC_RadioButton.CheckedChanged, CategoryD_RadioButton.CheckedChanged, CategoryE_RadioButton.CheckedChanged
        If CategoryA_RadioButton.Checked Then
            mEvent.Severity = cSafetyEvent.eEventSeverity.CategoryA
        ElseIf CategoryB_RadioButton.Checked Then
            mEvent.Severity = cSafetyEvent.eEventSeverity.CategoryB
        ElseIf CategoryC_RadioButton.Checked Then
            mEvent.Severity = cSafetyEvent.eEventSeverity.CategoryC
        ElseIf CategoryD_RadioButton.Checked Then
            mEvent.Severity = cSafetyEvent.eEventSeverity.CategoryD
        ElseIf CategoryE_RadioButton.Checked Then
            mEvent.Severity = cSafetyEvent.eEventSeverity.CategoryE
        End If
        CalculateScore()
    End Sub

    ''' <summary>
    ''' Recomputes the risk score from mEvent's current likelihood and severity and shows it as a
    ''' colour and a label.
    ''' </summary>
    Private Sub CalculateScore()
        Dim ScoreText As String = ""
        ' The colour and text come back through the ByRef parameters, on the chart that
        ' RiskHazardChart names.
        modSafetyEventScore.CalculateEventRiskScore(mEvent, ScorePictureBox.BackColor, ScoreText, mSystemConfiguration)
        ' SetupForm clears this label. It is refilled here each time likelihood or severity
        ' changes.
        ScoreLabel.Text = ScoreText
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        NewEventToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub NewEventToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewEventToolStripMenuItem.Click
        ' The new event gets a dialog of its own on the same configuration; this one waits for it.
        Dim NewEventForm As New frmSafetyEventProperties(mSystemConfiguration)
        Dim NewEvent As New cSafetyEvent(dbConnection)
        ' If the read leaves SafetyEventID at 0 or below, LoadEvent titles the new form "New
        ' Event" and lists only active categories.
        NewEvent.ReadFromDatabase(dcSafetyEvent.NEW_RECORD)
        NewEventForm.LoadEvent(NewEvent)
        ' The call is modal. This form waits until the new one closes, and the new form's own
        ' FormClosing prompts for its unsaved changes.
        NewEventForm.ShowDialog(Me)
    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        Dim Document As New C1.C1PrintDocument.C1PrintDocument
        Dim PreviewForm As New frmPrintPreview

        ' The report is built from the event as saved, when saving is allowed.
        If mEvent.HasChanged Then SaveRecord(False)

        ' The empty document is attached to the preview before PrintEvent fills it.
        PreviewForm.C1PrintPreview.Document = Document
        ' This caption puts the date before the ID, the reverse of the form's own caption.
        PreviewForm.Text = "Event: " & mEvent.DateOfEvent & " / " & mEvent.SafetyEventID
        modEventReport.PrintEvent(Document, mEvent, mSystemConfiguration)
        ' Show is non-modal, so the preview and this form stay usable together.
        PreviewForm.Show()
    End Sub

    ''' <summary>
    ''' Checks the rich text boxes of the selected tab and reloads the main dictionary file on every
    ''' click.
    ''' </summary>
    Private Sub SpellCheckToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpellCheckToolStripButton.Click
        C1Spell1.MainDictFile = "C1sp_aec.DCT"

        ' The text boxes of the tab on show are checked one after another.
        If tabDocuments.SelectedTab Is tabWhatHappened Then
            C1Spell1.CheckControl(rtfWhatHappened)
            C1Spell1.CheckControl(rtfPartiesInvolved)
            C1Spell1.CheckControl(rtfOtherWitnesess)
        ElseIf tabDocuments.SelectedTab Is tabProbableCause Then
            C1Spell1.CheckControl(rtfProbableCause)
        ElseIf tabDocuments.SelectedTab Is tabResolution Then
            C1Spell1.CheckControl(rtfResolution)
        ElseIf tabDocuments.SelectedTab Is tabTrainingRequired Then
            C1Spell1.CheckControl(rtfTrainingRequired)
        ElseIf tabDocuments.SelectedTab Is tabProcedure Then
            C1Spell1.CheckControl(rtfProcedure)
        ElseIf tabDocuments.SelectedTab Is ResolutionTabPage Then
            ' ResolutionTabPage checks the closed-by text. Any tab not named here checks nothing.
            C1Spell1.CheckControl(rtfClosedBy)
        End If
    End Sub

#End Region

End Class
