Imports System.Windows.Forms
Imports Dbi.WinControl
Imports Dbi.WinControl.Schedule
Imports dbicScheduleGanttDemo.Form1
Imports Dbi
''' <summary>
''' Collects a chart title, a date range and a weekend setting, then either adds a new schedule
''' object to the chart or updates the first existing one. The constructor stores the chart, host
''' panel and host form, and the FormState string picks edit or new mode. Load then fills the fields
''' from defaults or from Schedules(0). OK validates the input, writes it to the chart and host
''' form, and sets the form state before calling SetFormState. It then clears and hides the host
''' panel, which removes this control, while Cancel only clears and hides the panel; both then
''' dispose of this control.
''' </summary>
Public Class UCScheduleParameters

    ''' <summary>
    ''' Clearing and hiding this panel is how both buttons close the control.
    ''' </summary>
    Private _HostPanel As Panel
    Public GCStart As Date
    Public GCEnd As Date
    Private _ScheduleControl As dbiSchedule
    Private _HostForm As Form1
    ''' <summary>
    ''' Chooses between adding a schedule and editing Schedules(0).
    ''' </summary>
    Private _NewGantt As Boolean = True
    ''' <summary>
    ''' Set by any CheckedChanged, including one raised from Load; decides whether OK asks the host
    ''' form to recalculate.
    ''' </summary>
    Private _WorkWeekendsChanged As Boolean = False
    Public Sub New(ScheduleControl As dbiSchedule, HostPanel As Panel, HostForm As Form1, FormState As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _ScheduleControl = ScheduleControl
        _HostPanel = HostPanel
        _HostForm = HostForm
        ' The comparison is exact and case-sensitive, so any other string selects new-chart mode.
        If FormState = "Edit" Then
            LabelTitle.Text = "Edit Gantt Chart"
            _NewGantt = False
        Else
            LabelTitle.Text = "New Gantt Chart"
            _NewGantt = True
        End If

    End Sub
    Private Sub UCScheduleParameters_Load(sender As Object, e As EventArgs) Handles Me.Load
        If _NewGantt Then
            ' A new chart defaults to one month, e.g. 15 Jan to 15 Feb.
            DateTimePickerStart.Value = DateAndTime.Today
            DateTimePickerEnd.Value = DateTimePickerStart.Value.AddMonths(1)
        Else

            TextBoxTitle.Text = _ScheduleControl.TitleText
            TextBoxTitle.ForeColor = Color.Black
            ' Edit mode reads only the first schedule and needs at least one to exist.
            DateTimePickerStart.Value = _ScheduleControl.Schedules(0).Start
            DateTimePickerEnd.Value = _ScheduleControl.Schedules(0).End
            ' If the stored value is True, this raises CheckedChanged, so the change flag is
            ' already set before the user acts.
            checkBoxWorkWeekends.Checked = _HostForm.WorkWeekends
        End If
    End Sub
    Private Sub DateTimePickerStart_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePickerStart.ValueChanged
        ' Keeps end after start, e.g. start moved to the 10th with end on the 8th pushes end to
        ' the 16th.
        If DateTimePickerEnd.Value < DateTimePickerStart.Value Then
            DateTimePickerEnd.Value = DateTimePickerStart.Value.AddDays(6)
        End If
    End Sub
    Private Sub DateTimePickerEnd_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePickerEnd.ValueChanged
        If DateTimePickerEnd.Value < DateTimePickerStart.Value Then
            ' Moves start six days before its own value, e.g. start 10th and end set to 5th gives
            ' start 4th; that change raises the start handler, which rechecks the pair.
            DateTimePickerStart.Value = DateTimePickerStart.Value.AddDays(-6)
        End If
    End Sub
    Private Sub checkBoxWorkWeekends_CheckedChanged(sender As Object, e As EventArgs) Handles checkBoxWorkWeekends.CheckedChanged
        _WorkWeekendsChanged = True
    End Sub
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        ' DarkGray marks the untouched placeholder, so a placeholder or blank title is refused.
        If TextBoxTitle.ForeColor = Color.DarkGray Or TextBoxTitle.Text.Trim().Length = 0 Then
            MessageBox.Show("Please Enter a Title for the Gantt Chart", "Validation Error")
            TextBoxTitle.Select()
            Return
        End If
        ' The comparison is strict, so equal start and end dates go to the error branch.
        If (DateTimePickerStart.Value < DateTimePickerEnd.Value) Then
            If (_NewGantt) Then
                Dim DemoScheduleObject As New dbiScheduleObject(DateTimePickerStart.Value, DateTimePickerEnd.Value)
                DemoScheduleObject.RulerForeColor = Color.White
                DemoScheduleObject.RulerBackColor = Color.Blue
                DemoScheduleObject.RulerFillType = enumFillType.GradientPanel
                DemoScheduleObject.TimeType = enumTimeType.Day
                DemoScheduleObject.RulerDivisions = 0
                DemoScheduleObject.TimeDistance = 24
                DemoScheduleObject.RulerAlign = dbiScheduleObject.enumRulerAlign.Center

                DemoScheduleObject.WeekendColor = Color.WhiteSmoke
                _ScheduleControl.Schedules.Add(DemoScheduleObject)
                _ScheduleControl.TitleText = TextBoxTitle.Text
                _HostForm.WorkWeekends = checkBoxWorkWeekends.Checked
                If checkBoxWorkWeekends.Checked Then
                    DemoScheduleObject.WeekendColor = _HostForm.WorkWeekendsColor
                Else
                    DemoScheduleObject.WeekendColor = _HostForm.DoNotWorkWeekendsColor
                End If
                ' Weekend days are set on every new chart, and the color shows whether they are
                ' worked.
                _ScheduleControl.WeekendDays.Add(DayOfWeek.Saturday)
                _ScheduleControl.WeekendDays.Add(DayOfWeek.Sunday)
                _HostForm.StateOfForm = FormState.NewChart
            Else
                _ScheduleControl.Schedules(0).Start = DateTimePickerStart.Value
                _ScheduleControl.Schedules(0).End = DateTimePickerEnd.Value
                _ScheduleControl.TitleText = TextBoxTitle.Text
                _HostForm.WorkWeekends = checkBoxWorkWeekends.Checked
                If checkBoxWorkWeekends.Checked Then
                    _ScheduleControl.Schedules(0).WeekendColor = _HostForm.WorkWeekendsColor
                Else
                    _ScheduleControl.Schedules(0).WeekendColor = _HostForm.DoNotWorkWeekendsColor
                End If
                ' The chart is recalculated only when CheckedChanged fired during this control's
                ' lifetime.
                If _WorkWeekendsChanged Then
                    _HostForm.ReCalculateChart()
                End If
                _HostForm.StateOfForm = FormState.ChartNotSaved
            End If
            _HostForm.SetFormState()
            _HostPanel.Controls.Clear()
            _HostPanel.Visible = False
            ' Only the OK path re-enables the chart.
            _ScheduleControl.Enabled = True
            Dispose()
        Else
            MessageBox.Show("End Date cannot be less than Start Date", "Validation Error")
            DateTimePickerEnd.Value = DateTimePickerStart.Value.AddDays(6)
            DateTimePickerEnd.Select()
        End If
    End Sub
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _HostPanel.Controls.Clear()
        _HostPanel.Visible = False
        Dispose()
    End Sub
    Private Sub TextBoxTitle_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxTitle.KeyDown
        ' The first keystroke clears the placeholder; later keys keep the text, because the color
        ' is no longer DarkGray.
        If TextBoxTitle.ForeColor = Color.DarkGray Then
            TextBoxTitle.Text = ""
            TextBoxTitle.ForeColor = Color.Black
        End If
    End Sub

End Class
