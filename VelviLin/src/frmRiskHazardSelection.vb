''' <summary>
''' Shows the two severity charts and stores the one chosen: the program's RiskHazardChart, or,
''' when a risk area is given, that area's RiskMatrixChart. Cancel keeps the stored choice.
''' </summary>
Public Class frmRiskHazardSelection

    Private mSystemConfiguration As cSystemConfiguration
    Private mRiskArea As cRiskArea

    Public Sub New(ByVal systemConfiguration As cSystemConfiguration, Optional ByVal riskArea As cRiskArea = Nothing)
        InitializeComponent()

        mSystemConfiguration = systemConfiguration
        mRiskArea = riskArea
        Chart4PictureBox.Image = My.Resources.severity_of_consequences_chart_4
        Chart5x5PictureBox.Image = My.Resources.severity_of_consequences_chart_5x5

        ' Reading the setting first also creates its record, which the setter needs.
        Dim current As eRiskMatrixType
        If riskArea Is Nothing Then
            current = systemConfiguration.RiskHazardChart
        Else
            current = systemConfiguration(riskArea)
            Me.Text = "Risk Matrix Selection: " & riskArea.Name
        End If
        Scale1To5RadioButton.Checked = (current = eRiskMatrixType.Scale_1_to_5)
        Scale1To10RadioButton.Checked = (current = eRiskMatrixType.Scale_1_to_10)
    End Sub

    Private Sub Chart4PictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart4PictureBox.Click
        Scale1To5RadioButton.Checked = True
    End Sub

    Private Sub Chart5x5PictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart5x5PictureBox.Click
        Scale1To10RadioButton.Checked = True
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim choice As eRiskMatrixType = eRiskMatrixType.NotSet
        If Scale1To5RadioButton.Checked Then choice = eRiskMatrixType.Scale_1_to_5
        If Scale1To10RadioButton.Checked Then choice = eRiskMatrixType.Scale_1_to_10

        If choice <> eRiskMatrixType.NotSet Then
            If mRiskArea Is Nothing Then
                mSystemConfiguration.RiskHazardChart = choice
            Else
                mSystemConfiguration(mRiskArea) = choice
            End If
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
