Imports Dbi.WinControl.Schedule

Public Class Form1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim scheduleItem As dbiScheduleItem
        Dim scheduleObject As dbiScheduleObject
        ' todayStart is today at midnight and monthStart is the first of this month at midnight,
        ' so schedule 2 always starts on the 1st and runs 25 days.
        Dim todayStart As New Date(Date.Today.Year, Date.Today.Month, Date.Today.Day, 0, 0, 0)
        Dim monthStart As Date = New Date(Date.Today.Year, Date.Today.Month, 1, 0, 0, 0)

        ' Of the three schedules added below, only the first sets no TimeDistance of its own.
        DbiSchedule1.TimeDistance = 30

        'Add the items
        For ix As Integer = 1 To 20
            scheduleItem = New dbiScheduleItem("Item " & ix.ToString)
            DbiSchedule1.Items.Add(scheduleItem)
        Next ix

        'Add a schedule
        scheduleObject = New dbiScheduleObject(todayStart, todayStart.AddDays(1))
        scheduleObject.SelectedBackColor = Color.Blue
        scheduleObject.OverlapColor = Color.MediumVioletRed
        scheduleObject.OverlapWidth = 3
        scheduleObject.DisplayOverlap = True
        DbiSchedule1.Schedules.Add(scheduleObject)

        scheduleObject = New dbiScheduleObject(monthStart, monthStart.AddDays(25))
        scheduleObject.SelectedBackColor = Color.Blue
        ' The 48 set next is read in this hours unit; schedule 3's 60 has no TimeType set.
        scheduleObject.TimeType = enumTimeType.Hours
        scheduleObject.TimeDistance = 48
        scheduleObject.BackColor = Color.LightBlue
        DbiSchedule1.Schedules.Add(scheduleObject)

        scheduleObject = New dbiScheduleObject(todayStart.AddDays(5), todayStart.AddDays(6))
        scheduleObject.SelectedBackColor = Color.Blue
        scheduleObject.TimeDistance = 60
        DbiSchedule1.Schedules.Add(scheduleObject)

        DbiSchedule1.LineArrowPosition = enumLineArrowPosition.Both

        ' Changing Checked from false raises CheckedChanged, which sets each schedule's Visible,
        ' so these lines must come after all three Schedules.Add calls or the handlers would index
        ' missing schedules.
        checkBox1.Checked = True
        checkBox2.Checked = True
        checkBox3.Checked = True

    End Sub

    Private Sub button1_Click(sender As Object, e As EventArgs) Handles button1.Click
        Me.Close()
    End Sub

    Private Sub checkBox1_CheckedChanged(sender As Object, e As EventArgs) Handles checkBox1.CheckedChanged
        ' Index 0, 1 and 2 follow the order in which Form1_Load adds the schedules, so reordering
        ' those adds changes which box controls which schedule.
        DbiSchedule1.Schedules(0).Visible = checkBox1.Checked
    End Sub

    Private Sub checkBox2_CheckedChanged(sender As Object, e As EventArgs) Handles checkBox2.CheckedChanged
        DbiSchedule1.Schedules(1).Visible = checkBox2.Checked
    End Sub

    Private Sub checkBox3_CheckedChanged(sender As Object, e As EventArgs) Handles checkBox3.CheckedChanged
        DbiSchedule1.Schedules(2).Visible = checkBox3.Checked
    End Sub
End Class
