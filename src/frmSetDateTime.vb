''' <summary>
''' Collects a date and time from five drop-down lists (year, month, day, hour and minute) and
''' stores it as UTC in frmMain.CurrentDateTime. Each list's handler parses its selection into a
''' field and raises a flag. The close button is enabled only once all five flags are set. On close,
''' the form checks that the day exists in the chosen month, builds the date, converts it from local
''' time to UTC and disposes itself.
''' </summary>
Public Class frmSetDateTime

    ''' <summary>
    ''' A flag turns True on the first selection that parses and is never reset, so once btnClose is
    ''' enabled it stays enabled.
    ''' </summary>
    Dim bYearSelected As Boolean = False
    Dim bMonthSelected As Boolean = False
    Dim bDaySelected As Boolean = False
    Dim bHourSelected As Boolean = False
    Dim bMinuteSelected As Boolean = False


    ''' <summary>
    ''' All start at 0. iHour holds a 24-hour value from 0 to 23. The close button stays disabled
    ''' until iMonth and iDay have been set from their lists.
    ''' </summary>
    Dim iYear As Integer = 0
    Dim iMonth As Integer = 0
    Dim iDay As Integer = 0
    Dim iHour As Integer = 0
    Dim iMinute As Integer = 0
    Dim strAMPM As String = ""

    Private Sub cboYear_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboYear.SelectedIndexChanged

        Try
            ' Text that is not a number throws and is swallowed here, which leaves both iYear and
            ' its flag at their earlier values.
            iYear = Convert.ToInt16(cboYear.Text)
            bYearSelected = True
        Catch ex As Exception

        End Try

        ' Every handler repeats this check, so whichever list is filled last is the one that
        ' enables the button.
        If bYearSelected And bMonthSelected And bDaySelected And bHourSelected And bMinuteSelected Then
            btnClose.Enabled = True
        End If

    End Sub

    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged

        Try
            iMonth = Convert.ToInt16(cboMonth.Text)

            bMonthSelected = True
        Catch ex As Exception

        End Try

        If bYearSelected And bMonthSelected And bDaySelected And bHourSelected And bMinuteSelected Then
            btnClose.Enabled = True
        End If

    End Sub

    Private Sub cboDay_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDay.SelectedIndexChanged

        Try
            iDay = Convert.ToInt16(cboDay.Text)

            bDaySelected = True
        Catch ex As Exception

        End Try

        If bYearSelected And bMonthSelected And bDaySelected And bHourSelected And bMinuteSelected Then
            btnClose.Enabled = True
        End If

    End Sub

    Private Sub cboHour_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboHour.SelectedIndexChanged

        ' Maps each 12-hour label to a 24-hour value: "12:00 AM" becomes 0, "12:00 PM" becomes 12
        ' and "01:00 PM" becomes 13.
        Select Case cboHour.Text

            Case "12:00 AM"
                iHour = 0
                strAMPM = "AM"
            Case "01:00 AM"
                iHour = 1
                strAMPM = "AM"
            Case "02:00 AM"
                iHour = 2
                strAMPM = "AM"
            Case "03:00 AM"
                iHour = 3
                strAMPM = "AM"
            Case "04:00 AM"
                iHour = 4
                strAMPM = "AM"
            Case "05:00 AM"
                iHour = 5
                strAMPM = "AM"
            Case "06:00 AM"
                iHour = 6
                strAMPM = "AM"
            Case "07:00 AM"
                iHour = 7
                strAMPM = "AM"
            Case "08:00 AM"
                iHour = 8
                strAMPM = "AM"
            Case "09:00 AM"
                iHour = 9
                strAMPM = "AM"
            Case "10:00 AM"
                iHour = 10
                strAMPM = "AM"
            Case "11:00 AM"
                iHour = 11
                strAMPM = "AM"
            Case "12:00 PM"
                iHour = 12
                strAMPM = "PM"
            Case "01:00 PM"
                iHour = 13
                strAMPM = "PM"
            Case "02:00 PM"
                iHour = 14
                strAMPM = "PM"
            Case "03:00 PM"
                iHour = 15
                strAMPM = "PM"
            Case "04:00 PM"
                iHour = 16
                strAMPM = "PM"
            Case "05:00 PM"
                iHour = 17
                strAMPM = "PM"
            Case "06:00 PM"
                iHour = 18
                strAMPM = "PM"
            Case "07:00 PM"
                iHour = 19
                strAMPM = "PM"
            Case "08:00 PM"
                iHour = 20
                strAMPM = "PM"
            Case "09:00 PM"
                iHour = 21
                strAMPM = "PM"
            Case "10:00 PM"
                iHour = 22
                strAMPM = "PM"
            Case "11:00 PM"
                iHour = 23
                strAMPM = "PM"

        End Select

        ' This is set even when the text matches no case, and then iHour keeps its earlier value,
        ' which is 0 at first.
        bHourSelected = True

        If bYearSelected And bMonthSelected And bDaySelected And bHourSelected And bMinuteSelected Then
            btnClose.Enabled = True
        End If

    End Sub

    Private Sub cboMinute_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMinute.SelectedIndexChanged

        Try
            ' Only the minute comes from this list, and the built date always has 0 seconds.
            iMinute = Convert.ToInt16(cboMinute.Text)
            bMinuteSelected = True
        Catch ex As Exception

        End Try

        If bYearSelected And bMonthSelected And bDaySelected And bHourSelected And bMinuteSelected Then
            btnClose.Enabled = True
        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' A day the chosen month does not have, such as 31 April, is refused and the lists stay
        ' open.
        If iDay > Date.DaysInMonth(iYear, iMonth) Then
            ' For February 2016 this reports 29 days, so day 29 is accepted and day 30 is refused.
            MsgBox("Error, the month selected has only " & Date.DaysInMonth(iYear, iMonth) & " days, please select another day.")
            Exit Sub
        End If

        ' The date is built from its parts, whatever order the device's culture writes dates in.
        ' The hour is already 24-hour, so 1:05 PM on 7 March 2014 is 13:05.
        frmMain.CurrentDateTime = New DateTime(iYear, iMonth, iDay, iHour, iMinute, 0)

        ' ToUniversalTime treats a value of unspecified Kind as local time and shifts it by the
        ' device's offset, so the stored value is UTC.
        frmMain.CurrentDateTime = frmMain.CurrentDateTime.ToUniversalTime()

        ' The form is closed and then disposed, so it cannot be shown again and a new instance is
        ' needed next time.
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub lblAlert_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAlert.ParentChanged

    End Sub

End Class
