' Edits one risk assessment in a Windows form: the cRiskAssessment passed to the constructor backs
' every field, and a C1FlexGrid lists its detail items grouped under category header rows, with
' image check boxes for "checked" and "hazard removed". On load, SetupForm applies the user's
' rights, fills labels and values, loads the grid and score, then clears the change flag. From
' then on, text handlers write trimmed values back into the assessment, grid clicks flip detail
' flags and call TotalScore, and the ClassDataChanged event turns the Save buttons on and off.
' Saving, closing and deleting all go through SaveRecord or DeleteRecord, which refresh any open
' list form for the same risk area. Criteria edits reload the details only while the assessment is
' still unsaved, that is while its ID is not above zero.
Option Explicit On
Imports ADODB
Imports C1.Win.C1FlexGrid

Public Class frmRiskAssessment

    ''' <summary>
    ''' Copied from the assessment in the constructor; the queries in this form open their
    ''' recordsets on mRiskAssessment.dbConnection directly.
    ''' </summary>
    Private dbConnection As Connection
    Private mRiskCriteriaCollection As cRiskCriteriaCollection
    ''' <summary>
    ''' Declared WithEvents so the ClassDataChanged and LastUpdatedMismatch handlers below receive
    ''' the assessment's events.
    ''' </summary>
    Private WithEvents mRiskAssessment As cRiskAssessment
    Private mSystemConfiguration As cSystemConfiguration
    ''' <summary>
    ''' Bold font given to the category header rows through the "RiskCategoryStyle" grid style.
    ''' </summary>
    Private FontMicrosoftSanSerif8Bold As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
    Private FontMicrosoftSanSerif8 As New Font("Microsoft Sans Serif", 8.25)
    ''' <summary>
    ''' Grid column indices. They must match the order in which LoadDataGridView adds columns: Check
    ''' 0, Description 1, Risk Value 2, Hazard Removed 3, Score 4, Remarks 5.
    ''' </summary>
    Private Const colCHECK As Integer = 0
    Private Const colHAZARD_REMOVED As Integer = 3
    Private Const colDescription As Integer = 1
    Private Const colWeight As Integer = 2
    Private Const colScore As Integer = 4
    Private Const colNote As Integer = 5


    ''' <summary>
    ''' Keeps the assessment and configuration for the life of the form, and takes the database
    ''' connection from the assessment. The controls are filled later, in the Load handler.
    ''' </summary>
    Public Sub New(ByRef RiskAssessment As cRiskAssessment, ByRef SystemConfig As cSystemConfiguration)

        InitializeComponent()

        mRiskAssessment = RiskAssessment

        dbConnection = mRiskAssessment.dbConnection

        ' The form is sized to 80% of the primary screen's working height; for example, a working
        ' area 1000 pixels high gives a form 800 pixels high.
        Me.Height = CInt(Screen.PrimaryScreen.WorkingArea.Height * 0.8)

        mSystemConfiguration = SystemConfig

    End Sub

    ''' <summary>
    ''' SetupForm runs here rather than in the constructor, so the form is built the first time it
    ''' is shown.
    ''' </summary>
    Private Sub frmRiskAssessment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetupForm()

    End Sub

    ''' <summary>
    ''' SaveRecord(True) asks Yes/No/Cancel. Only a Cancel result keeps the form open, and
    ''' SaveRecord also returns Cancel when the description is empty, so the user can fill it in. No
    ''' closes the form without saving, and so does the expired case, which returns Ok.
    ''' </summary>
    Private Sub frmRiskAssessment_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If mRiskAssessment.HasChanged Then
            Dim MsgResult As MsgBoxResult = SaveRecord(True)
            If MsgResult = MsgBoxResult.Cancel Then e.Cancel = True
        End If

    End Sub

    Friend ReadOnly Property RiskAssessment() As cRiskAssessment
        Get
            Return mRiskAssessment
        End Get
    End Property

    ''' <summary>
    ''' Copies the list item's check state onto the detail held in its Tag and shows the weight in
    ''' the third column only while the item is checked. The total is recomputed even when the Tag
    ''' holds no detail.
    ''' </summary>
    Private Sub ListView1_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs)
        Dim Detail As cRiskAssessmentDetail = CType(e.Item.Tag, cRiskAssessmentDetail)
        If Not IsNothing(Detail) Then
            Detail.IsChecked = e.Item.Checked
            If Detail.IsChecked Then
                e.Item.SubItems(2).Text = CStr(Detail.Weight)
            Else
                e.Item.SubItems(2).Text = ""
            End If
        End If
        TotalScore()
    End Sub

    ''' <summary>
    ''' The order matters. Security runs first, then labels and values, then the combo, grid and
    ''' score. Filling the controls fires their change handlers, which write values back into the
    ''' assessment, and TotalScore writes the score fields, so HasChanged is cleared last and the
    ''' freshly opened form starts clean.
    ''' </summary>
    Private Sub SetupForm()

        SetupSecurity()

        ' The second user text box is shown only when the risk area defines a label for it. Boxes
        ' 3 and 4 are only ever hidden here, when their labels are empty.
        If mRiskAssessment.RiskArea.UserText2Label = "" Then
            UserText2TextBox.Visible = False
        Else
            UserText2TextBox.Visible = True
        End If

        DateLabel.Text = mRiskAssessment.RiskArea.UserDate1Label & ":"
        ' For risk area 2 the date picker may go up to one year past DropDead; for every other
        ' area it may go up to one day past DropDead.
        If mRiskAssessment.RiskAreaID = 2 Then
            dtpUserDate1.MaxDate = DateAdd(DateInterval.Year, 1, mSystemConfiguration.DropDead)
        Else
            dtpUserDate1.MaxDate = DateAdd(DateInterval.Day, 1, mSystemConfiguration.DropDead)
        End If
        ' Date.MinValue marks a date that was never set. In that case the picker defaults to
        ' today.
        If mRiskAssessment.UserDate1 <> Date.MinValue Then
            dtpUserDate1.Value = mRiskAssessment.UserDate1
        Else
            ' Formatting Now as a day-month-year string and converting it back drops the time of
            ' day, so the picker gets today at midnight.
            dtpUserDate1.Value = CDate(Format(Now, "dd-MMM-yyyy"))
        End If

        DescriptionLabel.Text = mRiskAssessment.RiskArea.DescriptionLabel & ":"
        User1Label.Text = mRiskAssessment.RiskArea.UserText1Label & ":"
        If mRiskAssessment.RiskArea.UserText2Label <> "" Then
            User2Label.Text = mRiskAssessment.RiskArea.UserText2Label & ":"
        Else
            User2Label.Text = ""
        End If

        If mRiskAssessment.RiskArea.UserText3Label <> "" Then
            User3Label.Text = mRiskAssessment.RiskArea.UserText3Label & ":"
        Else
            User3Label.Text = ""
            UserText3TextBox.Visible = False
        End If
        If mRiskAssessment.RiskArea.UserText4Label <> "" Then
            User4Label.Text = mRiskAssessment.RiskArea.UserText4Label & ":"
        Else
            User4Label.Text = ""
            UserText4TextBox.Visible = False
        End If

        DescriptionTextBox.Text = mRiskAssessment.Description
        DeviationAuthorizationTextBox.Text = mRiskAssessment.DeviationAuthorization
        UserTextComboBox.Text = mRiskAssessment.UserText1
        UserText2TextBox.Text = mRiskAssessment.UserText2
        UserText3TextBox.Text = mRiskAssessment.UserText3
        UserText4TextBox.Text = mRiskAssessment.UserText4

        ' A LastUpdated of Date.MinValue means the record has never been saved.
        If mRiskAssessment.LastUpdated = Date.MinValue Then
            Me.LastUpdatedToolStripStatusLabel.Text = "Last Updated: (new)"
        Else
            Me.LastUpdatedToolStripStatusLabel.Text = "Last Updated: " & CStr(mRiskAssessment.LastUpdated)
        End If
        Me.LastUpdatedByToolStripStatusLabel.Text = "Updated By: " & mRiskAssessment.LastUpdatedBy

        ' ID -1 marks an assessment that is not yet saved. This runs after the description box has
        ' been filled, so for a new record it replaces the title set by
        ' DescriptionTextBox_TextChanged.
        If mRiskAssessment.RiskAssessmentID = -1 Then
            Me.Text = "Risk Assesssment: (new)"
        End If

        LoadUserTextComboBox()
        LoadDataGridView()

        TotalScore()
        mRiskAssessment.HasChanged = False
        ' The handler is called directly so the Save buttons match the flag that was just cleared.
        mRiskAssessment_ClassDataChanged(mRiskAssessment.HasChanged)

    End Sub

    ''' <summary>
    ''' Area 1 uses the flight rights and area 2 the maintenance rights. Any other area locks every
    ''' menu and field. Afterwards, once DropDead has passed in UTC time, editing, printing and the
    ''' whole tool strip are disabled whatever the user's rights.
    ''' </summary>
    Private Sub SetupSecurity()

        If mRiskAssessment.RiskArea.RiskAreaID = 1 Then
            SetupFlightSecurity()
        ElseIf mRiskAssessment.RiskArea.RiskAreaID = 2 Then
            SetupMaintSecurity()
        Else
            ConfigurationToolStripMenuItem.Enabled = False
            LabelsAndScoringToolStripMenuItem.Enabled = False
            ChangeCriteriaToolStripMenuItem.Enabled = False
            EditCriteriaToolStripMenuItem.Enabled = False
            EditToolStripMenuItem1.Enabled = False
            PrintToolStripMenuItem.Enabled = False
            PrintToolStripButton.Enabled = False
            NewToolStripButton.Enabled = False
            NewToolStripMenuItem.Enabled = False
            SaveToolStripMenuItem.Enabled = False
            SaveToolStripButton.Enabled = False
            DescriptionTextBox.ReadOnly = True
            UserTextComboBox.Enabled = False
            UserText2TextBox.ReadOnly = True
            UserText3TextBox.ReadOnly = True
            UserText4TextBox.ReadOnly = True
            DeviationAuthorizationTextBox.ReadOnly = True
            dtpUserDate1.Enabled = False
            C1FlexGrid.Enabled = False
            DeleteToolStripMenuItem.Enabled = False
        End If

        ' The controls are disabled here with Enabled, whereas the rights checks make the text
        ' boxes ReadOnly, so after expiry the text boxes cannot even be focused.
        If mSystemConfiguration.DropDead <= DateTime.UtcNow Then
            C1FlexGrid.Enabled = False
            UserTextComboBox.Enabled = False
            dtpUserDate1.Enabled = False
            DescriptionTextBox.Enabled = False
            UserText2TextBox.Enabled = False
            UserText3TextBox.Enabled = False
            UserText4TextBox.Enabled = False
            ToolStrip1.Enabled = False
            PrintToolStripButton.Enabled = False
            PrintToolStripMenuItem.Enabled = False
            EditCriteriaToolStripMenuItem.Enabled = False
            DeviationAuthorizationTextBox.Enabled = False
            NewToolStripButton.Enabled = False
            ConfigurationToolStripMenuItem.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Each check pairs a feature with a right. Configuration write controls the configuration
    ''' menus, criteria write controls criteria editing, assessment read controls printing,
    ''' assessment write controls New, Save and all input fields, and assessment delete controls
    ''' Delete.
    ''' </summary>
    Private Sub SetupFlightSecurity()

        If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskConfiguration, cSystemUser.Rights.Write) Then
            ConfigurationToolStripMenuItem.Enabled = False
            LabelsAndScoringToolStripMenuItem.Enabled = False
        End If

        If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskCriteria, cSystemUser.Rights.Write) Then
            ChangeCriteriaToolStripMenuItem.Enabled = False
            EditCriteriaToolStripMenuItem.Enabled = False
            EditToolStripMenuItem1.Enabled = False
        End If

        If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskAssessment, cSystemUser.Rights.Read) Then
            PrintToolStripMenuItem.Enabled = False
            PrintToolStripButton.Enabled = False
        End If

        If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskAssessment, cSystemUser.Rights.Write) Then
            NewToolStripButton.Enabled = False
            NewToolStripMenuItem.Enabled = False
            SaveToolStripMenuItem.Enabled = False
            SaveToolStripButton.Enabled = False
            DescriptionTextBox.ReadOnly = True
            UserTextComboBox.Enabled = False
            UserText2TextBox.ReadOnly = True
            UserText3TextBox.ReadOnly = True
            UserText4TextBox.ReadOnly = True
            DeviationAuthorizationTextBox.ReadOnly = True
            dtpUserDate1.Enabled = False
            C1FlexGrid.Enabled = False
        End If

        If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskAssessment, cSystemUser.Rights.Delete) Then
            DeleteToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same mapping as for flight, using the maintenance features. A missing criteria write right
    ''' here also disables the "add new criteria" item.
    ''' </summary>
    Private Sub SetupMaintSecurity()

        If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskConfiguration, cSystemUser.Rights.Write) Then
            ConfigurationToolStripMenuItem.Enabled = False
            LabelsAndScoringToolStripMenuItem.Enabled = False
        End If

        If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskCriteria, cSystemUser.Rights.Write) Then
            NewCriteriaToolStripMenuItem.Enabled = False
            ChangeCriteriaToolStripMenuItem.Enabled = False
            EditCriteriaToolStripMenuItem.Enabled = False
            EditToolStripMenuItem1.Enabled = False
        End If

        If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskAssessment, cSystemUser.Rights.Read) Then
            PrintToolStripMenuItem.Enabled = False
            PrintToolStripButton.Enabled = False
        End If

        If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskAssessment, cSystemUser.Rights.Write) Then
            NewToolStripButton.Enabled = False
            NewToolStripMenuItem.Enabled = False
            SaveToolStripMenuItem.Enabled = False
            SaveToolStripButton.Enabled = False
            DescriptionTextBox.ReadOnly = True
            UserTextComboBox.Enabled = False
            UserText2TextBox.ReadOnly = True
            UserText3TextBox.ReadOnly = True
            UserText4TextBox.ReadOnly = True
            DeviationAuthorizationTextBox.ReadOnly = True
            dtpUserDate1.Enabled = False
            C1FlexGrid.Enabled = False
        End If

        If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskAssessment, cSystemUser.Rights.Delete) Then
            DeleteToolStripMenuItem.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Adds up the weights of checked items whose criteria are active, and separately the weights
    ''' of those among them marked hazard removed. The difference is the score. For example, checked
    ''' weights 5, 3 and 2 with the 3 removed give 10 - 3 = 7. The score's bracket, its range text,
    ''' the label colours and the hazard totals are all written back into the assessment.
    ''' </summary>
    Private Sub TotalScore()

        Dim dScore As Single = 0
        Dim dHazardRemovedScore As Single = 0
        Dim sBracket As String = ""

        For Each item As cRiskAssessmentDetail In mRiskAssessment.Detail
            ' Details whose criteria are inactive add nothing to either sum, even if they are
            ' checked.
            If Not item.RiskCriteria.Inactive Then
                If item.IsChecked Then dScore += item.Weight
                If item.IsChecked AndAlso item.HazardRemoved Then dHazardRemovedScore += item.Weight
            End If
        Next

        Dim subTotal As Single = dScore - dHazardRemovedScore

        ' Each bracket end is only an upper bound tested in order, so the ends must rise. With
        ' Bracket1ScoreEnd 5 and Bracket2ScoreEnd 10, a score of 7 falls into bracket 2 with range
        ' text "6 - 10".
        If subTotal <= mRiskAssessment.Bracket1ScoreEnd Then
            sBracket = "0 - " & CStr(mRiskAssessment.Bracket1ScoreEnd)
            mRiskAssessment.BracketNumber = 1
            ScoreStatusToolStripLabel.ForeColor = Color.Green
            ' Bracket 1 returns the label to its default background; every higher bracket uses a
            ' black background.
            ScoreStatusToolStripLabel.ResetBackColor()
            ScoreStatusToolStripLabel.Text = mRiskAssessment.Bracket1Value
        ElseIf subTotal <= mRiskAssessment.Bracket2ScoreEnd Then
            sBracket = CStr(mRiskAssessment.Bracket1ScoreEnd + 1) & " - " & CStr(mRiskAssessment.Bracket2ScoreEnd)
            mRiskAssessment.BracketNumber = 2
            ScoreStatusToolStripLabel.ForeColor = Color.DarkOrange
            ScoreStatusToolStripLabel.BackColor = Color.Black
            ScoreStatusToolStripLabel.Text = mRiskAssessment.Bracket2Value
        ElseIf subTotal <= mRiskAssessment.Bracket3ScoreEnd Then
            sBracket = CStr(mRiskAssessment.Bracket2ScoreEnd + 1) & " - " & CStr(mRiskAssessment.Bracket3ScoreEnd)
            mRiskAssessment.BracketNumber = 3
            ScoreStatusToolStripLabel.ForeColor = Color.OrangeRed
            ScoreStatusToolStripLabel.BackColor = Color.Black
            ScoreStatusToolStripLabel.Text = mRiskAssessment.Bracket3Value
        Else
            ' The top bracket has no stored end, so its range text is closed with a fixed 999.
            sBracket = CStr(mRiskAssessment.Bracket3ScoreEnd + 1) & " - 999"
            mRiskAssessment.BracketNumber = 4
            ScoreStatusToolStripLabel.ForeColor = Color.Red
            ScoreStatusToolStripLabel.BackColor = Color.Black
            ScoreStatusToolStripLabel.Text = mRiskAssessment.Bracket4Value
        End If
        mRiskAssessment.ScoreBracket = sBracket
        mRiskAssessment.Score = CSng(subTotal)

        ' CLng rounds to the nearest whole number, with halves going to the even neighbour, so
        ' fractional weights lose their fraction in these totals but not in Score.
        mRiskAssessment.TotalOfHazards = CLng(dScore)
        mRiskAssessment.TotalOfHazardsRemoved = CLng(dHazardRemovedScore)

        ScoreToolStripLabel.Text = "Total Score: " & CStr(subTotal)

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the assessment's detail list. A bold header row is inserted each time
    ''' the category changes, followed by one row per detail. Cell UserData holds the detail object,
    ''' and the other grid handlers use it to tell detail rows from header rows.
    ''' </summary>
    Private Sub LoadDataGridView()

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim categoryStyle As CellStyle = C1FlexGrid.Styles.Add("RiskCategoryStyle")
        categoryStyle.Font = FontMicrosoftSanSerif8Bold

        Try

        ' SetupForm can run again after a criteria edit, so every column and every row except the
        ' fixed row 0 is removed before rebuilding.
        C1FlexGrid.Clear()
        Do While C1FlexGrid.Cols.Count > 0
            C1FlexGrid.Cols.Remove(0)
        Loop
        Do While C1FlexGrid.Rows.Count > 1
            C1FlexGrid.Rows.Remove(1)
        Loop

        C1FlexGrid.AllowMerging = AllowMergingEnum.Free

        ' The order of these six Cols.Add calls gives the column indices the colXXX constants rely
        ' on.
        Dim cCheck As Column = C1FlexGrid.Cols.Add
        cCheck.AllowSorting = False
        cCheck.Name = "Check"
        cCheck.Caption = ""
        cCheck.Width = 35
        cCheck.AllowMerging = False
        ' Only Remarks allows editing. The check and hazard cells show images that
        ' C1FlexGrid_MouseClick toggles.
        cCheck.AllowEditing = False
        cCheck.ImageAlign = ImageAlignEnum.CenterCenter

        Dim cDescription As Column = C1FlexGrid.Cols.Add
        cDescription.AllowSorting = False
        cDescription.Name = "Descripton"
        cDescription.Caption = "Descripton"
        cDescription.Width = 350
        cDescription.AllowMerging = False
        cDescription.AllowEditing = False

        Dim cRiskValue As Column = C1FlexGrid.Cols.Add
        cRiskValue.AllowSorting = False
        cRiskValue.Name = "Risk Value"
        cRiskValue.Caption = "Risk Value"
        cRiskValue.Width = 60
        cRiskValue.AllowMerging = False
        cRiskValue.AllowEditing = False

        Dim cHazardRemoved As Column = C1FlexGrid.Cols.Add
        cHazardRemoved.AllowSorting = False
        cHazardRemoved.Name = "RemoveHazard"
        cHazardRemoved.Caption = "Hazard Removed"
        cHazardRemoved.Width = 90
        cHazardRemoved.AllowMerging = False
        cHazardRemoved.AllowEditing = False
        cHazardRemoved.ImageAlign = ImageAlignEnum.CenterCenter

        Dim cScore As Column = C1FlexGrid.Cols.Add
        cScore.AllowSorting = False
        cScore.Name = "Score"
        cScore.Caption = mRiskAssessment.RiskArea.Name & " Value"
        cScore.Width = 100
        cScore.AllowMerging = False
        cScore.AllowEditing = False

        Dim cRemarks As Column = C1FlexGrid.Cols.Add
        cRemarks.AllowSorting = False
        cRemarks.Name = "Remarks"
        cRemarks.Caption = "Remarks or How Mitigated"
        cRemarks.Width = 200
        cRemarks.AllowMerging = False
        cRemarks.AllowEditing = True

        ' A header row is added whenever the category ID differs from the previous detail's, so
        ' details are expected to arrive grouped by category. A category that appears again later
        ' gets a second header, and a first detail with category ID 0 gets none.
        Dim lastCategoryID As Long = 0
        For Each item As cRiskAssessmentDetail In mRiskAssessment.Detail

            If Not lastCategoryID = item.RiskCriteria.RiskCategoryID Then
                ' The same description goes into columns 0 to 4, and merging is allowed on this
                ' row only, so free merging joins those cells into one spanning heading. Header
                ' rows get no UserData.
                Dim newRow As Row = C1FlexGrid.Rows.Add
                newRow(0) = item.RiskCriteria.RiskCategory.Description
                newRow(1) = item.RiskCriteria.RiskCategory.Description
                newRow(2) = item.RiskCriteria.RiskCategory.Description
                newRow(3) = item.RiskCriteria.RiskCategory.Description
                newRow(4) = item.RiskCriteria.RiskCategory.Description
                newRow.AllowMerging = True
                newRow.Style = categoryStyle
                lastCategoryID = item.RiskCriteria.RiskCategoryID
            End If

            ' The detail is attached to the check, hazard and remarks cells only. Description,
            ' weight and score cells carry none, so StartEdit refuses them.
            Dim NewDetailRow As Row = C1FlexGrid.Rows.Add
            C1FlexGrid.SetUserData(NewDetailRow.Index, colCHECK, item)
            C1FlexGrid.SetUserData(NewDetailRow.Index, colHAZARD_REMOVED, item)
            C1FlexGrid.SetUserData(NewDetailRow.Index, colNote, item)
            NewDetailRow.Height = 22

            ' The hazard check box is drawn only on checked rows; an unchecked row leaves that
            ' cell without an image.
            If item.IsChecked Then
                C1FlexGrid.SetCellImage(NewDetailRow.Index, colCHECK, My.Resources.bmpCheckedCheckBox)
                If item.HazardRemoved Then
                    C1FlexGrid.SetCellImage(NewDetailRow.Index, colHAZARD_REMOVED, My.Resources.bmpCheckedCheckBox)
                Else
                    C1FlexGrid.SetCellImage(NewDetailRow.Index, colHAZARD_REMOVED, My.Resources.bmpCheckBox)
                End If
            Else
                C1FlexGrid.SetCellImage(NewDetailRow.Index, colCHECK, My.Resources.bmpCheckBox)
            End If
            NewDetailRow(colDescription) = item.Description
            NewDetailRow(colWeight) = item.Weight
            NewDetailRow(5) = item.Remarks

            ' The score cell follows the same rule as C1FlexGrid_MouseClick: the weight when
            ' checked, "0" when the hazard is removed, and blank when unchecked.
            If item.IsChecked Then NewDetailRow(colScore) = If(item.HazardRemoved, CObj("0"), CObj(item.Weight))

        Next

        Catch ex As Exception
            ' Errors are shown rather than rethrown, so the wait cursor is still reset after a
            ' partial load.
            MsgBox(ex.Message())
        End Try

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' The title follows the text as it is typed. The stored description is trimmed, so a
    ''' description made only of spaces counts as empty when saving.
    ''' </summary>
    Private Sub DescriptionTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescriptionTextBox.TextChanged
        mRiskAssessment.Description = Trim(DescriptionTextBox.Text)
        Me.Text = mRiskAssessment.RiskArea.Name & " Risk Assessment: " & mRiskAssessment.Description
    End Sub

    ''' <summary>
    ''' Returns Yes after a save, No or Cancel from the prompt, Cancel when the description is
    ''' missing, and Ok when the period has expired. When nothing has changed it returns Answer's
    ''' default value, which is none of these, so FormClosing lets the form close.
    ''' </summary>
    Private Function SaveRecord(ByVal promptUser As Boolean) As MsgBoxResult
        Dim Answer As MsgBoxResult
        If mRiskAssessment.HasChanged Then
            ' A strict comparison against UTC time; SetupSecurity locks the form when DropDead is
            ' less than or equal to the current time.
            If mSystemConfiguration.DropDead < DateTime.UtcNow Then
                MsgBox("The demo period has expired.  Go to www.vendor.example to sign-up.")
                Return MsgBoxResult.Ok
            End If
            If promptUser Then
                Answer = MsgBox("Save " & Me.Text & "?", MsgBoxStyle.YesNoCancel)
            Else
                Answer = MsgBoxResult.Yes
            End If
            If Answer = MsgBoxResult.Yes Then
                ' Cancel is returned so that closing is stopped and the user is sent back to the
                ' empty field.
                If mRiskAssessment.Description = "" Then
                    MsgBox(Me.DescriptionLabel.Text & " is required.")
                    DescriptionTextBox.Focus()
                    Return MsgBoxResult.Cancel
                Else
                    ' LastUpdatedBy is set before SaveToDatabase, and the status labels read
                    ' LastUpdated afterwards, so they show the values of this save. SaveToDatabase
                    ' may raise LastUpdatedMismatch, which is handled below.
                    mRiskAssessment.LastUpdatedBy = My.User.Name
                    mRiskAssessment.SaveToDatabase()
                    Me.LastUpdatedToolStripStatusLabel.Text = "Last Updated: " & CStr(mRiskAssessment.LastUpdated)
                    Me.LastUpdatedByToolStripStatusLabel.Text = "Updated By: " & mRiskAssessment.LastUpdatedBy

                    ' Update the RiskAssementlList form to reflect the new changes to this assessment.
                    Dim frm As System.Windows.Forms.Form
                    ' Each open list form for the same risk area is refreshed; list forms for
                    ' other areas are left alone.
                    For Each frm In mSystemConfiguration.Forms
                        If TypeOf frm Is frmRiskAssessmentList Then
                            Dim raList As frmRiskAssessmentList = CType(frm, frmRiskAssessmentList)
                            If raList.RiskArea.RiskAreaID = mRiskAssessment.RiskAreaID Then raList.DataRefresh()
                        End If
                    Next
                End If
            End If
        End If

        Return Answer

    End Function

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click

        SaveRecord(False)

    End Sub
    ''' <summary>
    ''' The Status argument is not used; the current HasChanged value is read instead. Save is
    ''' switched only for users who have write rights for area 1 or 2. Every other user keeps the
    ''' disabled state that SetupSecurity set.
    ''' </summary>
    Private Sub mRiskAssessment_ClassDataChanged(ByVal Status As Boolean) Handles mRiskAssessment.ClassDataChanged
        Dim HasWritePermission As Boolean = False
        If mRiskAssessment.RiskArea.RiskAreaID = 1 Then
            HasWritePermission = mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskAssessment, cSystemUser.Rights.Write)
        ElseIf mRiskAssessment.RiskAreaID = 2 Then
            HasWritePermission = mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskAssessment, cSystemUser.Rights.Write)
        End If
        If HasWritePermission Then
            SaveToolStripButton.Enabled = mRiskAssessment.HasChanged
            SaveToolStripMenuItem.Enabled = mRiskAssessment.HasChanged
        End If
    End Sub
    ''' <summary>
    ''' Opens a second, independent form on a new assessment (ID -1) in the same area; this form
    ''' stays open.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        Dim NewRA As New cRiskAssessment(mSystemConfiguration)
        NewRA.ReadFromDatabase(-1, mRiskAssessment.RiskArea.RiskAreaID)
        Dim frm As New frmRiskAssessment(NewRA, mSystemConfiguration)
        frm.Show()
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        NewToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        ' Moving the grid cursor to the description column ends any open Remarks edit, so
        ' AfterEdit stores the remark before the save.
        C1FlexGrid.Col = 1
        SaveToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The preview form is shown first, and PrintRiskAssessment then fills the document it is bound
    ''' to.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Dim prd As New C1.C1PrintDocument.C1PrintDocument
        Dim frmPreview As New frmPrintPreview
        frmPreview.C1PrintPreview.Document = prd
        frmPreview.Text = "Print Preview: Risk Assessment"
        frmPreview.Show()
        PrintRiskAssessment(prd, mRiskAssessment)
    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        C1FlexGrid.Col = 1
        PrintToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Rereads the stored record to report who changed it and when. Answering No sets the ByRef
    ''' Cancel, which the code raising the event sees.
    ''' </summary>
    Private Sub mRiskAssessment_LastUpdatedMissmatch(ByRef Cancel As Boolean) Handles mRiskAssessment.LastUpdatedMismatch
        Dim ConflictedAssessment As New cRiskAssessment(mSystemConfiguration)
        ConflictedAssessment.ReadFromDatabase(mRiskAssessment.RiskAssessmentID)
        Dim Msg As String = "This record was last updated at " & CStr(ConflictedAssessment.LastUpdated) & " by " & ConflictedAssessment.LastUpdatedBy & "." & vbCr
        Msg += "This updated happend while you had the record open." & vbCr
        Msg += "Do you want to write over this update?"
        If MsgBox(Msg, vbYesNo, "Update Warning") = vbNo Then
            Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Runs the same distinct-UserText1 query as LoadUserTextComboBox and fills the combo the same
    ''' way, replacing its items.
    ''' </summary>
    Private Sub LoadUser1ComboBox()

        ' Sets the user TextTextBox with a list of user1 text.

        Dim rs As New ADODB.Recordset
        Dim sSQL As String
        sSQL = "SELECT DISTINCT UserText1" & Chr(13)
        sSQL += "FROM RiskAssessment" & Chr(13)
        ' The area ID is a number converted with CStr, and Chr(13) only separates the SQL clauses.
        sSQL += "WHERE RiskAreaID=" & CStr(mRiskAssessment.RiskAreaID) & Chr(13)
        sSQL += "AND UserText1 IS NOT NULL" & Chr(13)
        sSQL += "ORDER BY UserText1"
        rs.Open(sSQL, mRiskAssessment.dbConnection, CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)
        UserTextComboBox.Items.Clear()
        While Not rs.EOF
            UserTextComboBox.Items.Add(rs.Fields("UserText1").Value)
            rs.MoveNext()
        End While
        rs.Close()
        rs = Nothing

    End Sub

    ''' <summary>
    ''' The combo text is stored untrimmed, unlike the other text fields.
    ''' </summary>
    Private Sub UserTextComboBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserTextComboBox.TextChanged
        mRiskAssessment.UserText1 = UserTextComboBox.Text
    End Sub

    Private Sub dtpUserDate1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpUserDate1.ValueChanged
        mRiskAssessment.UserDate1 = dtpUserDate1.Value
    End Sub

    ''' <summary>
    ''' The area properties form opens without blocking; changes made there are not reloaded into
    ''' this form.
    ''' </summary>
    Private Sub LabelsAndScoringToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelsAndScoringToolStripMenuItem.Click
        Dim frm As New frmRiskAreaProperties(mRiskAssessment.RiskArea, mSystemConfiguration)
        frm.Show()
    End Sub

    ''' <summary>
    ''' Also opens without blocking, and this form is not rebuilt afterwards.
    ''' </summary>
    Private Sub ChangeCriteriaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeCriteriaToolStripMenuItem.Click
        Dim frm As New frmRiskConfiguration(mRiskAssessment.RiskArea, mSystemConfiguration)
        frm.Show()
    End Sub

    ''' <summary>
    ''' Shows "Edit '&lt;criteria&gt;'" only when the current cell carries a detail and the
    ''' assessment is unsaved. The current column's UserData is used, so on description, weight or
    ''' score cells the item is hidden. If no cell is current, the item keeps its previous
    ''' visibility.
    ''' </summary>
    Private Sub ConfigurationToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfigurationToolStripMenuItem.DropDownOpening
        Try
            If C1FlexGrid.Row >= 0 And C1FlexGrid.Col >= 0 Then
                If Not IsNothing(C1FlexGrid.GetUserData(C1FlexGrid.Row, C1FlexGrid.Col)) Then
                    If Not (mRiskAssessment.RiskAssessmentID > 0) Then
                        Dim sRADetail As cRiskAssessmentDetail = CType(C1FlexGrid.GetUserData(C1FlexGrid.Row, C1FlexGrid.Col), cRiskAssessmentDetail)
                        EditCriteriaToolStripMenuItem.Visible = True
                        EditCriteriaToolStripMenuItem.Text = "Edit '" & sRADetail.RiskCriteria.Description & "'"
                    Else
                        EditCriteriaToolStripMenuItem.Visible = False
                    End If
                Else
                    EditCriteriaToolStripMenuItem.Visible = False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The detail is read from the check column, so any cell of a detail row works. The criteria
    ''' dialog is modal, so the code after ShowDialog runs only once it has closed.
    ''' </summary>
    Private Sub EditToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem1.Click

        If C1FlexGrid.Row >= 0 And C1FlexGrid.Col >= 0 Then
            Try
                If Not IsNothing(C1FlexGrid.GetUserData(C1FlexGrid.Row, colCHECK)) Then
                    Dim sDetail As cRiskAssessmentDetail = CType(C1FlexGrid.GetUserData(C1FlexGrid.Row, colCHECK), cRiskAssessmentDetail)
                    Dim sRC As New cRiskCriteria(sDetail.dbConnection)
                    sRC.ReadFromDatabase(sDetail.RiskCriteriaID)
                    Dim frm As New frmRiskCriteriaProperties(sRC, mSystemConfiguration)
                    frm.ShowDialog()

                    ' If the RA has been saved, let the user know that any changes
                    ' will only affect new RAs.
                    If mRiskAssessment.RiskAssessmentID > 0 Then
                        MsgBox("This assessment has been saved.Any Criteria changes will only be available on new Risk Assessments.")
                    Else
                        ' Otherwise update the detail records based on any changes.
                        Dim wasChanged As Boolean = mRiskAssessment.HasChanged
                        ' SetupForm clears HasChanged, so the flag from before the reload is put
                        ' back; otherwise unsaved edits would lose their prompt on close.
                        mRiskAssessment.Detail.ReadFromDatabase(mRiskAssessment)
                        SetupForm()
                        If wasChanged Then mRiskAssessment.HasChanged = True
                    End If
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The menu is cancelled on header rows and on saved assessments. Otherwise both item texts are
    ''' set from the row's criteria and category. When no cell is current, the menu opens with
    ''' whatever texts it had before.
    ''' </summary>
    Private Sub ContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip.Opening
        If C1FlexGrid.Row >= 0 And C1FlexGrid.Col >= 0 Then
            If Not IsNothing(C1FlexGrid.GetUserData(C1FlexGrid.Row, colCHECK)) Then
                If Not (mRiskAssessment.RiskAssessmentID > 0) Then
                    Dim sRADetail As cRiskAssessmentDetail = CType(C1FlexGrid.GetUserData(C1FlexGrid.Row, colCHECK), cRiskAssessmentDetail)
                    EditToolStripMenuItem1.Text = "Edit '" & sRADetail.RiskCriteria.Description & "'"

                    NewCriteriaToolStripMenuItem.Text = "Add a new item for '" & sRADetail.RiskCriteria.RiskCategory.Description & "' category"
                Else
                    e.Cancel = True
                End If
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the same edit as the context menu item, for the row of the current cell.
    ''' </summary>
    Private Sub EditCriteriaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditCriteriaToolStripMenuItem.Click
        EditToolStripMenuItem1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' A blank criteria record (ID -1) is given the clicked row's area and category before the
    ''' modal properties dialog opens, so the new item lands in that row's category.
    ''' </summary>
    Private Sub NewCriteriaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewCriteriaToolStripMenuItem.Click
        If C1FlexGrid.Row >= 0 And C1FlexGrid.Col >= 0 Then
            Try
                If Not IsNothing(C1FlexGrid.GetUserData(C1FlexGrid.Row, colCHECK)) Then
                    Dim sRADetail As cRiskAssessmentDetail = CType(C1FlexGrid.GetUserData(C1FlexGrid.Row, colCHECK), cRiskAssessmentDetail)
                    Dim sRC As New cRiskCriteria(sRADetail.dbConnection)
                    sRC.ReadFromDatabase(-1)
                    sRC.RiskAreaID = sRADetail.RiskAreaID
                    sRC.RiskCategoryID = sRADetail.RiskCriteria.RiskCategoryID

                    Dim frm As New frmRiskCriteriaProperties(sRC, mSystemConfiguration)
                    frm.ShowDialog()
                    ' If the RA has been saved, let the user know that any changes
                    ' will only affect new RAs.
                    If mRiskAssessment.RiskAssessmentID > 0 Then
                        MsgBox("This assessment has been saved.Any Criteria changes will only be available on new Risk Assessments.")
                    Else
                        ' Otherwise update the detail records based on any changes.
                        Dim wasChanged As Boolean = mRiskAssessment.HasChanged
                        ' Reloads the details and restores the earlier change flag for the same
                        ' reason as in EditToolStripMenuItem1_Click.
                        mRiskAssessment.Detail.ReadFromDatabase(mRiskAssessment)
                        SetupForm()
                        If wasChanged Then mRiskAssessment.HasChanged = True
                    End If
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The text boxes store trimmed text; whether that changes HasChanged depends on the
    ''' assessment's property setters.
    ''' </summary>
    Private Sub UserText2TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserText2TextBox.TextChanged
        mRiskAssessment.UserText2 = Trim(UserText2TextBox.Text)
    End Sub

    Private Sub UserText3TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserText3TextBox.TextChanged
        mRiskAssessment.UserText3 = Trim(UserText3TextBox.Text)
    End Sub
    Private Sub UserText4TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserText4TextBox.TextChanged
        mRiskAssessment.UserText4 = Trim(UserText4TextBox.Text)
    End Sub
    Private Sub DeviationAuthorizationTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeviationAuthorizationTextBox.TextChanged
        mRiskAssessment.DeviationAuthorization = Trim(DeviationAuthorizationTextBox.Text)
    End Sub

    ''' <summary>
    ''' Lists the distinct non-null UserText1 values already used in this area, sorted. Items are
    ''' cleared first and then filled again.
    ''' </summary>
    Public Sub LoadUserTextComboBox()

        ' Sets the user TextTextBox with a list of user1 text.

        Dim sSQL As String
        ' Only values already used in this risk area appear, sorted, with NULLs left out; DISTINCT
        ' keeps each value once.
        sSQL = "SELECT DISTINCT RiskAssessment.UserText1" & Chr(13)
        sSQL += "FROM RiskAssessment" & Chr(13)
        sSQL += "WHERE RiskAssessment.RiskAreaID=" & CStr(mRiskAssessment.RiskAreaID) & Chr(13)
        sSQL += "AND UserText1 IS NOT NULL" & Chr(13)
        sSQL += "ORDER BY UserText1" & Chr(13)

        Dim rs As New ADODB.Recordset
        ' ADO's unspecified cursor and lock types leave the choice to the provider.
        rs.Open(sSQL, mRiskAssessment.dbConnection, CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)
        ' The items are cleared before filling, so calling this again does not duplicate entries.
        UserTextComboBox.Items.Clear()
        While Not rs.EOF
            UserTextComboBox.Items.Add(rs.Fields("UserText1").Value)
            rs.MoveNext()
        End While
        rs.Close()
        rs = Nothing

    End Sub

    ''' <summary>
    ''' Only the Remarks column is copied back into the detail, trimmed and cut to 250 characters; a
    ''' 300-character remark keeps its first 250. The tool strip is enabled again after every edit.
    ''' </summary>
    Private Sub C1FlexGrid_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1FlexGrid.AfterEdit
        If Not IsNothing(C1FlexGrid.GetUserData(e.Row, e.Col)) Then
            If C1FlexGrid.Col = colNote Then
                Dim selectedDetail As cRiskAssessmentDetail = CType(C1FlexGrid.GetUserData(e.Row, e.Col), cRiskAssessmentDetail)
                selectedDetail.Remarks = Mid(Trim(CStr(C1FlexGrid.GetData(C1FlexGrid.Row, C1FlexGrid.Col))), 1, 250)
            End If
        End If
        ToolStrip1.Enabled = True
    End Sub

    Private Sub C1FlexGrid_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1FlexGrid.BeforeEdit
    End Sub

    Private Sub C1FlexGrid_ChangeEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid.ChangeEdit
    End Sub
    ''' <summary>
    ''' Row 0 and anything above it are headers, so those clicks are ignored. The handler then acts
    ''' on the grid's current cell, which the click has already moved. It toggles the detail's flags
    ''' and images, sets the score cell, and recomputes the total, also for clicks on other columns.
    ''' </summary>
    Private Sub C1FlexGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1FlexGrid.MouseClick
        Dim ht As C1.Win.C1FlexGrid.HitTestInfo = C1FlexGrid.HitTest(e.X, e.Y)

        If ht.Row <= 0 Then Exit Sub 'This is not a detail line.

        Try
            If C1FlexGrid.Row >= 0 And C1FlexGrid.Col >= 0 Then
                If C1FlexGrid.Col = colCHECK Then
                    If Not IsNothing(C1FlexGrid.GetUserData(C1FlexGrid.Row, C1FlexGrid.Col)) Then
                        Dim selectedDetail As cRiskAssessmentDetail = CType(C1FlexGrid.GetUserData(C1FlexGrid.Row, C1FlexGrid.Col), cRiskAssessmentDetail)
                        If selectedDetail.IsChecked Then
                            selectedDetail.IsChecked = False
                            selectedDetail.HazardRemoved = False
                            C1FlexGrid.SetCellImage(C1FlexGrid.Row, colCHECK, My.Resources.bmpCheckBox)
                            ' Unchecking also clears the hazard flag and its image, so re-checking
                            ' a row starts with the hazard not removed.
                            C1FlexGrid.SetCellImage(C1FlexGrid.Row, colHAZARD_REMOVED, Nothing)
                        Else
                            selectedDetail.IsChecked = True
                            C1FlexGrid.SetCellImage(C1FlexGrid.Row, colCHECK, My.Resources.bmpCheckedCheckBox)
                            If selectedDetail.HazardRemoved Then
                                C1FlexGrid.SetCellImage(C1FlexGrid.Row, colHAZARD_REMOVED, My.Resources.bmpCheckedCheckBox)
                            Else
                                C1FlexGrid.SetCellImage(C1FlexGrid.Row, colHAZARD_REMOVED, My.Resources.bmpCheckBox)
                            End If
                        End If

                        If selectedDetail.IsChecked Then
                            If Not selectedDetail.HazardRemoved Then
                                C1FlexGrid.SetData(C1FlexGrid.Row, colScore, selectedDetail.Weight)
                            Else
                                C1FlexGrid.SetData(C1FlexGrid.Row, colScore, "0")
                            End If
                        Else
                            C1FlexGrid.SetData(C1FlexGrid.Row, colScore, "")
                        End If

                    End If
                ElseIf C1FlexGrid.Col = colHAZARD_REMOVED Then
                    If Not IsNothing(C1FlexGrid.GetUserData(C1FlexGrid.Row, C1FlexGrid.Col)) Then
                        Dim selectedDetail As cRiskAssessmentDetail = CType(C1FlexGrid.GetUserData(C1FlexGrid.Row, C1FlexGrid.Col), cRiskAssessmentDetail)
                        ' On an unchecked row, clicking the hazard cell changes nothing, because
                        ' the hazard box applies only to checked items.
                        If selectedDetail.IsChecked Then
                            If selectedDetail.HazardRemoved Then
                                selectedDetail.HazardRemoved = False
                                C1FlexGrid.SetCellImage(C1FlexGrid.Row, colHAZARD_REMOVED, My.Resources.bmpCheckBox)
                            Else
                                selectedDetail.HazardRemoved = True
                                C1FlexGrid.SetCellImage(C1FlexGrid.Row, colHAZARD_REMOVED, My.Resources.bmpCheckedCheckBox)
                            End If
                        Else
                            ' Do nothing if it's an unchecked row.
                        End If

                        If selectedDetail.IsChecked Then
                            If Not selectedDetail.HazardRemoved Then
                                C1FlexGrid.SetData(C1FlexGrid.Row, colScore, selectedDetail.Weight)
                            Else
                                C1FlexGrid.SetData(C1FlexGrid.Row, colScore, "0")
                            End If
                        Else
                            C1FlexGrid.SetData(C1FlexGrid.Row, colScore, "")
                        End If
                    End If
                ElseIf C1FlexGrid.Col = colNote Then
                    If Not IsNothing(C1FlexGrid.GetUserData(C1FlexGrid.Row, C1FlexGrid.Col)) Then
                    End If
                Else
                End If

            End If
            TotalScore()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the criteria's help text as a tooltip for the row under the mouse. The static
    ''' s_LastHelpRow keeps the tooltip from being reset on every move within the same row. Rows
    ''' without UserData, such as category headers, turn the tooltip off. Errors are ignored.
    ''' </summary>
    Private Sub C1FlexGrid_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1FlexGrid.MouseMove

        Try

            If C1FlexGrid.MouseRow = 0 Then Exit Sub 'This signifies a header row.

            Static s_LastHelpRow As Integer = 0

            Dim x As Integer
            ' The column widths are added up to find the right edge of the grid's columns; with
            ' the widths set above that is 35+350+60+90+100+200 = 835 pixels.
            For Each item As Column In C1FlexGrid.Cols
                x += item.Width
            Next

            If e.X > x Then Exit Sub

            If s_LastHelpRow = C1FlexGrid.MouseRow Then Exit Sub
            If Not IsNothing(C1FlexGrid.GetUserData(C1FlexGrid.MouseRow, 0)) Then
                Dim selectedDetail As cRiskAssessmentDetail = CType(C1FlexGrid.GetUserData(C1FlexGrid.MouseRow, 0), cRiskAssessmentDetail)
                If Not IsNothing(selectedDetail) Then
                    ToolTip.Active = True
                    ToolTip.SetToolTip(C1FlexGrid, selectedDetail.RiskCriteria.Help)
                    s_LastHelpRow = C1FlexGrid.MouseRow
                End If
            Else
                ToolTip.Active = False
                s_LastHelpRow = C1FlexGrid.MouseRow
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Close raises FormClosing, so unsaved changes are still offered for saving.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        DeleteRecord()
    End Sub
    ''' <summary>
    ''' After a confirmed delete, HasChanged is cleared so FormClosing does not offer to save the
    ''' deleted record. The list forms are refreshed after Close, using the assessment's area ID,
    ''' which is still held in mRiskAssessment.
    ''' </summary>
    Private Function DeleteRecord() As MsgBoxResult
        If MsgBox("Are you sure you want to delete this assessment?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            mRiskAssessment.DeleteFromDatabase()
            mRiskAssessment.HasChanged = False

            ' Update the RiskAssementlList form to reflect the new changes to this assessment.
            Me.Close()
            Dim frm As System.Windows.Forms.Form
            For Each frm In mSystemConfiguration.Forms
                If TypeOf frm Is frmRiskAssessmentList Then
                    Dim raList As frmRiskAssessmentList = CType(frm, frmRiskAssessmentList)
                    If raList.RiskArea.RiskAreaID = mRiskAssessment.RiskAreaID Then raList.DataRefresh()
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Editing is allowed only in cells that carry a detail. Since the check and hazard columns
    ''' have AllowEditing off, only the Remarks cells of detail rows can be edited.
    ''' </summary>
    Private Sub C1FlexGrid_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1FlexGrid.StartEdit
        If Not IsNothing(C1FlexGrid.GetUserData(e.Row, e.Col)) Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub C1FlexGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid.Click

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
