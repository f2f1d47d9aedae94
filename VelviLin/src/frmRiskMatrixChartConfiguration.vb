''' <summary>
''' The chart selection for one risk area, stored as RiskMatrixChart(area).
''' </summary>
Public Class frmRiskMatrixChartConfiguration
    Inherits frmRiskHazardSelection

    Public Sub New(ByVal systemConfiguration As cSystemConfiguration, ByVal riskArea As cRiskArea)
        MyBase.New(systemConfiguration, riskArea)
    End Sub
End Class
