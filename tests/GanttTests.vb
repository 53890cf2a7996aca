' Drives the Gantt chart editor in Form1 as a user would, through buttons, panels, mouse events,
' key presses and drag-and-drop, and checks the resulting tree, bars, links, resource summaries,
' files and prompts. Open shows a fresh form per test with the first-run path off, and Close marks
' the chart saved so that closing raises no save question. Most tests start from BuildTree, a
' 28-day chart from the Monday holding a project, a phase and tasks, then add bars and milestones
' at day offsets from that Monday. Dialogs are answered through Answering, or through a timer
' where a modal window must be handled from inside.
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
        ' The working directory goes back to the test assembly's folder before each form is built,
        ' since NotesButtonOpensTheInstructions moves it to the temp folder.
        Environment.CurrentDirectory = IO.Path.GetDirectoryName(GetType(GanttTests).Assembly.Location)
        ' Turned off so that startup skips the first-run instructions; only the first-run test
        ' turns it back on.
        dbicScheduleGanttDemo.My.MySettings.Default.FirstTimeRun = False
        ' Startup is answered Yes, which, as the first-run test shows, leads to the parameters
        ' panel for a new chart rather than to the load dialog.
        Answering(Sub()
                      form = Shown(New Form1())
                      chart = Part(Of dbiSchedule)(form, "DbicSchedule1")
                      Paint(chart)
                  End Sub, DialogResult.Yes)
    End Sub

    <TearDown>
    Public Sub Close()
        ' A test may already have closed the form, as the closing and first-run tests do.
        If Not form.IsDisposed Then
            ' Marking the chart saved keeps the unsaved-changes question, which
            ' ClosingWithUnsavedChangesAsksFirst shows, from coming up during teardown.
            form.StateOfForm = Form1.FormState.ChartSaved
            form.Close()
        End If
    End Sub

    Private Function Parameters() As UCScheduleParameters
        ' Single fails the test unless the panel holds exactly one parameters control.
        Return form.PanelGanttParameters.Controls.OfType(Of UCScheduleParameters)().Single()
    End Function

    Private Shared Sub Press(c As Control, method As String, e As EventArgs)
        ' The OnXxx methods are protected, so they are found on Control by reflection; invoking
        ' that MethodInfo still dispatches to an override in the control's own class, so the
        ' control reacts as it would to real input.
        GetType(Control).GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    ''' <summary>Fills the parameters panel as a user types into it, and presses OK.</summary>
    Private Function FillParameters(title As String, start As Date, [end] As Date, workWeekends As Boolean) As List(Of String)
        Dim p = Parameters()
        ' A key press comes before the text, as typing would, so any KeyDown handling of the title
        ' box runs first.
        Press(p.TextBoxTitle, "OnKeyDown", New KeyEventArgs(Keys.A))
        p.TextBoxTitle.Text = title
        p.DateTimePickerStart.Value = start
        p.DateTimePickerEnd.Value = [end]
        Part(Of CheckBox)(p, "checkBoxWorkWeekends").Checked = workWeekends
        ' OK answers the message boxes that a refused entry raises; tests read the returned list
        ' for the refusals they expect.
        Return Answering(Sub() p.ButtonOK.PerformClick(), DialogResult.OK)
    End Function

    Private Sub NewChart(Optional workWeekends As Boolean = False)
        ' A 28-day chart from the Monday, so day offsets 0 to 28 all lie on its timeline; weekends
        ' are not worked unless asked for.
        FillParameters("Plan", monday, monday.AddDays(28), workWeekends)
    End Sub

    ''' <summary>Drops a palette kind on the list at a row (or below the rows), as the icon's drag does.</summary>
    Private Function Drop(kind As String, row As dbiNodeItem, Optional toTimeline As Date? = Nothing) As List(Of String)
        Paint(chart)
        chart.AllowDrop = True
        ' A list drop also leaves the kind in the chart's Tag, while a timeline drop, used for
        ' milestones, leaves Tag as it was.
        If toTimeline Is Nothing Then chart.Tag = kind
        ' Without a row the point is 2 pixels below the top of the slot after the last row, so the
        ' drop lands under the rows: with 3 rows visible that is RowTop(3) + 2. With a row it is 5
        ' pixels inside that row.
        Dim top = If(row Is Nothing, chart.RowTop(chart.VisibleRows().Count) + 2, chart.RowTop(chart.VisibleRows().IndexOf(row)) + 5)
        ' x is 20 in the list area or the date's x on the timeline; DragEventArgs carries screen
        ' coordinates, so the point is converted from the chart's client space.
        Dim p = chart.PointToScreen(New Point(If(toTimeline.HasValue, X(toTimeline.Value), 20), top))
        Dim e As New DragEventArgs(New DataObject(DataFormats.Text, kind), 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.None)
        Return Answering(Sub()
                             ' Enter, then drop, in the order Windows raises them; OK answers any
                             ' refusal message.
                             Press(chart, "OnDragEnter", e)
                             Press(chart, "OnDragDrop", e)
                         End Sub, DialogResult.OK)
    End Function

    ''' <summary>Types a name into the open rename box and presses Enter.</summary>
    Private Sub Rename(text As String)
        ' The rename box opened by the last drop or list menu must be the chart's only TextBox.
        Dim box = chart.Controls.OfType(Of TextBox)().Single()
        box.Text = text
        ' Enter commits the typed name.
        Press(box, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    Private Function X(day As Date) As Integer
        ' The first visible schedule and its index are what TimeToX needs to place a date.
        Dim placed = chart.VisibleSchedules()(0)
        Return chart.TimeToX(placed.Key, placed.Value, day)
    End Function

    Private Function Y(row As dbiNodeItem) As Integer
        ' Painting first brings row positions up to date after rows were added or removed.
        Paint(chart)
        Return chart.RowTop(chart.VisibleRows().IndexOf(row)) + chart.RowHeight \ 2
    End Function

    ''' <summary>A project with one phase holding the given tasks.</summary>
    Private Function BuildTree(ParamArray tasks() As String) As dbiNodeItem
        ' Every drop goes below the rows: the project, then the phase under it, then each task
        ' under that phase, each renamed as it is made. The result is the project, with the tasks
        ' at Items(0).Items(i).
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
        ' Drags across the middle of the task row from one day offset to the other; for example 1
        ' and 3 give a bar from the 4th to the 6th. LastOrDefault gives Nothing when no bar was
        ' drawn, which the EditMode None test checks.
        Drag(chart, X(monday.AddDays(fromDay)), Y(task), X(monday.AddDays(toDay)), Y(task))
        Return task.TimeBars.LastOrDefault()
    End Function

    <Test>
    Public Sub FirstRunShowsTheInstructionsOnceThenAsksForANewChart()
        ' The form from Open is closed so that RunProgram can start the program itself; with
        ' FirstTimeRun on, the instructions get OK and the new-chart question gets Yes.
        form.Close()
        dbicScheduleGanttDemo.My.MySettings.Default.FirstTimeRun = True
        Dim said As List(Of String) = Nothing
        RunProgram(GetType(Form1), Sub(f)
                                       form = DirectCast(f, Form1)
                                       Assert.That(form.PanelInfo.Visible, [Is].False)
                                       Assert.That(Parameters().LabelTitle.Text, [Is].EqualTo("New Gantt Chart"))
                                   End Sub, DialogResult.OK, DialogResult.Yes)
        Assert.That(dbicScheduleGanttDemo.My.MySettings.Default.FirstTimeRun, [Is].False)
        said = RunProgram(GetType(Form1), Sub(f)
                                              form = DirectCast(f, Form1)
                                              ' The panel is checked only once TimerClearLoad has
                                              ' stopped, or after WaitFor's five seconds.
                                              WaitFor(Function() Not form.TimerClearLoad.Enabled)
                                              Assert.That(Parameters().LabelTitle.Text, [Is].EqualTo("New Gantt Chart"), "Cancel in the load dialog falls back to a new chart")
                                              Assert.That(form.PanelGanttParameters.Controls.Count = 1 AndAlso form.PanelGanttParameters.Visible)
                                          End Sub, DialogResult.No, DialogResult.Cancel)
        Assert.That(said.Count, [Is].EqualTo(2), "no instructions the second time: the question, then the load dialog")
        Assert.That(said(0), [Does].Contain("Create New a Chart?"))
    End Sub

    <Test>
    Public Sub NewChartTakesTitleDatesAndWeekendsAndRefusesBadInput()
        Dim p = Parameters()
        ' An empty title is refused first; equal start and end dates are refused as well, and
        ' neither refusal adds a schedule.
        Assert.That(Answering(Sub() p.ButtonOK.PerformClick(), DialogResult.OK).Single(), [Does].Contain("Please Enter a Title"))
        Dim said = FillParameters("Plan", monday, monday, False)
        Assert.That(said.Single(), [Does].Contain("End Date cannot be less than Start Date"))
        Assert.That(chart.Schedules, [Is].Empty)
        ' Working weekends shows them in LightBlue on a Day scale; WeekendDays is compared after
        ' Distinct, so repeated entries do not matter.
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
        ' The bar runs from Friday the 7th to Tuesday the 11th. With weekends off its counted days
        ' are Friday and Monday, 2; once weekends are worked Saturday and Sunday join, making 4.
        ' The end day is not counted.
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
        ' A task dropped on a task row joins the same phase after it, and a phase dropped on a
        ' task row becomes a new phase of the project, which gives the order below.
        Drop("Task", phase.Items(0))
        Rename("Review")
        Drop("Phase", phase.Items(0))
        Rename("Build")
        Assert.That(chart.VisibleRows().Select(Function(r) r.Level & r.Text), [Is].EqualTo({"1Apollo", "2Design", "3Sketch", "3Review", "2Build"}))
        Assert.That(chart.VisibleRows().Where(Function(r) r.Selected).Select(Function(r) r.Text), [Is].EqualTo({"Build"}), "one selected row")
        Assert.That(project.MaxTimeBars = 0 AndAlso phase.MaxTimeBars = 0 AndAlso phase.Items(0).MaxTimeBars <> 0)
        Assert.That(form.StateOfForm, [Is].EqualTo(Form1.FormState.ChartNotSaved))
    End Sub

    <Test>
    Public Sub MilestoneDropAddsAnHourLongBorderBarLinkedFromTheLatestBar()
        Dim task = BuildTree("Sketch").Items(0).Items(0)
        ' Bars from Tuesday the 4th to Thursday the 6th and from Monday the 10th to Wednesday the
        ' 12th; the milestone on Thursday the 13th links from the later bar only.
        Dim early = DrawBar(task, 1, 3)
        Dim late = DrawBar(task, 7, 9)
        Drop("Milestone", task, monday.AddDays(10))
        Dim milestone = task.TimeBars.Last()
        Assert.That(chart.IsMilestone(milestone))
        Assert.That(milestone.End - milestone.Start, [Is].EqualTo(TimeSpan.FromHours(1)))
        Assert.That(milestone.Start, [Is].EqualTo(monday.AddDays(10)))
        Assert.That(chart.Links.LinksTo(late, 0), [Is].SameAs(milestone))
        Assert.That(chart.Links.LinksToCount(early), [Is].EqualTo(0))
        Assert.That(Paint(chart).GetPixel(X(monday.AddDays(10)) + 1, Y(task)).ToArgb(), [Is].EqualTo(Color.Black.ToArgb()), "a black mark on the white row")
        Drop("Milestone", task.Parent, monday.AddDays(12))
        Assert.That(Enumerable.Count(task.Parent.TimeBars, Function(b) chart.IsMilestone(b)), [Is].EqualTo(0), "only task rows take milestones")
    End Sub

    <Test>
    Public Sub MilestoneOnAnEmptyTaskRowIsNotLinkedToItself()
        Dim task = BuildTree("Sketch").Items(0).Items(0)
        ' With no bar yet on the row there is nothing to link from, so the milestone has no links;
        ' it can still be dragged, here grabbed one pixel inside and moved two days.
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
        ' The label is the start and end as month/day plus the resource; the second bar, Wednesday
        ' the 12th to Thursday the 13th, adds its Wednesday to the summary.
        Dim bar = DrawBar(phase.Items(0), 4, 8)
        DrawBar(phase.Items(1), 9, 10)
        Assert.That(bar.Cargo, [Is].EqualTo("Unassigned"))
        Assert.That(bar.PercentValue, [Is].EqualTo(0))
        Assert.That(bar.Text, [Is].EqualTo("3/7-3/11" & vbCrLf & "Unassigned"))
        ' The phase bar spans both task bars, from the 7th to the 13th, and like the project bar
        ' is read-only.
        Dim phaseBar = phase.TimeBars.Single()
        Assert.That({phaseBar.Start, phaseBar.End}, [Is].EqualTo({monday.AddDays(4), monday.AddDays(10)}))
        Assert.That(phaseBar.BackColor = Color.Red AndAlso phaseBar.ReadOnly)
        Dim projectBar = project.TimeBars.Single()
        Assert.That(projectBar.BackColor = Color.Blue AndAlso projectBar.ReadOnly)
        Dim days = DirectCast(projectBar.Tag, Form1.ResourceSummary).AllResources.Single()
        Assert.That(days.ResourceName & days.ResourceDays, [Is].EqualTo("Unassigned3"), "Fri and Mon of the first bar, Wed of the second")
    End Sub

    Private Function Summary(row As dbiNodeItem) As String
        Dim rs = DirectCast(row.TimeBars.Single().Tag, Form1.ResourceSummary)
        Return String.Join(", ", rs.AllResources.Select(Function(r) r.ResourceName & " " & r.ResourceDays))
    End Function

    Private Shared Function Days(bar As dbiTimeBarItem) As String
        Return bar.Start.ToString("dd") & "-" & bar.End.ToString("dd")
    End Function

    <Test>
    Public Sub MovingATaskBarMovesItsWholeLinkChainAndResumsThePhase()
        Dim task = BuildTree("Sketch").Items(0).Items(0)
        ' The bar covers the 4th to the 6th and the milestones the 7th and the 9th. As the move
        ' shows, they form one chain: the bar, the first milestone, then the second.
        Dim bar = DrawBar(task, 1, 3)
        Drop("Milestone", task, monday.AddDays(4))
        Drop("Milestone", task, monday.AddDays(6))
        ' Grabbing the middle and moving two days shifts all three by 2 days to 06-08, 09-09 and
        ' 11-11, while the phase and project summaries follow the bar alone and not the
        ' milestones.
        Drag(chart, X(monday.AddDays(2)), Y(task), X(monday.AddDays(4)), Y(task))
        Assert.That(task.TimeBars.Select(Function(b) Days(b)), [Is].EqualTo({"06-08", "09-09", "11-11"}))
        Assert.That(task.TimeBars(2).Text, [Does].EndWith(monday.AddDays(8).ToShortDateString()), "a moved milestone is relabelled")
        Assert.That(Days(task.Parent.TimeBars.Single()), [Is].EqualTo("06-08"))
        Assert.That(Days(chart.Items(0).TimeBars.Single()), [Is].EqualTo("06-08"))
    End Sub

    <Test>
    Public Sub SizingABarsEndMovesTheChainByTheChange()
        Dim task = BuildTree("Sketch").Items(0).Items(0)
        DrawBar(task, 1, 3)
        Drop("Milestone", task, monday.AddDays(4))
        ' X(day 3) - 1 grabs the end of the 4th-to-6th bar; ending it on the 8th adds two days,
        ' and the linked milestone moves from the 7th to the 9th.
        Drag(chart, X(monday.AddDays(3)) - 1, Y(task), X(monday.AddDays(5)), Y(task))
        Assert.That(task.TimeBars.Select(Function(b) Days(b)), [Is].EqualTo({"04-08", "09-09"}))
        Assert.That(task.TimeBars(1).Text, [Does].EndWith(monday.AddDays(6).ToShortDateString()), "a moved milestone is relabelled")
        ' X(day 1) + 1 grabs the start instead; moving it one day shortens the bar and leaves the
        ' milestone where it is.
        Drag(chart, X(monday.AddDays(1)) + 1, Y(task), X(monday.AddDays(2)), Y(task))
        Assert.That(task.TimeBars.Select(Function(b) Days(b)), [Is].EqualTo({"05-08", "09-09"}), "moving the start alone moves nothing else")
    End Sub

    <Test>
    Public Sub DeletingABarRebuildsThePhaseSummary()
        Dim phase = BuildTree("Sketch", "Review").Items(0)
        DrawBar(phase.Items(0), 1, 3)
        DrawBar(phase.Items(1), 7, 9)
        Assert.That(Days(phase.TimeBars.Single()), [Is].EqualTo("04-12"))
        ' A left click on the second bar picks it for the Delete key, after which the phase
        ' shrinks to the first bar's 4th to 6th.
        Mouse(chart, "MouseDown", X(monday.AddDays(8)), Y(phase.Items(1)))
        Mouse(chart, "MouseUp", X(monday.AddDays(8)), Y(phase.Items(1)))
        Press(chart, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Assert.That(phase.Items(1).TimeBars, [Is].Empty)
        Assert.That(Days(phase.TimeBars.Single()), [Is].EqualTo("04-06"))
        Assert.That(form.StateOfForm, [Is].EqualTo(Form1.FormState.ChartNotSaved))
    End Sub

    Private Sub AddResource(name As String)
        form.ButtonAddResource.PerformClick()
        form.TextBoxResourceName.Text = name
        form.ButtonSaveResource.PerformClick()
    End Sub

    <Test>
    Public Sub RightClickMenuAssignsAResourceOrAPercent()
        Dim phase = BuildTree("Sketch").Items(0)
        Dim bar = DrawBar(phase.Items(0), 1, 3)
        ' Ann is added through the resources panel so that the menu lists her.
        form.ButtonResources.PerformClick()
        AddResource("Ann")
        form.ButtonCloseResources.PerformClick()
        ' Right-clicking the bar opens the context menu, whose items assign a resource and a
        ' percent to that bar.
        Mouse(chart, "MouseDown", X(monday.AddDays(2)), Y(phase.Items(0)), MouseButtons.Right)
        Mouse(chart, "MouseUp", X(monday.AddDays(2)), Y(phase.Items(0)), MouseButtons.Right)
        Assert.That(form.ContextMenuStripToolbars.Visible)
        form.ResourcesToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Ann").PerformClick()
        form.CompleteToolStripMenuItemStatus50.PerformClick()
        form.ContextMenuStripToolbars.Close()
        Assert.That({bar.Cargo, bar.PercentValue}, [Is].EqualTo(New Object() {"Ann", 50}))
        Assert.That(bar.Text, [Does].EndWith(vbCrLf & "Ann"))
        ' The 4th-to-6th bar counts Tuesday and Wednesday, so Ann gets 2 days in both the phase
        ' and the project.
        Assert.That(Summary(phase), [Is].EqualTo("Ann 2"))
        Assert.That(Summary(phase.Parent), [Is].EqualTo("Ann 2"))
    End Sub

    <Test>
    Public Sub HoverTextsListResourcesDatesAndMilestones()
        Dim phase = BuildTree("Sketch").Items(0)
        DrawBar(phase.Items(0), 1, 3)
        DrawBar(phase.Items(0), 4, 5)
        Drop("Milestone", phase.Items(0), monday.AddDays(8))
        Dim tips As New List(Of String)
        ' BeforeToolTips texts are collected in hover order.
        AddHandler chart.BeforeToolTips, Sub(sender, e) tips.Add(e.Text)
        ' Hovers one pixel right of days 2, 2, 4 and 8, first over the phase row and then over the
        ' task row: the phase bar, the first task bar, the one-day bar and the milestone.
        For Each point In {(phase, 2), (phase.Items(0), 2), (phase.Items(0), 4), (phase.Items(0), 8)}
            Mouse(chart, "MouseMove", X(monday.AddDays(point.Item2)) + 1, Y(point.Item1), MouseButtons.None)
        Next
        Dim day = Function(n As Integer) monday.AddDays(n).ToShortDateString()
        ' The phase total is 3 days: Tuesday and Wednesday from the 4th-to-6th bar plus Friday
        ' from the 7th-to-8th bar. A one-day bar shows only its start date.
        Assert.That(tips, [Is].EqualTo({"Unassigned ... 3 Days" & vbCrLf,
                                        day(1) & " to " & day(3) & vbCrLf & "Assigned To: Unassigned" & vbCrLf & "0% complete",
                                        day(4) & vbCrLf & "Assigned To: Unassigned" & vbCrLf & "0% complete",
                                        "Milestone ... " & day(8)}))
        Assert.That(chart.EditMode, [Is].EqualTo(enumEditMode.Normal), "a task row hovered after the phase row")
        Assert.That(DrawBar(phase.Items(0), 10, 12), [Is].Not.Null)
    End Sub

    <Test>
    Public Sub ListMenuRenamesAndDeletesRows()
        Dim project = BuildTree("Sketch", "Review")
        Dim phase = project.Items(0)
        DrawBar(phase.Items(0), 1, 3)
        DrawBar(phase.Items(1), 7, 9)
        ' x = 20 is in the list area, so the right click picks the row for the list menu.
        Mouse(chart, "MouseDown", 20, Y(phase.Items(0)), MouseButtons.Right)
        form.EditListItem.PerformClick()
        Rename("Drafts")
        Assert.That(phase.Items(0).Text, [Is].EqualTo("Drafts"))
        Mouse(chart, "MouseDown", 20, Y(phase.Items(1)), MouseButtons.Right)
        form.DeleteListItem.PerformClick()
        ' A second Delete finds nothing picked and leaves Drafts alone.
        form.DeleteListItem.PerformClick()
        Assert.That(phase.Items.Select(Function(t) t.Text), [Is].EqualTo({"Drafts"}))
        ' A hover followed by a right click below the rows leaves no row picked, so this Delete
        ' removes nothing.
        Mouse(chart, "MouseMove", X(monday.AddDays(2)), Y(phase.Items(0)), MouseButtons.None)
        Mouse(chart, "MouseDown", 20, chart.RowTop(chart.VisibleRows().Count) + 2, MouseButtons.Right)
        form.DeleteListItem.PerformClick()
        Assert.That(chart.VisibleRows().Count, [Is].EqualTo(3), "Delete with no row chosen deletes nothing")
        Assert.That(Days(phase.TimeBars.Single()), [Is].EqualTo("04-06"))
        ' Deleting the project takes its phase and tasks with it.
        Mouse(chart, "MouseDown", 20, Y(project), MouseButtons.Right)
        form.DeleteListItem.PerformClick()
        Assert.That(chart.Items, [Is].Empty)
    End Sub

    <Test>
    Public Sub RightClickOnAnEmptyTaskRowShowsTheToolbarThatSetsTheEditMode()
        Dim phase = BuildTree("Sketch").Items(0)
        ' Hovering a phase row sets EditMode None, in which a drag draws no bar.
        Mouse(chart, "MouseMove", X(monday.AddDays(2)), Y(phase), MouseButtons.None)
        Assert.That(chart.EditMode, [Is].EqualTo(enumEditMode.None))
        Assert.That(DrawBar(phase.Items(0), 1, 3), [Is].Null, "no drawing in EditMode None")
        Mouse(chart, "MouseDown", X(monday.AddDays(2)), Y(phase), MouseButtons.Right)
        Assert.That(chart.Toolbar, [Is].Null, "not on a phase row")
        ' Only a right click on a task row gives the chart a toolbar.
        Mouse(chart, "MouseDown", X(monday.AddDays(2)), Y(phase.Items(0)), MouseButtons.Right)
        chart.Toolbar.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text.EndsWith("Normal")).PerformClick()
        Assert.That(chart.EditMode, [Is].EqualTo(enumEditMode.Normal))
        Assert.That(DrawBar(phase.Items(0), 1, 3), [Is].Not.Null)
    End Sub

    <Test>
    Public Sub PropertyGridButtonShowsAndHidesAGridOnTheChart()
        Dim width = chart.Width
        ' The first click shows the info panel, with a PropertyGrid on the chart, and narrows the
        ' chart by the panel's width; the second click undoes both.
        form.ButtonHideShowPI.PerformClick()
        Dim grid = form.PanelInfo.Controls.OfType(Of PropertyGrid)().Single()
        Assert.That(form.PanelInfo.Visible AndAlso grid.SelectedObject Is chart)
        Assert.That(chart.Width, [Is].EqualTo(width - form.PanelInfo.Width))
        form.ButtonHideShowPI.PerformClick()
        Assert.That(form.PanelInfo.Visible, [Is].False)
        Assert.That(chart.Width, [Is].EqualTo(width))
    End Sub

    <Test>
    Public Sub ResourcesPanelChecksNamesAndDeletingOneUnassignsItsBars()
        Dim phase = BuildTree("Sketch").Items(0)
        Dim bar = DrawBar(phase.Items(0), 1, 3)
        ' The chart is marked saved first, so the final assertion shows that resource changes mark
        ' it unsaved again.
        form.StateOfForm = Form1.FormState.ChartSaved
        form.ButtonResources.PerformClick()
        AddResource("Bob")
        AddResource("Ann")
        ' The list is kept sorted, with Unassigned among the names.
        Assert.That(form.ListBoxResources.Items.Cast(Of String)(), [Is].EqualTo({"Ann", "Bob", "Unassigned"}))
        ' Duplicates are caught without regard to case, and this includes Unassigned.
        For Each refused In {"ann", "UNASSIGNED"}
            Assert.That(Answering(Sub() AddResource(refused), DialogResult.OK).Single(), [Does].Contain("Resource already in list."))
        Next
        ' A one-letter name is not added: Save stays enabled and the list keeps three names.
        AddResource("A")
        Assert.That(form.ButtonSaveResource.Enabled AndAlso form.ListBoxResources.Items.Count = 3, "one letter is not taken")
        form.ButtonCancelAddResource.PerformClick()
        Assert.That(form.ButtonAddResource.Enabled AndAlso Not form.TextBoxResourceName.Enabled)
        bar.Cargo = "Bob"
        Drop("Milestone", phase.Items(0), monday.AddDays(4))
        form.ListBoxResources.SelectedItem = "Bob"
        ' Deleting Bob with Yes removes him and hands his bar back to Unassigned, whose phase
        ' summary then counts the bar's Tuesday and Wednesday.
        Answering(Sub() form.ButtonDeleteResource.PerformClick(), DialogResult.Yes)
        Assert.That(form.ListBoxResources.Items.Cast(Of String)(), [Is].EqualTo({"Ann", "Unassigned"}))
        Assert.That(bar.Cargo, [Is].EqualTo("Unassigned"))
        Assert.That(Summary(phase), [Is].EqualTo("Unassigned 2"))
        form.ButtonCloseResources.PerformClick()
        Assert.That(form.StateOfForm, [Is].EqualTo(Form1.FormState.ChartNotSaved))
    End Sub

    ''' <summary>Waits, with the form's timers running, until the condition holds.</summary>
    Private Shared Sub WaitFor(condition As Func(Of Boolean))
        ' Pumps messages every 20 ms so that timers tick, for at most five seconds; on timeout it
        ' returns quietly and the next assertion reports the failure.
        Dim until = Date.Now.AddSeconds(5)
        While Not condition() AndAlso Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    <Test>
    Public Sub SavedChartLoadsBackAsItWas()
        Dim project = BuildTree("Sketch", "Review")
        Dim phase = project.Items(0)
        Dim bar = DrawBar(phase.Items(0), 1, 3)
        DrawBar(phase.Items(1), 7, 9)
        Drop("Milestone", phase.Items(0), monday.AddDays(4))
        form.ButtonResources.PerformClick()
        AddResource("Ann")
        form.ButtonCloseResources.PerformClick()
        bar.PercentValue = 30
        ' The Load click opens a modal window. This timer cancels the top visible modal window
        ' once the parameters panel holds a Label, so PerformClick returns with the load
        ' cancelled.
        Dim timer As New Timer With {.Interval = 30}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                   If dialog Is Nothing OrElse Not form.PanelGanttParameters.Controls.OfType(Of Label).Any() Then Return
                                   timer.Stop()
                                   dialog.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        form.ButtonLoadChart.PerformClick()
        timer.Dispose()
        WaitFor(Function() Not form.PanelGanttParameters.Visible)
        Assert.That(chart.VisibleRows().Count = 4 AndAlso chart.Schedules.Count = 1, "the open chart stays when Load is cancelled")
        ' The chart is saved under its title as Plan.xml in the charts folder, with backslashes
        ' turned into forward slashes; the old file is deleted so that Exists proves this save.
        Dim chartFile = IO.Path.Combine(form.ChartsDirectory.Replace("\", "/"), "Plan.xml")
        IO.File.Delete(chartFile)
        ' Both prompts of the save are answered OK, and the last one reports success.
        Dim said = Answering(Sub() form.ButtonSaveChart.PerformClick(), DialogResult.OK, DialogResult.OK)
        Assert.That(said.Last(), [Does].Contain("Chart saved successfully."))
        Assert.That(IO.File.Exists(chartFile) AndAlso IO.File.Exists(chartFile.Replace(".xml", "_Resources.GCR")))
        Assert.That(form.StateOfForm, [Is].EqualTo(Form1.FormState.ChartSaved))
        ' The picture taken before clearing is kept for the pixel comparison at the end.
        Dim saved = Paint(chart)

        ' Clear is confirmed with Yes to both questions, which leaves an empty chart and the
        ' new-chart panel.
        Answering(Sub() form.ButtonClearChart.PerformClick(), DialogResult.Yes, DialogResult.Yes)
        Assert.That(chart.Items, [Is].Empty)
        Assert.That(form.ButtonEditChart.Enabled, [Is].False, "a cleared form has no chart to edit")
        Assert.That(Parameters().LabelTitle.Text, [Is].EqualTo("New Gantt Chart"))
        ' The file name is set beforehand so that the open dialog, answered OK, returns this file.
        form.OpenFileDialogLoadChart.FileName = chartFile
        Answering(Sub() form.ButtonLoadChart.PerformClick(), DialogResult.OK)
        ' The test waits until both resource names are listed before checking anything.
        WaitFor(Function() form.ListBoxResources.Items.Count = 2)
        Assert.That(form.ListBoxResources.Items.Cast(Of String)(), [Is].EqualTo({"Ann", "Unassigned"}))
        Assert.That(chart.TitleText, [Is].EqualTo("Plan"))
        Assert.That(form.WorkWeekends, [Is].False)
        Assert.That({chart.Schedules.Single().Start, chart.Schedules.Single().End}, [Is].EqualTo({monday, monday.AddDays(28)}))
        Assert.That(chart.VisibleRows().Select(Function(r) r.Level & r.Text), [Is].EqualTo({"1Apollo", "2Design", "3Sketch", "3Review"}))
        Dim loaded = chart.Items(0).Items(0).Items(0).TimeBars
        ' The bar keeps its 30 percent and its Cargo; the milestone has no Cargo, which CStr turns
        ' into an empty string.
        Assert.That(loaded.Select(Function(b) Days(b) & " " & b.PercentValue & " " & CStr(b.Cargo)), [Is].EqualTo({"04-06 30 Unassigned", "07-07 0 "}))
        Assert.That(chart.IsMilestone(loaded(1)) AndAlso chart.Links.LinksTo(loaded(0), 0) Is loaded(1))
        ' Sketch's Tuesday and Wednesday plus Review's Monday and Tuesday (10th to 12th) make 4.
        Assert.That(Summary(chart.Items(0).Items(0)), [Is].EqualTo("Unassigned 4"))
        Assert.That(form.StateOfForm, [Is].EqualTo(Form1.FormState.ChartSaved))
        Dim loadedPicture = Paint(chart)
        ' Counts differing pixels over the whole image, reading index i as column i Mod width and
        ' row i \ width.
        Assert.That(Enumerable.Range(0, saved.Width * saved.Height).Count(Function(i) saved.GetPixel(i Mod saved.Width, i \ saved.Width) <> loadedPicture.GetPixel(i Mod saved.Width, i \ saved.Width)), [Is].EqualTo(0), "pixels changed by Save and Load")
    End Sub

    <Test>
    Public Sub ChartUnderAnUpperCaseExtensionSavesAndLoadsWithoutItsResourcesFile()
        DrawBar(BuildTree("Sketch").Items(0).Items(0), 1, 3)
        form.ButtonResources.PerformClick()
        AddResource("Ann")
        form.ButtonCloseResources.PerformClick()
        ' The extension is an upper-case .XML. The resources name comes from a case-sensitive
        ' Replace, so it becomes Upper_Resources.GCR beside the chart.
        Dim chartFile = IO.Path.Combine(form.ChartsDirectory.Replace("\", "/"), "Upper.XML")
        Dim resourcesFile = chartFile.Replace(".XML", "_Resources.GCR")
        ' Setting CurrentChartFile lets Save write to this path.
        form.CurrentChartFile = chartFile
        Answering(Sub() form.ButtonSaveChart.PerformClick(), DialogResult.OK, DialogResult.OK)
        Assert.That(IO.File.Exists(chartFile) AndAlso IO.File.Exists(resourcesFile))
        IO.File.Delete(resourcesFile)
        Answering(Sub() form.ButtonClearChart.PerformClick(), DialogResult.Yes, DialogResult.No)
        form.OpenFileDialogLoadChart.FileName = chartFile
        Dim said = Answering(Sub()
                                 form.ButtonLoadChart.PerformClick()
                                 ' The test waits until both timers have stopped; the two OKs
                                 ' answer the load dialog and the message that names the missing
                                 ' file.
                                 WaitFor(Function() Not form.TimerClearLoad.Enabled AndAlso Not form.TimerLoadResources.Enabled)
                             End Sub, DialogResult.OK, DialogResult.OK)
        Assert.That(said.Last(), [Does].Contain("Upper_Resources.GCR"), "the missing file is named")
        ' The chart still loads all three rows, and the resources fall back to Unassigned alone.
        Assert.That(chart.VisibleRows().Count, [Is].EqualTo(3))
        Assert.That(form.ListBoxResources.Items.Cast(Of String)(), [Is].EqualTo({"Unassigned"}))
    End Sub

    <Test>
    Public Sub PrintShowsAPreviewHeadedByTheTitle()
        BuildTree("Sketch")
        Dim pages = 0
        Dim failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 30}
        ' Waits for the modal window that Print opens; anything other than a print preview is
        ' recorded as a failure and cancelled, so the click can return.
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                   If dialog Is Nothing Then Return
                                   Dim preview = TryCast(dialog, PrintPreviewDialog)
                                   If preview Is Nothing Then
                                       failure = New Exception("unexpected window " & dialog.Text)
                                       dialog.DialogResult = DialogResult.Cancel
                                       Return
                                   End If
                                   timer.Stop()
                                   ' Regenerating the preview prints the pages into it, so each
                                   ' PrintPage raised counts one page; any exception is kept for
                                   ' the assertion after the click.
                                   AddHandler preview.Document.PrintPage, Sub(sender, e) pages += 1
                                   Try
                                       preview.PrintPreviewControl.InvalidatePreview()
                                       Application.DoEvents()
                                   Catch ex As Exception
                                       failure = If(failure, ex)
                                   End Try
                                   preview.DialogResult = DialogResult.Cancel
                               End Sub
        timer.Start()
        form.ButtonPrintChart.PerformClick()
        timer.Dispose()
        Assert.That(failure, [Is].Null)
        Assert.That(pages, [Is].GreaterThan(0))
        Assert.That(chart.PrintTitle, [Is].EqualTo("Plan"))
        Assert.That(chart.PrintSubTitle, [Does].StartWith("Printed: " & Date.Today.ToShortDateString()))
        ' The time is either the current minute or the one before, in case a minute boundary
        ' passes while the preview runs.
        Assert.That(chart.PrintSubTitle, [Does].EndWith(Date.Now.ToShortTimeString()).Or.EndWith(Date.Now.AddMinutes(-1).ToShortTimeString()))
    End Sub

    <Test>
    Public Sub NotesButtonOpensTheInstructions()
        Dim text As String = Nothing
        Dim timer As New Timer With {.Interval = 30}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.OfType(Of AppInstructions)().FirstOrDefault(Function(f) f.Modal)
                                   If dialog Is Nothing Then Return
                                   timer.Stop()
                                   text = dialog.UcAppInstructions1.RichTextBoxNotes.Text
                                   dialog.DialogResult = DialogResult.OK
                               End Sub
        timer.Start()
        ' The instructions are opened with the temp folder as the working directory; Open resets
        ' it before the next test.
        Environment.CurrentDirectory = IO.Path.GetTempPath()
        form.ButtonNotes.PerformClick()
        timer.Dispose()
        Assert.That(text, [Does].Contain("Gantt Chart Demo"))
    End Sub

    <Test>
    Public Sub ClosingWithUnsavedChangesAsksFirst()
        BuildTree("Sketch")
        ' Cancel keeps the form open, and only No lets it close.
        Assert.That(Answering(Sub() form.Close(), DialogResult.Cancel).Single(), [Does].Contain("Save current Gantt Chart?"))
        Assert.That(form.IsDisposed, [Is].False)
        Dim said = Answering(Sub() form.Close(), DialogResult.Yes, DialogResult.Cancel)
        Assert.That(said.Count = 2 AndAlso Not form.IsDisposed, "Yes opens the save dialog, whose Cancel keeps the window")
        Answering(Sub() form.Close(), DialogResult.No)
        Assert.That(form.IsDisposed)
    End Sub
End Class
