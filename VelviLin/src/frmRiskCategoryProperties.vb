' Edits a risk category's description and inactive flag, copying each control change straight into
' the category object. On load it fills the controls from the category, then locks or unlocks
' editing by the user's write right for the category's area. OK saves through the category and
' closes unless the save fails; Cancel only closes, leaving earlier edits in the object.
Option Strict Off
Option Explicit On

Public Class frmRiskCategoryProperties

    Private mCategory As cRiskCategory
    Private mSystemConfiguration As cSystemConfiguration
    Private mRiskArea As cRiskArea

    Public Sub New(ByVal category As cRiskCategory, ByRef systemConfiguration As cSystemConfiguration)


        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        mCategory = category
        mSystemConfiguration = systemConfiguration
        ' The area is cached here for SetupSecurity, while SetupForm reads the category's area
        ' again for its label.
        mRiskArea = mCategory.RiskArea

    End Sub

    Private Sub SetupForm()
        ' Setting the text raises TextChanged, which trims the description back into the category
        ' and sets the window title, so " Fuel " is stored as "Fuel".
        NameTextBox.Text = mCategory.Description
        InactiveCheckBox.Checked = mCategory.Inactive
        AreaNameLabel.Text = "Area: " & mCategory.RiskArea.Name

        SetupSecurity()

   End Sub

    Private Sub SetupSecurity()
        ' Only area IDs 1 and 2 are checked; any other area leaves the controls in their designer
        ' state.
        If mRiskArea.RiskAreaID = 1 Then 'Flight Risk Area
            If mSystemConfiguration.SystemUser.Item(cSecurityFeature.Feature.FlightRiskCategory, cSystemUser.Rights.Write) = False Then
                Me.NameTextBox.ReadOnly = True
                Me.InactiveCheckBox.Enabled = False
                Me.OkButton.Enabled = False
            Else
                Me.NameTextBox.ReadOnly = False
                Me.InactiveCheckBox.Enabled = True
                Me.OkButton.Enabled = True
            End If
        ElseIf mRiskArea.RiskAreaID = 2 Then
            If mSystemConfiguration.SystemUser.Item(cSecurityFeature.Feature.MaintRiskCategory, cSystemUser.Rights.Write) = False Then
                Me.NameTextBox.ReadOnly = True
                Me.InactiveCheckBox.Enabled = False
                Me.OkButton.Enabled = False
            Else
                Me.NameTextBox.ReadOnly = False
                Me.InactiveCheckBox.Enabled = True
                Me.OkButton.Enabled = True
            End If
        End If
    End Sub
    Private Sub NameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NameTextBox.TextChanged
        mCategory.Description = Trim(Me.NameTextBox.Text)
        Me.Text = "Category: '" & mCategory.Description & "' Properties"
    End Sub

    Private Sub InactiveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InactiveCheckBox.CheckedChanged
        mCategory.Inactive = Me.InactiveCheckBox.Checked
    End Sub

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click

        ' Any status other than SaveFailed counts as success, so the form stays open only on
        ' failure.
        If mCategory.SaveToDatabase <> dcRiskCategory.SaveStatus.SaveFailed Then
            Me.Close()
        End If

    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub frmRiskCategoryProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetupForm()
    End Sub
End Class
