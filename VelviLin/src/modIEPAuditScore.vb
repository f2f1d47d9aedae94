''' <summary>
''' Turns an audit's likelihood and severity into a risk color and an advice text, handed back
''' through the ByRef color and text parameters. The configured chart picks the scale. On the 1-to-5
''' chart the two mapped values are averaged, and on the 1-to-10 chart they are added. The result is
''' then banded into a color with matching advice. If either rating is Unknown, the color is
''' Transparent and the text is empty. If the configuration names neither chart, color and text keep
''' whatever the caller passed in.
''' </summary>
Module modIEPAuditScore
    Friend Sub CalculateAuditRiskScore(ByRef audit As cIEPAudit, _
                                       ByRef color As System.Drawing.Color, _
                                       ByRef text As String, _
                                       ByRef systemConfiguration As cSystemConfiguration)

        Dim severity As Integer = 0
        Dim likelihood As Integer = 0
        Dim sb As String
        Dim riskScore As Single
        Dim sb2 As String
        Dim score As Single

        ' No score can be formed from an unknown rating, so a transparent color and empty text
        ' make the display show nothing.
        If audit.Likelihood = cIEPAudit.eLikelihood.Unknown Or audit.Severity = cIEPAudit.eSeverity.Unknown Then
            color = Drawing.Color.Transparent
            text = ""
        Else
            If systemConfiguration.RiskHazardChart = eRiskMatrixType.Scale_1_to_5 Then

                ' Likelihood maps from High = 5 down to VeryRare = 1. ExtremelyRare, or any other
                ' value, is left at 0 on this chart.
                If audit.Likelihood = cIEPAudit.eLikelihood.High Then
                    likelihood = 5
                ElseIf audit.Likelihood = cIEPAudit.eLikelihood.Medium Then
                    likelihood = 4
                ElseIf audit.Likelihood = cIEPAudit.eLikelihood.Low Then
                    likelihood = 3
                ElseIf audit.Likelihood = cIEPAudit.eLikelihood.Rare Then
                    likelihood = 2
                ElseIf audit.Likelihood = cIEPAudit.eLikelihood.VeryRare Then
                    likelihood = 1
                End If

                ' Severity maps from CategoryA = 5 down to CategoryD = 2. CategoryE is not mapped
                ' here and stays 0, which pulls the average down.
                If audit.Severity = cIEPAudit.eSeverity.CategoryA Then
                    severity = 5
                ElseIf audit.Severity = cIEPAudit.eSeverity.CategoryB Then
                    severity = 4
                ElseIf audit.Severity = cIEPAudit.eSeverity.CategoryC Then
                    severity = 3
                ElseIf audit.Severity = cIEPAudit.eSeverity.CategoryD Then
                    severity = 2
                End If

                ' The "/" operator gives a floating result, so halves are kept. For example,
                ' Medium (4) with CategoryA (5) gives 4.5, which is Red, while High (5) with
                ' CategoryC (3) gives 4.0, which is Yellow.
                riskScore = (severity + likelihood) / 2
                ' Bands are tested from the top, so each score takes the first threshold it meets.
                ' A score of 3.5 is Yellow, 3.0 is DeepSkyBlue and 2.0 is MediumSpringGreen.
                If riskScore >= 4.5 Then
                    color = Drawing.Color.Red
                    ' The "#.0" format always shows one decimal and drops a leading zero, so 4
                    ' becomes "4.0" and 0.5 becomes ".5". vbCr splits the advice into display
                    ' lines.
                    sb = "Score = " & riskScore.ToString("#.0") & String.Format(" • A risk assessment of 4.5 or 5 is High Risk. Either the probablity or the severity{0}", vbCr)
                    sb = sb & String.Format(" (or both) must be reduced, or policies and procedures put into place to assist with{0}", vbCr)
                    sb = sb & String.Format(" mitigating actions or the required deviation authorization for risk acceptance.")

                ElseIf riskScore >= 3.5 Then
                    color = Drawing.Color.Yellow
                    sb = "Score = " & riskScore.ToString("#.0") & String.Format(" • A risk assessment score of 3.5 thru 4 is Medium Risk. A deviation authorization {0}", vbCr)
                    sb = sb & String.Format(" may be required.{0}", vbCr)
                    sb = sb & String.Format("")

                ElseIf riskScore >= 2.5 Then
                    color = Drawing.Color.DeepSkyBlue
                    sb = "Score = " & riskScore.ToString("#.0") & String.Format(" • A risk assessment score of 2.5 thru 3 is Low Risk. Management may review the{0}", vbCr)
                    sb = sb & String.Format(" assessment and be included in possible mitigation steps or acceptance of the risk. {0}", vbCr)
                    sb = sb & String.Format("")

                ElseIf riskScore < 2.5 Then
                    color = Drawing.Color.MediumSpringGreen
                    sb = "Score = " & riskScore.ToString("#.0") & String.Format(" • A risk assessment score of 1.5 thru 2 is Acceptable, and the decision to proceed{0}", vbCr)
                    sb = sb & String.Format(" may be made at the operational level by the relevant personnel involved.{0}", vbCr)
                    sb = sb & String.Format("")

                Else
                    sb = "error"

                End If

                ' The text is assigned only after the band is chosen. Every band branch sets both
                ' color and text before this point.
                text = sb

            ElseIf systemConfiguration.RiskHazardChart = eRiskMatrixType.Scale_1_to_10 Then
                ' The 1-to-10 chart widens both ranges: ExtremelyRare counts as 0 and CategoryE as
                ' 1.
                If audit.Likelihood = cIEPAudit.eLikelihood.High Then
                    likelihood = 5
                ElseIf audit.Likelihood = cIEPAudit.eLikelihood.Medium Then
                    likelihood = 4
                ElseIf audit.Likelihood = cIEPAudit.eLikelihood.Low Then
                    likelihood = 3
                ElseIf audit.Likelihood = cIEPAudit.eLikelihood.Rare Then
                    likelihood = 2
                ElseIf audit.Likelihood = cIEPAudit.eLikelihood.VeryRare Then
                    likelihood = 1
                ElseIf audit.Likelihood = cIEPAudit.eLikelihood.ExtremelyRare Then
                    likelihood = 0
                End If

                If audit.Severity = cIEPAudit.eSeverity.CategoryA Then
                    severity = 5
                ElseIf audit.Severity = cIEPAudit.eSeverity.CategoryB Then
                    severity = 4
                ElseIf audit.Severity = cIEPAudit.eSeverity.CategoryC Then
                    severity = 3
                ElseIf audit.Severity = cIEPAudit.eSeverity.CategoryD Then
                    severity = 2
                ElseIf audit.Severity = cIEPAudit.eSeverity.CategoryE Then
                    severity = 1
                End If

                ' The two values are added, with no averaging. High (5) plus CategoryA (5) gives
                ' 10, and ExtremelyRare (0) plus CategoryE (1) gives 1.
                score = severity + likelihood
                ' This chart has only three bands and no DeepSkyBlue. For example, Low (3) plus
                ' CategoryC (3) gives 6, which is Yellow. A sum of 4 or less is MediumSpringGreen.
                If score >= 8 Then
                    color = Drawing.Color.Red
                    ' The whole-number sum still goes through "#.0", so 8 is shown as "8.0".
                    sb2 = "Score = " & score.ToString("#.0") & String.Format(" • A risk assessment of 8 thru 10 is High Risk. Either the probablity or the severity{0}", vbCr)
                    sb2 = sb2 & String.Format(" (or both) must be reduced, or policies and procedures put into place to assist with{0}", vbCr)
                    sb2 = sb2 & String.Format(" mitigating actions or the required deviation authorization for risk acceptance.")

                ElseIf score >= 5 Then
                    color = Drawing.Color.Yellow
                    sb2 = "Score = " & score.ToString("#.0") & String.Format(" • A risk assessment score of 5 thru 7 is Medium Risk. A deviation authorization {0}", vbCr)
                    sb2 = sb2 & String.Format(" may be required.{0}", vbCr)
                    sb2 = sb2 & String.Format("")

                ElseIf score < 5 Then
                    color = Drawing.Color.MediumSpringGreen
                    sb2 = "Score = " & score.ToString("#.0") & String.Format(" • A risk assessment score of 1 thru 4 is Acceptable, and the decision to proceed{0}", vbCr)
                    sb2 = sb2 & String.Format(" may be made at the operational level by the relevant personnel involved.{0}", vbCr)
                    sb2 = sb2 & String.Format("")

                Else
                    sb2 = "error"

                End If

                text = sb2
            End If
        End If
    End Sub
End Module
