Imports VelviLin.cSystemConfiguration

''' <summary>
''' Turns a safety event's likelihood and severity into a risk score, then picks a colour band and
''' an explanatory message for that score. The one routine reads the configured risk matrix type and
''' maps each enum value to a small integer with separate If statements. It combines the two as an
''' average on the five-point scale or as a plain sum on the ten-point scale, then tests the bands
''' from the highest down. Results come back through the ByRef color and text arguments, while the
''' event and the configuration are read but never assigned.
''' </summary>
Module modSafetyEventScore

#Region "Calculate Event Risk Score"

    ''' <summary>
    ''' Sets color and text for the event under the configured scale. If RiskHazardChart is neither
    ''' scale, both are left as the caller passed them.
    ''' </summary>
    Friend Sub CalculateEventRiskScore(ByRef safetyEvent As cSafetyEvent, ByRef color As Color, ByRef text As String, ByRef systemConfiguration As cSystemConfiguration)

        'Stablish the Event Risk Level value based on the event Likelihood and Severity.
        Dim integerLikelihood As Integer = 0
        ' Both start at 0, so a likelihood or severity value that no If below matches adds 0 to
        ' the score.
        Dim integerSeverity As Integer = 0

        ' Only the chosen scale's block runs, and each block sets color and text by itself, so the
        ' two blocks can use different mappings and thresholds.
        If systemConfiguration.RiskHazardChart = eRiskMatrixType.Scale_1_to_5 Then

            ' These Ifs are independent rather than chained, and at most one can match a given
            ' enum value; ExtreamlyRare has no entry on this scale.
            If safetyEvent.Likelihood = cSafetyEvent.eEventLikelihood.High Then integerLikelihood = 5
            If safetyEvent.Likelihood = cSafetyEvent.eEventLikelihood.Medium Then integerLikelihood = 4
            If safetyEvent.Likelihood = cSafetyEvent.eEventLikelihood.Low Then integerLikelihood = 3
            If safetyEvent.Likelihood = cSafetyEvent.eEventLikelihood.Rare Then integerLikelihood = 2
            If safetyEvent.Likelihood = cSafetyEvent.eEventLikelihood.VeryRare Then integerLikelihood = 1

            ' Four severity categories are mapped here; CategoryE has none on this scale, so it
            ' keeps the 0 set above.
            If safetyEvent.Severity = cSafetyEvent.eEventSeverity.CategoryA Then integerSeverity = 5
            If safetyEvent.Severity = cSafetyEvent.eEventSeverity.CategoryB Then integerSeverity = 4
            If safetyEvent.Severity = cSafetyEvent.eEventSeverity.CategoryC Then integerSeverity = 3
            If safetyEvent.Severity = cSafetyEvent.eEventSeverity.CategoryD Then integerSeverity = 2

            Dim SeverityPluslikelihoodScoring As Single
            Dim SeverityPluslikelihoodScoringMessage As String
            ' "/" keeps the fraction, so odd sums land on .5. For example, CategoryB (4) plus Low
            ' (3) gives 3.5, which falls in the Yellow band. Mapped values give 1.5 to 5.
            SeverityPluslikelihoodScoring = (integerSeverity + integerLikelihood) / 2

            ' Bands are tested from the highest down, so each test needs only its lower bound.
            If SeverityPluslikelihoodScoring >= 4.5 Then
                ' Reached only at 4.5 or 5 from mapped values, for example CategoryA (5) plus
                ' Medium (4) is 9, halved to 4.5.
                color = Drawing.Color.Red
                ' "#.0" keeps one decimal and drops a leading zero, so 5 shows as "5.0" and 0.5 as
                ' ".5".
                SeverityPluslikelihoodScoringMessage = "Score = " & SeverityPluslikelihoodScoring.ToString("#.0") & " • A risk assessment of 4.5 or 5 is High Risk. Either the probablity or the severity" & vbCr
                ' Each part ends in vbCr, so the caller gets a message split by carriage returns
                ' without line feeds.
                SeverityPluslikelihoodScoringMessage = SeverityPluslikelihoodScoringMessage & " (or both) must be reduced, or policies and procedures put into place to assist with" & vbCr
                SeverityPluslikelihoodScoringMessage = SeverityPluslikelihoodScoringMessage & " mitigating actions or the required deviation authorization for risk acceptance."

            ElseIf SeverityPluslikelihoodScoring >= 3.5 Then
                ' Covers 3.5 and 4, for example CategoryC (3) plus High (5) gives 4.0.
                color = Drawing.Color.Yellow
                SeverityPluslikelihoodScoringMessage = "Score = " & SeverityPluslikelihoodScoring.ToString("#.0") & " • A risk assessment score of 3.5 thru 4 is Medium Risk. A deviation authorization " & vbCr
                SeverityPluslikelihoodScoringMessage = SeverityPluslikelihoodScoringMessage & " may be required." & vbCr
                SeverityPluslikelihoodScoringMessage = SeverityPluslikelihoodScoringMessage & ""

            ElseIf SeverityPluslikelihoodScoring >= 2.5 Then
                ' Covers 2.5 and 3, for example CategoryC (3) plus Rare (2) gives 2.5, shown as
                ' "2.5".
                color = Drawing.Color.DeepSkyBlue
                SeverityPluslikelihoodScoringMessage = "Score = " & SeverityPluslikelihoodScoring.ToString("#.0") & " • A risk assessment score of 2.5 thru 3 is Low Risk. Management may review the" & vbCr
                SeverityPluslikelihoodScoringMessage = SeverityPluslikelihoodScoringMessage & " assessment and be included in possible mitigation steps or acceptance of the risk. " & vbCr
                SeverityPluslikelihoodScoringMessage = SeverityPluslikelihoodScoringMessage & ""
            ElseIf SeverityPluslikelihoodScoring < 2.5 Then
                ' With mapped values this is 1.5 or 2, for example CategoryD (2) plus VeryRare (1)
                ' gives 1.5.
                color = Drawing.Color.MediumSpringGreen
                SeverityPluslikelihoodScoringMessage = "Score = " & SeverityPluslikelihoodScoring.ToString("#.0") & " • A risk assessment score of 1.5 thru 2 is Acceptable, and the decision to proceed" & vbCr
                SeverityPluslikelihoodScoringMessage = SeverityPluslikelihoodScoringMessage & " may be made at the operational level by the relevant personnel involved." & vbCr
                SeverityPluslikelihoodScoringMessage = SeverityPluslikelihoodScoringMessage & ""
            Else
                SeverityPluslikelihoodScoringMessage = "error"
            End If

            ' The text is assigned once, after a band is chosen, so each band only has to build
            ' its message.
            text = SeverityPluslikelihoodScoringMessage

        ElseIf systemConfiguration.RiskHazardChart = eRiskMatrixType.Scale_1_to_10 Then

            ' This scale extends likelihood down to ExtreamlyRare at 0, which gives six levels
            ' from 0 to 5.
            If safetyEvent.Likelihood = cSafetyEvent.eEventLikelihood.High Then integerLikelihood = 5
            If safetyEvent.Likelihood = cSafetyEvent.eEventLikelihood.Medium Then integerLikelihood = 4
            If safetyEvent.Likelihood = cSafetyEvent.eEventLikelihood.Low Then integerLikelihood = 3
            If safetyEvent.Likelihood = cSafetyEvent.eEventLikelihood.Rare Then integerLikelihood = 2
            If safetyEvent.Likelihood = cSafetyEvent.eEventLikelihood.VeryRare Then integerLikelihood = 1
            If safetyEvent.Likelihood = cSafetyEvent.eEventLikelihood.ExtreamlyRare Then integerLikelihood = 0

            ' CategoryE adds a fifth severity level at 1, so the lowest mapped sum is
            ' ExtreamlyRare plus CategoryE, which is 1.
            If safetyEvent.Severity = cSafetyEvent.eEventSeverity.CategoryA Then integerSeverity = 5
            If safetyEvent.Severity = cSafetyEvent.eEventSeverity.CategoryB Then integerSeverity = 4
            If safetyEvent.Severity = cSafetyEvent.eEventSeverity.CategoryC Then integerSeverity = 3
            If safetyEvent.Severity = cSafetyEvent.eEventSeverity.CategoryD Then integerSeverity = 2
            If safetyEvent.Severity = cSafetyEvent.eEventSeverity.CategoryE Then integerSeverity = 1

            Dim SeverityPluslikelihoodScoring As Single
            Dim SeverityPluslikelihoodScoringMessage As String
            ' This scale adds without halving. Likelihood 0–5 plus severity 1–5 gives 1 to 10. For
            ' example, High (5) plus CategoryC (3) gives 8, which is Red.
            SeverityPluslikelihoodScoring = (integerSeverity + integerLikelihood)

            ' The score is a whole number here, so "#.0" always shows ".0", for example 10 shows
            ' as "10.0" and 8 as "8.0".
            If SeverityPluslikelihoodScoring >= 8 Then
                color = Drawing.Color.Red
                SeverityPluslikelihoodScoringMessage = "Score = " & SeverityPluslikelihoodScoring.ToString("#.0") & " • A risk assessment of 8 thru 10 is High Risk. Either the probablity or the severity" & vbCr
                SeverityPluslikelihoodScoringMessage = SeverityPluslikelihoodScoringMessage & " (or both) must be reduced, or policies and procedures put into place to assist with" & vbCr
                SeverityPluslikelihoodScoringMessage = SeverityPluslikelihoodScoringMessage & " mitigating actions or the required deviation authorization for risk acceptance."

            ElseIf SeverityPluslikelihoodScoring >= 5 Then
                ' Covers 5 to 7, for example Medium (4) plus CategoryE (1) is exactly 5 and falls
                ' here, not in the band below.
                color = Drawing.Color.Yellow
                SeverityPluslikelihoodScoringMessage = "Score = " & SeverityPluslikelihoodScoring.ToString("#.0") & " • A risk assessment score of 5 thru 7 is Medium Risk. A deviation authorization " & vbCr
                SeverityPluslikelihoodScoringMessage = SeverityPluslikelihoodScoringMessage & " may be required." & vbCr
                SeverityPluslikelihoodScoringMessage = SeverityPluslikelihoodScoringMessage & ""
            ElseIf SeverityPluslikelihoodScoring < 5 Then
                ' This scale has three bands and no DeepSkyBlue one, so any score from 1 to 4 is
                ' Acceptable, for example Rare (2) plus CategoryD (2) gives 4.
                color = Drawing.Color.MediumSpringGreen
                SeverityPluslikelihoodScoringMessage = "Score = " & SeverityPluslikelihoodScoring.ToString("#.0") & " • A risk assessment score of 1 thru 4 is Acceptable, and the decision to proceed" & vbCr
                SeverityPluslikelihoodScoringMessage = SeverityPluslikelihoodScoringMessage & " may be made at the operational level by the relevant personnel involved." & vbCr
                SeverityPluslikelihoodScoringMessage = SeverityPluslikelihoodScoringMessage & ""
            Else
                SeverityPluslikelihoodScoringMessage = "error"
            End If
            ' This is the last assignment for this scale. If RiskHazardChart matches neither
            ' branch, the method leaves both color and text as the caller passed them.
            text = SeverityPluslikelihoodScoringMessage
        End If

    End Sub

#End Region


End Module
