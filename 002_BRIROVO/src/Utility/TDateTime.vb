' Date helpers that give fixed English three-letter weekday and month names, plus a code saying
' which occurrence of its weekday a date is within its month.
Namespace Utility
Public Class TDateTime
    ''' <summary>
    ''' 1 is Sunday through 7 for Saturday, the same numbering as Weekday with
    ''' FirstDayOfWeek.Sunday. Any other value returns Nothing.
    ''' </summary>
    Public Shared Function GetEnglishWeekdayName(WeekdaySN As Integer) As String
        On Error Resume Next
        Select Case WeekdaySN
            Case 1
                GetEnglishWeekdayName = "Sun"
            Case 2
                GetEnglishWeekdayName = "Mon"
            Case 3
                GetEnglishWeekdayName = "Tue"
            Case 4
                GetEnglishWeekdayName = "Wed"
            Case 5
                GetEnglishWeekdayName = "Thu"
            Case 6
                GetEnglishWeekdayName = "Fri"
            Case 7
                GetEnglishWeekdayName = "Sat"
        End Select
    End Function

    ''' <summary>
    ''' 1 to 12 map to Jan to Dec. A value outside that range returns Nothing.
    ''' </summary>
    Public Shared Function GetEnglishMonthName(MonthSN As Integer) As String
        On Error Resume Next
        Select Case MonthSN
            Case 1
                GetEnglishMonthName = "Jan"
            Case 2
                GetEnglishMonthName = "Feb"
            Case 3
                GetEnglishMonthName = "Mar"
            Case 4
                GetEnglishMonthName = "Apr"
            Case 5
                GetEnglishMonthName = "May"
            Case 6
                GetEnglishMonthName = "Jun"
            Case 7
                GetEnglishMonthName = "Jul"
            Case 8
                GetEnglishMonthName = "Aug"
            Case 9
                GetEnglishMonthName = "Sep"
            Case 10
                GetEnglishMonthName = "Oct"
            Case 11
                GetEnglishMonthName = "Nov"
            Case 12
                GetEnglishMonthName = "Dec"
        End Select
    End Function

    ''' <summary>
    ''' Returns "MM|n|w", where n is the occurrence of the weekday in the month and w runs from 0
    ''' for Sunday to 6 for Saturday. When the date is also the last such weekday of the month,
    ''' "!!MM|L|w" is appended. For example, the fifth Friday of a March that has five Fridays gives
    ''' "03|5|5!!03|L|5".
    ''' </summary>
    Public Shared Function GetWeekdayOrdinal(dat As Date) As String
        On Error Resume Next
        Dim ws As Integer = Weekday(dat, FirstDayOfWeek.Sunday), dim1 As Integer = Date.DaysInMonth(Year(dat), Month(dat))
        Dim tot As Integer = 0, seq As Integer = 0
        For i As Integer = 1 To dim1
            If ws = Weekday(DateSerial(Year(dat), Month(dat), i), FirstDayOfWeek.Sunday) Then
                tot += 1
                If i = DateAndTime.Day(dat) Then seq = tot
            End If
        Next
        If tot = seq Then
            GetWeekdayOrdinal = Format(dat, "MM") & "|" & seq.ToString & "|" & (ws - 1).ToString & "!!" & Format(dat, "MM") & "|L|" & (ws - 1).ToString
        Else
            GetWeekdayOrdinal = Format(dat, "MM") & "|" & seq.ToString & "|" & (ws - 1).ToString
        End If
    End Function

End Class
End Namespace
