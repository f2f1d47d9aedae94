''' <summary>
''' Date and time helpers that convert between dates, text and numbers, mostly by formatting a date
''' into text with a fixed day or time and letting DateValue, TimeValue or implicit conversion parse
''' it back. Each function stands alone, with no shared state. They cover quarter and month bounds,
''' the start and end of a day, a Julian day number, and conversions from decimal hours and HHMM
''' text.
''' </summary>
Module modDateSupport

    Structure SYSTEM_TIME
        Dim wYear As Integer
        Dim wMonth As Integer
        Dim wDayOfWeek As Integer
        Dim wDay As Integer
        Dim wHour As Integer
        Dim wMinute As Integer
        Dim wSecond As Integer
        Dim wMilliseconds As Integer
    End Structure

    ''' <summary>
    ''' The parameter is untyped. DatePart gives quarter 1 to 4, and the last day of that quarter is
    ''' parsed in the same year, so 15 May 2023 gives quarter 2 and 30 Jun 2023, with no time part.
    ''' </summary>
    Public Function CalendarQuarterEndDate(ByVal dteValue) As Date
        Dim lngQtr As Integer

        lngQtr = DatePart("q", dteValue)
        If lngQtr = 1 Then
            CalendarQuarterEndDate = DateValue("31-MAR-" & Format(dteValue, "yyyy"))
        ElseIf lngQtr = 2 Then
            CalendarQuarterEndDate = DateValue("30-JUN-" & Format(dteValue, "yyyy"))
        ElseIf lngQtr = 3 Then
            CalendarQuarterEndDate = DateValue("30-SEP-" & Format(dteValue, "yyyy"))
        ElseIf lngQtr = 4 Then
            CalendarQuarterEndDate = DateValue("31-DEC-" & Format(dteValue, "yyyy"))
        End If

    End Function

    ''' <summary>
    ''' Built the same way as the quarter end, so 15 Nov 2023 gives quarter 4 and 1 Oct 2023.
    ''' </summary>
    Public Function CalendarQuarterStartDate(ByVal dteValue) As Date
        Dim lngQtr As Integer

        lngQtr = DatePart("q", dteValue)
        If lngQtr = 1 Then
            CalendarQuarterStartDate = DateValue("1-JAN-" & Format(dteValue, "yyyy"))
        ElseIf lngQtr = 2 Then
            CalendarQuarterStartDate = DateValue("1-APR-" & Format(dteValue, "yyyy"))
        ElseIf lngQtr = 3 Then
            CalendarQuarterStartDate = DateValue("1-JUL-" & Format(dteValue, "yyyy"))
        ElseIf lngQtr = 4 Then
            CalendarQuarterStartDate = DateValue("1-OCT-" & Format(dteValue, "yyyy"))
        End If
    End Function

    ''' <summary>
    ''' January and February are treated as months 13 and 14 of the year before. B corrects for
    ''' century years: for 1 Jan 2000, D=1999, E=13, C=19 and B=-13, so 2452653+428+1-13-1524.5
    ''' gives 2451544.5. Storing that in a Long rounds the half to even, giving 2451544.
    ''' </summary>
    Public Function JulianDayFromGregorianDate(ByVal dteGregorian As Date) As Long
        Dim B As Integer, C As Integer, D As Integer
        Dim jd As Long, F As Integer, E As Integer

        ' Format returns text, which is converted to Integer on assignment.
        D = Format(dteGregorian, "yyyy")
        E = Format(dteGregorian, "MM")
        F = Format(dteGregorian, "dd")
        If E <= 2 Then
            D = D - 1
            E = E + 12
        End If

        C = Int(D / 100)

        B = 2 - C + Int(C / 4)

        jd = Int(365.25 * (D + 4716)) + Int(30.6001 * (E + 1)) + F + B - 1524.5

        JulianDayFromGregorianDate = jd

    End Function

    ''' <summary>
    ''' Months 1 to 12 map to English three-letter abbreviations, and any other number gives an
    ''' empty string.
    ''' </summary>
    Public Function MonthAbbr(ByVal Month As Integer) As String
        If Month = 1 Then
            Return "Jan"
        ElseIf Month = 2 Then
            MonthAbbr = "Feb"
        ElseIf Month = 3 Then
            MonthAbbr = "Mar"
        ElseIf Month = 4 Then
            MonthAbbr = "Apr"
        ElseIf Month = 5 Then
            MonthAbbr = "May"
        ElseIf Month = 6 Then
            MonthAbbr = "Jun"
        ElseIf Month = 7 Then
            MonthAbbr = "Jul"
        ElseIf Month = 8 Then
            MonthAbbr = "Aug"
        ElseIf Month = 9 Then
            MonthAbbr = "Sep"
        ElseIf Month = 10 Then
            MonthAbbr = "Oct"
        ElseIf Month = 11 Then
            MonthAbbr = "Nov"
        ElseIf Month = 12 Then
            MonthAbbr = "Dec"
        Else
            Return ""
        End If
    End Function

    Public Function FirstSecond(ByVal Dte As Date) As Date
        ' Returns midnight of the given day, because the text is converted back to Date on return.
        Return Format(Dte, "dd-MMM-yyyy") & " 00:00:00"
    End Function

    Public Function FirstDay(ByVal Dte As Date) As Date
        Return New Date(Dte.Year, Dte.Month, 1)
    End Function

    ''' <summary>
    ''' Steps back Day-1 days to the 1st and drops the time by formatting. It then adds one month
    ''' and subtracts a day, so 15 Feb 2024 goes to 1 Feb, then 1 Mar, then 29 Feb.
    ''' </summary>
    Public Function LastDay(ByVal Dte As Date) As Date
        Dim Dte1 As Date
        If IsDate(Dte) Then
            Dte1 = Format(DateAdd("d", -(Microsoft.VisualBasic.Day(Dte) - 1), Dte), "dd-MMM-yyyy")
            LastDay = DateAdd("d", -1, DateAdd("m", 1, Dte1))
        End If
    End Function

    Public Function LastSecond(ByVal Dte As Date) As Date
        Dim Result As String
        ' Whole-second precision, so times after 23:59:59 on the same day fall later than this
        ' value.
        Result = Format(Dte, "dd-MMM-yyyy") & " 23:59:59"
        Return Result
    End Function

    Public Function DecimalHoursToHourMin(ByVal Value As Single) As String
        Dim TempDate As String
        Dim Spot As Long, HourPart As Long, MinPart As Single
        ' Rounds to two decimals and splits at the point. For 2.75, the text 2.75 gives hour 2 and
        ' .75*60=45, so the result is "2:45".
        TempDate = Format(Value, "#0.00")
        Spot = InStr(1, TempDate, ".")
        HourPart = Mid(TempDate, 1, Spot - 1)
        MinPart = Mid(TempDate, Spot)
        Return HourPart & ":" & Format(CSng(MinPart * 60), "00")
    End Function

    Public Function StandardFromMilitaryTime(ByVal MilitaryTime As String) As Date
        Dim TempDate As String
        MilitaryTime = Trim(MilitaryTime)
        ' Only three- or four-digit text within these bounds is converted. For example, "930"
        ' gives 09:30 and "1745" gives 17:45. Any other input returns the default Date.
        If Val(MilitaryTime) <= 2359 AndAlso Val(Right(MilitaryTime, 2)) <= 59 Then
            If Len(MilitaryTime) = 4 Then
                TempDate = Mid(MilitaryTime, 1, 2) & ":" & Mid(MilitaryTime, 3, 2)
                Return TimeValue(TempDate)
            ElseIf Len(Trim(MilitaryTime)) = 3 Then
                TempDate = "0" & Mid(MilitaryTime, 1, 1) & ":" & Mid(MilitaryTime, 2, 2)
                Return TimeValue(TempDate)
            End If
        End If
    End Function

End Module
