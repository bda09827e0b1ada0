''' <summary>
''' Shows how much time lies between the date in lDate.Tag and now, in several units. On load the
''' timer interval is set from the refresh setting, and each tick rewrites every matching label in
''' panel p.
''' </summary>
Public Class SingleEvent

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Errors are skipped unless startPath ends in "Debug".
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dispose()
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' The refresh setting is in seconds, so 5 becomes 5000 ms.
        t.Interval = My.Settings.refresh * 1000
    End Sub

    Private Sub t_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t.Tick
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Abs makes past and future dates count the same, in whole seconds.
        Dim d As Long = Math.Abs(DateDiff(DateInterval.Second, CDate(lDate.Tag), Now))
        For Each c As Control In p.Controls
            Select Case c.Name
                Case "llYV"
                    ' A year is 365.25 days. Each unit's setting gives its number of optional
                    ' decimals: years=2 gives "#,0.##".
                    c.Text = Format((d / (60 * 60) / 24 / 365.25), "#,0." & StrDup(My.Settings.years, "#"))

                Case "llMoV"
                    ' 30.4375 days is 365.25 / 12.
                    c.Text = Format((d / (60 * 60) / 24 / 30.4375), "#,0." & StrDup(My.Settings.months, "#"))

                Case "llWV"
                    c.Text = Format((d / (60 * 60) / 24 / 7), "#,0." & StrDup(My.Settings.weeks, "#"))

                Case "llDV"
                    c.Text = Format((d / (60 * 60) / 24), "#,0." & StrDup(My.Settings.days, "#"))

                Case "llHV"
                    c.Text = Format((d / (60 * 60)), "#,0." & StrDup(My.Settings.hours, "#"))

                Case "llMiV"
                    c.Text = Format((d / (60)), "#,0." & StrDup(My.Settings.minutes, "#"))

                Case "llSV"
                    ' Seconds are already whole, so no decimals are shown.
                    c.Text = Format(d, "#,0")
            End Select
        Next
    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        Close()
    End Sub
End Class
