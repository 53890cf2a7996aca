Imports NUnit.Framework
Imports Dbi.WinControl
Imports Dbi.WinControl.Schedule
Imports dbicScheduleGanttDemo

''' <summary>002: the Gantt chart editor, driven through Form1, its panels, the mouse and drops.</summary>
<TestFixture>
Public Class GanttTests
    Private form As Form1
    Private chart As dbiSchedule
    ''' <summary>A Monday, so that the weekends fall on known days.</summary>
    Private ReadOnly monday As New Date(2025, 3, 3)

    <SetUp>
    Public Sub Open()
        Environment.CurrentDirectory = IO.Path.GetDirectoryName(GetType(GanttTests).Assembly.Location)
        dbicScheduleGanttDemo.My.MySettings.Default.FirstTimeRun = False
        Answering(Sub()
                      form = Shown(New Form1())
                      chart = Part(Of dbiSchedule)(form, "DbicSchedule1")
                      Paint(chart)
                  End Sub, DialogResult.Yes)
    End Sub

    <TearDown>
    Public Sub Close()
        If Not form.IsDisposed Then
            form.StateOfForm = Form1.FormState.ChartSaved
            form.Close()
        End If
    End Sub

    Private Function Parameters() As UCScheduleParameters
        Return form.PanelGanttParameters.Controls.OfType(Of UCScheduleParameters)().Single()
    End Function

    Private Shared Sub Press(c As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    ''' <summary>Fills the parameters panel as a user types into it, and presses OK.</summary>
    Private Function FillParameters(title As String, start As Date, [end] As Date, workWeekends As Boolean) As List(Of String)
        Dim p = Parameters()
        Press(p.TextBoxTitle, "OnKeyDown", New KeyEventArgs(Keys.A))
        p.TextBoxTitle.Text = title
        p.DateTimePickerStart.Value = start
        p.DateTimePickerEnd.Value = [end]
        Part(Of CheckBox)(p, "checkBoxWorkWeekends").Checked = workWeekends
        Return Answering(Sub() p.ButtonOK.PerformClick(), DialogResult.OK)
    End Function

    Private Sub NewChart(Optional workWeekends As Boolean = False)
        FillParameters("Plan", monday, monday.AddDays(28), workWeekends)
    End Sub

    ''' <summary>Drops a palette kind on the list at a row (or below the rows), as the icon's drag does.</summary>
    Private Function Drop(kind As String, row As dbiNodeItem, Optional toTimeline As Date? = Nothing) As List(Of String)
        Paint(chart)
        chart.AllowDrop = True
        If toTimeline Is Nothing Then chart.Tag = kind
        Dim top = If(row Is Nothing, chart.RowTop(chart.VisibleRows().Count) + 2, chart.RowTop(chart.VisibleRows().IndexOf(row)) + 5)
        Dim p = chart.PointToScreen(New Point(If(toTimeline.HasValue, X(toTimeline.Value), 20), top))
        Dim e As New DragEventArgs(New DataObject(DataFormats.Text, kind), 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.None)
        Return Answering(Sub()
                             Press(chart, "OnDragEnter", e)
                             Press(chart, "OnDragDrop", e)
                         End Sub, DialogResult.OK)
    End Function

    ''' <summary>Types a name into the open rename box and presses Enter.</summary>
    Private Sub Rename(text As String)
        Dim box = chart.Controls.OfType(Of TextBox)().Single()
        box.Text = text
        Press(box, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    Private Function X(day As Date) As Integer
        Dim placed = chart.VisibleSchedules()(0)
        Return chart.TimeToX(placed.Key, placed.Value, day)
    End Function

    Private Function Y(row As dbiNodeItem) As Integer
        Paint(chart)
        Return chart.RowTop(chart.VisibleRows().IndexOf(row)) + chart.RowHeight \ 2
    End Function

    ''' <summary>A project with one phase holding the given tasks.</summary>
    Private Function BuildTree(ParamArray tasks() As String) As dbiNodeItem
        NewChart()
        Drop("Project", Nothing)
        Rename("Apollo")
        Drop("Phase", Nothing)
        Rename("Design")
        For Each task In tasks
            Drop("Task", Nothing)
            Rename(task)
        Next
        Return chart.Items(0)
    End Function

    Private Function DrawBar(task As dbiNodeItem, fromDay As Integer, toDay As Integer) As dbiTimeBarItem
        Drag(chart, X(monday.AddDays(fromDay)), Y(task), X(monday.AddDays(toDay)), Y(task))
        Return task.TimeBars.Last()
    End Function

    <Test>
    Public Sub FirstRunShowsTheInstructionsOnceThenAsksForANewChart()
        form.Close()
        dbicScheduleGanttDemo.My.MySettings.Default.FirstTimeRun = True
        Dim said As List(Of String) = Nothing
        RunProgram(GetType(Form1), Sub(f)
                                       form = DirectCast(f, Form1)
                                       Assert.That(form.PanelInfo.Visible, [Is].False)
                                       Assert.That(Parameters().LabelTitle.Text, [Is].EqualTo("New Gantt Chart"))
                                   End Sub, DialogResult.OK, DialogResult.Yes)
        Assert.That(dbicScheduleGanttDemo.My.MySettings.Default.FirstTimeRun, [Is].False)
        said = RunProgram(GetType(Form1), Sub(f) form = DirectCast(f, Form1), DialogResult.No, DialogResult.Cancel)
        Assert.That(said.Count, [Is].EqualTo(2), "no instructions the second time: the question, then the load dialog")
        Assert.That(said(0), [Does].Contain("Create New a Chart?"))
    End Sub

    <Test>
    Public Sub NewChartTakesTitleDatesAndWeekendsAndRefusesBadInput()
        Dim p = Parameters()
        Assert.That(Answering(Sub() p.ButtonOK.PerformClick(), DialogResult.OK).Single(), [Does].Contain("Please Enter a Title"))
        Dim said = FillParameters("Plan", monday, monday, False)
        Assert.That(said.Single(), [Does].Contain("End Date cannot be less than Start Date"))
        Assert.That(chart.Schedules, [Is].Empty)
        FillParameters("Plan", monday, monday.AddDays(28), True)
        Dim s = chart.Schedules.Single()
        Assert.That({s.Start, s.End}, [Is].EqualTo({monday, monday.AddDays(28)}))
        Assert.That(s.TimeType, [Is].EqualTo(enumTimeType.Day))
        Assert.That(s.WeekendColor, [Is].EqualTo(Color.LightBlue))
        Assert.That(chart.TitleText, [Is].EqualTo("Plan"))
        Assert.That(chart.WeekendDays.Distinct(), [Is].EquivalentTo({DayOfWeek.Saturday, DayOfWeek.Sunday}))
        Assert.That(form.StateOfForm, [Is].EqualTo(Form1.FormState.NewChart))
        Assert.That(Part(Of GroupBox)(form, "groupBoxBuild").Enabled AndAlso chart.Enabled)
    End Sub

    <Test>
    Public Sub EditChartUpdatesTheScheduleAndRecalculatesWhenWeekendsChange()
        Dim project = BuildTree("Sketch")
        Dim task = project.Items(0).Items(0)
        DrawBar(task, 4, 8)
        Assert.That(DirectCast(project.Items(0).TimeBars(0).Tag, Form1.ResourceSummary).AllResources(0).ResourceDays, [Is].EqualTo(2))
        form.ButtonEditChart.PerformClick()
        Assert.That(Parameters().LabelTitle.Text, [Is].EqualTo("Edit Gantt Chart"))
        Assert.That(Parameters().TextBoxTitle.Text, [Is].EqualTo("Plan"))
        Part(Of CheckBox)(Parameters(), "checkBoxWorkWeekends").Checked = True
        Parameters().DateTimePickerEnd.Value = monday.AddDays(35)
        Parameters().ButtonOK.PerformClick()
        Assert.That(chart.Schedules(0).End, [Is].EqualTo(monday.AddDays(35)))
        Assert.That(chart.Schedules(0).WeekendColor, [Is].EqualTo(Color.LightBlue))
        Assert.That(DirectCast(project.Items(0).TimeBars(0).Tag, Form1.ResourceSummary).AllResources(0).ResourceDays, [Is].EqualTo(4))
        Assert.That(form.StateOfForm, [Is].EqualTo(Form1.FormState.ChartNotSaved))
    End Sub

    <Test>
    Public Sub DropsBuildTheTreeByThePlacementRules()
        NewChart()
        Assert.That(Drop("Phase", Nothing).Single(), [Does].Contain("Phase must belong to a Project"))
        Assert.That(Drop("Task", Nothing).Single(), [Does].Contain("Task must belong to a Phase"))
        Drop("Project", Nothing)
        Rename("Apollo")
        Dim project = chart.Items.Single()
        Assert.That(project.Text, [Is].EqualTo("Apollo"))
        Assert.That(Drop("Task", project).Single(), [Does].Contain("Invalid Drop"))
        Drop("Phase", project)
        Rename("Design")
        Dim phase = project.Items.Single()
        Drop("Task", phase)
        Rename("Sketch")
        Drop("Task", phase.Items(0))
        Rename("Review")
        Drop("Phase", phase.Items(0))
        Rename("Build")
        Assert.That(chart.VisibleRows().Select(Function(r) r.Level & r.Text), [Is].EqualTo({"1Apollo", "2Design", "3Sketch", "3Review", "2Build"}))
        Assert.That(project.MaxTimeBars = 0 AndAlso phase.MaxTimeBars = 0 AndAlso phase.Items(0).MaxTimeBars <> 0)
        Assert.That(form.StateOfForm, [Is].EqualTo(Form1.FormState.ChartNotSaved))
    End Sub

    <Test>
    Public Sub MilestoneDropAddsAnHourLongBorderBarLinkedFromTheLatestBar()
        Dim task = BuildTree("Sketch").Items(0).Items(0)
        Dim early = DrawBar(task, 1, 3)
        Dim late = DrawBar(task, 7, 9)
        Drop("Milestone", task, monday.AddDays(10))
        Dim milestone = task.TimeBars.Last()
        Assert.That(chart.IsMilestone(milestone))
        Assert.That(milestone.End - milestone.Start, [Is].EqualTo(TimeSpan.FromHours(1)))
        Assert.That(milestone.Start, [Is].EqualTo(monday.AddDays(10)))
        Assert.That(chart.Links.LinksTo(late, 0), [Is].SameAs(milestone))
        Assert.That(chart.Links.LinksToCount(early), [Is].EqualTo(0))
        Drop("Milestone", task.Parent, monday.AddDays(12))
        Assert.That(Enumerable.Count(task.Parent.TimeBars, Function(b) chart.IsMilestone(b)), [Is].EqualTo(0), "only task rows take milestones")
    End Sub

    <Test>
    Public Sub MilestoneOnAnEmptyTaskRowIsNotLinkedToItself()
        Dim task = BuildTree("Sketch").Items(0).Items(0)
        Drop("Milestone", task, monday.AddDays(10))
        Dim milestone = task.TimeBars.Single()
        Assert.That(chart.Links.LinksToCount(milestone), [Is].EqualTo(0))
        Drag(chart, X(monday.AddDays(10)) + 1, Y(task), X(monday.AddDays(12)) + 1, Y(task))
        Assert.That(milestone.Start, [Is].EqualTo(monday.AddDays(12)))
    End Sub

    <Test>
    Public Sub DrawnTaskBarIsUnassignedAndSummedIntoPhaseAndProject()
        Dim project = BuildTree("Sketch", "Review")
        Dim phase = project.Items(0)
        Dim bar = DrawBar(phase.Items(0), 4, 8)
        DrawBar(phase.Items(1), 9, 10)
        Assert.That(bar.Cargo, [Is].EqualTo("Unassigned"))
        Assert.That(bar.PercentValue, [Is].EqualTo(0))
        Assert.That(bar.Text, [Is].EqualTo("3/7-3/11" & vbCrLf & "Unassigned"))
        Dim phaseBar = phase.TimeBars.Single()
        Assert.That({phaseBar.Start, phaseBar.End}, [Is].EqualTo({monday.AddDays(4), monday.AddDays(10)}))
        Assert.That(phaseBar.BackColor = Color.Red AndAlso phaseBar.ReadOnly)
        Dim projectBar = project.TimeBars.Single()
        Assert.That(projectBar.BackColor = Color.Blue AndAlso projectBar.ReadOnly)
        Dim days = DirectCast(projectBar.Tag, Form1.ResourceSummary).AllResources.Single()
        Assert.That(days.ResourceName & days.ResourceDays, [Is].EqualTo("Unassigned3"), "Fri and Mon of the first bar, Wed of the second")
    End Sub
End Class
