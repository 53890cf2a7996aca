Imports System.IO
Imports System.Xml.Serialization
Imports Dbi.WinControl.Schedule

''' <summary>
''' Drives the Gantt editor built on DbicSchedule1, whose tree holds projects at level 1, phases at
''' level 2 and tasks at level 3; users draw time bars only on task rows. Every bar edit rebuilds
''' the owning phase's summary bar through SumPhase, which then calls SumProject, so phase and
''' project bars and their ResourceSummary tags always come from the task bars. Bars joined in
''' DbicSchedule1.Links form chains, and MoveOtherTimeBars and MoveOtherTimeBarsFromSizing shift
''' each chain as one. StateOfForm is the shared mode: handlers set it and then call SetFormState to
''' enable the matching controls. A chart is saved as XML beside a _Resources.GCR file that holds
''' the resource names feeding the list box and the bar context menu.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' DbiSchedule1_NodeClick sets these together with SelectedItem, so after a click at most one
    ''' of the three Selected* fields is non-null, and it matches the clicked node's level.
    ''' </summary>
    Public SelectedPhase As dbiScheduleItem = Nothing
    Public SelectedTask As dbiScheduleItem = Nothing
    Public SelectedProject As dbiScheduleItem = Nothing
    ''' <summary>
    ''' Holds the clicked node at any level; DeleteListItem_Click branches on its Level and
    ''' EditListItem_Click opens its cell.
    ''' </summary>
    Public SelectedItem As dbiScheduleItem
    Public MyResources As New List(Of String)
    Public StartLocation As String = My.Application.Info.DirectoryPath
    ''' <summary>
    ''' Form1_Load sets this to the Charts folder beside the executable, and both file dialogs open
    ''' there.
    ''' </summary>
    Public ChartsDirectory As String
    Public DragModeEnabled As Boolean
    Public BarOver As dbiTimeBarItem = Nothing
    Public OverList As Boolean = False
    Public MilestoneStyle As New dbiTimeBarStyle
    ''' <summary>
    ''' DbiSchedule1_TimeBarClick captures the bar and row on a right-click; the resource and status
    ''' menu handlers act on them later, after the menu closes.
    ''' </summary>
    Public TimeBar4ContextMenu As dbiTimeBarItem = Nothing
    Public Item4ContextMenu As dbiScheduleItem = Nothing
    ''' <summary>
    ''' Full path of the chart XML; the resources file path is made from it by replacing the .xml
    ''' ending with _Resources.GCR.
    ''' </summary>
    Public CurrentChartFile As String = Nothing
    Public CurrentResourcesFile As String = Nothing
    ''' <summary>
    ''' Resource names for the open chart. SetFormState creates the list with one Unassigned entry
    ''' for a new chart, and ButtonSaveResource_Click keeps Unassigned as the last entry.
    ''' </summary>
    Public GanntChartResources As ChartResources
    ''' <summary>
    ''' StateOfFormHold keeps the mode that was active when the resources panel opened, so
    ''' ButtonCloseResources_Click can restore it.
    ''' </summary>
    Public StateOfForm As FormState
    Public StateOfFormHold As FormState
    ''' <summary>
    ''' Set when a resource is added or deleted; closing the panel then marks the chart unsaved.
    ''' </summary>
    Public ResourcesChanged As Boolean = False
    ''' <summary>
    ''' A left click on a task bar sets this and stores the bar's start in DatetimeHold;
    ''' DbiSchedule1_AfterTimeBarMoved then shifts linked bars by the distance from that start.
    ''' </summary>
    Public BoolAutoAdjust As Boolean
    Public DatetimeHold As Date
    ''' <summary>
    ''' End of a bar before a resize; DbiSchedule1_AfterTimeBarSized compares against it to find how
    ''' far the end moved.
    ''' </summary>
    Public TimeBarBeforeSizeEnd As Date = Nothing
    ''' <summary>
    ''' LoadChart sets this from the weekend colour of the first schedule; when it is true,
    ''' CountWeekendDays returns 0, so weekends count as working days.
    ''' </summary>
    Public WorkWeekends As Boolean
    Public WorkWeekendsColor As Color = Color.LightBlue
    Public DoNotWorkWeekendsColor As Color = Color.LightGray

    ''' <summary>
    ''' SetFormState maps these modes to enabled controls.
    ''' </summary>
    Public Enum FormState
        NoChart
        ChartNotSaved
        ChartSaved
        NewChart
        Resources
    End Enum
    Public Enum SchedItemType
        Product
        Phase
        Task
    End Enum
    ''' <summary>
    ''' Wraps the resource names for XML; only the List(Of String) is serialized, so the file holds
    ''' a plain array of strings.
    ''' </summary>
    Public Class ChartResources

        Public Property Resources As List(Of String) = New List(Of String)
        ''' <summary>
        ''' File.Create truncates any existing file. A serialization error is shown in a message box
        ''' and not rethrown.
        ''' </summary>
        Public Sub CRWriteXML(ByVal Filename2Write As String)
            Dim writer As XmlSerializer = New XmlSerializer(GetType(List(Of String)))
            Using outfile As FileStream = File.Create(Filename2Write)
                Try
                    writer.Serialize(outfile, Me.Resources)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End Using
        End Sub
        ''' <summary>
        ''' Replaces Resources with the file contents. There is no handler here, so read or parse
        ''' errors go to the caller.
        ''' </summary>
        Public Sub CRReadXML(ByVal Filename2Read As String)
            Dim reader As XmlSerializer = New XmlSerializer(GetType(List(Of String)))
            Using infile As FileStream = File.OpenRead(Filename2Read)
                Me.Resources = CType(reader.Deserialize(infile), List(Of String))
            End Using
        End Sub
    End Class
    ''' <summary>
    ''' One resource's name and its total of working days, added up by ResourceSummary.
    ''' </summary>
    Public Class Resource_Sum
        Private _ResourceName As String
        Property ResourceName As String
            Get
                Return _ResourceName
            End Get
            Set(value As String)
                _ResourceName = value
            End Set
        End Property
        Private _ResourceDays As Integer
        Property ResourceDays As Integer
            Get
                Return _ResourceDays
            End Get
            Set(value As Integer)
                _ResourceDays = value
            End Set
        End Property
        Sub ResourceSum(ByVal RName As String)
            _ResourceName = RName
            _ResourceDays = 0
        End Sub

    End Class
    ''' <summary>
    ''' Per-row totals stored in the Tag of each phase and project summary bar;
    ''' DbiSchedule1_BeforeToolTips lists them as "name ... days" lines.
    ''' </summary>
    Public Class ResourceSummary

        Private _AllResources = New ObjectModel.Collection(Of Resource_Sum)
        Property AllResources As ObjectModel.Collection(Of Resource_Sum)
            Get
                Return _AllResources
            End Get
            Set(value As ObjectModel.Collection(Of Resource_Sum))
                _AllResources = value
            End Set
        End Property

        ''' <summary>
        ''' Adds Days2Add to the entry whose name matches exactly (case-sensitive) and creates the
        ''' entry the first time a name appears; empty or all-blank names are skipped. Example:
        ''' calls with (Ann, 3) and then (Ann, 2) leave one Ann entry with 5 days.
        ''' </summary>
        Sub Add2AllResources(ByVal ResourceName2Update As String, ByVal Days2Add As Integer)
            If ResourceName2Update.Trim.Length > 0 Then
                Dim RS As Resource_Sum = Nothing
                ' Entries are created below only when no match exists, so this loop finds at most
                ' one entry per name.
                For Each rx As Resource_Sum In _AllResources
                    If rx.ResourceName = ResourceName2Update Then
                        RS = rx
                    End If
                Next
                If RS Is Nothing Then
                    RS = New Resource_Sum
                    RS.ResourceName = ResourceName2Update
                    RS.ResourceDays = Days2Add
                    _AllResources.Add(RS)
                Else
                    RS.ResourceDays += Days2Add
                End If


            End If
        End Sub
    End Class

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        ChartsDirectory = My.Application.Info.DirectoryPath & "\Charts"

        ' The Charts folder sits under the executable's folder and is created if missing, so both
        ' dialogs can open there.
        If (Not System.IO.Directory.Exists(ChartsDirectory)) Then
            System.IO.Directory.CreateDirectory(ChartsDirectory)
        End If

        OpenFileDialogLoadChart.InitialDirectory = ChartsDirectory
        SaveFileDialogChart.InitialDirectory = ChartsDirectory

        ' The instructions dialog shows on each start until this setting is set to False and
        ' saved.
        If My.Settings.FirstTimeRun = True Then
            Dim newInstructions As New AppInstructions
            newInstructions.ShowDialog()
            My.Settings.FirstTimeRun = False
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Only an unsaved chart prompts. Yes shows the save dialog, whose FileOk handler writes the
    ''' files. Cancelling that dialog, or choosing Cancel, keeps the form open.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If StateOfForm = FormState.ChartNotSaved Then
            Dim dr As DialogResult = MessageBox.Show(Me, "Save current Gantt Chart?", "Unsaved Changes", MessageBoxButtons.YesNoCancel)
            Select Case dr
                Case DialogResult.Yes
                    If CurrentChartFile = Nothing Then
                        SaveFileDialogChart.FileName = DbicSchedule1.TitleText & ".xml"
                    Else
                        SaveFileDialogChart.FileName = CurrentChartFile
                    End If
                    Dim sdr As DialogResult = SaveFileDialogChart.ShowDialog()
                    If sdr = DialogResult.OK Then
                        ' save file logic handles write
                    Else
                        e.Cancel = True
                        Exit Sub

                    End If
                Case DialogResult.No
                    ' don't save - just close
                Case DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Each palette icon stores its kind in DbicSchedule1.Tag before the drag starts, because
    ''' DbiSchedule1_ListDrop chooses what to create from Tag, not from the drag data.
    ''' </summary>
    Private Sub PictureBoxProject_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBoxProject.MouseDown
        DbicSchedule1.AllowDrop = True
        DbicSchedule1.Tag = "Project"
        DoDragDrop(New DataObject(DataFormats.Text, "Project"), DragDropEffects.All)
    End Sub

    Private Sub PictureBoxPhase_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBoxPhase.MouseDown
        DbicSchedule1.AllowDrop = True
        DbicSchedule1.Tag = "Phase"
        DoDragDrop(New DataObject(DataFormats.Text, "Phase"), DragDropEffects.All)
    End Sub
    Private Sub PictureBoxTask_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBoxTask.MouseDown
        DbicSchedule1.AllowDrop = True
        DbicSchedule1.Tag = "Task"
        DoDragDrop(New DataObject(DataFormats.Text, "Task"), DragDropEffects.All)
    End Sub
    ''' <summary>
    ''' Milestones leave Tag as it is; DbiSchedule1_BeforeTimeBarDrop handles them and reads the
    ''' drag text instead.
    ''' </summary>
    Private Sub PictureBoxMilestone_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBoxMilestone.MouseDown
        DbicSchedule1.AllowDrop = True
        DoDragDrop(New DataObject(DataFormats.Text, "Milestone"), DragDropEffects.All)

    End Sub
    ''' <summary>
    ''' Runs when the control first paints. It hides the property panel by clicking its toggle
    ''' button, removes the designer's schedule object, registers a milestone time bar style, then
    ''' asks whether to start a new chart or load one.
    ''' </summary>
    Private Sub DbiSchedule1_FirstDraw(sender As Object, e As FirstDrawEventArgs) Handles DbicSchedule1.FirstDraw
        ButtonHideShowPI.PerformClick()
        DbicSchedule1.Schedules.Clear()
        Dim DefaultTimeBarStyle As New dbiTimeBarStyle
        DefaultTimeBarStyle.StartImage = -12
        DefaultTimeBarStyle.BarHeight = 4
        DefaultTimeBarStyle.Milestone = True
        DefaultTimeBarStyle.ForeColor = Color.Black

        DbicSchedule1.TimeBarStyles.Add(DefaultTimeBarStyle)

        Dim CreateNewChart As DialogResult = MessageBox.Show(Me, "Create New a Chart?", "Create New or Edit Existing Gantt Chart", MessageBoxButtons.YesNo)
        ' NoChart is set before the choice so that ButtonLoadChart_Click can fall back to a new
        ' chart if the load dialog is cancelled.
        StateOfForm = FormState.NoChart
        If CreateNewChart = DialogResult.Yes Then
            GetGantt("New")
        Else
            ButtonLoadChart.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Maps tree level to role: 1 is a project, 2 a phase, 3 a task. A right-click also selects the
    ''' node so the list context menu acts on it.
    ''' </summary>
    Private Sub DbiSchedule1_NodeClick(sender As Object, e As Dbi.WinControl.NodeClickEventArgs) Handles DbicSchedule1.NodeClick
        If e.NodeItem IsNot Nothing Then

            If e.Button = MouseButtons.Right Then
                e.NodeItem.Selected = True
            End If
            SelectedItem = Nothing
            SelectedProject = Nothing
            SelectedPhase = Nothing
            SelectedTask = Nothing
            Select Case e.NodeItem.Level
                Case 1
                    SelectedProject = e.NodeItem
                    SelectedItem = SelectedProject
                Case 2
                    SelectedPhase = e.NodeItem
                    SelectedItem = SelectedPhase
                Case 3
                    SelectedTask = e.NodeItem
                    SelectedItem = SelectedTask
            End Select
        End If
    End Sub
    Private Sub DbiSchedule1_ListMouseOver(sender As Object, e As Dbi.WinControl.ListMouseOverEventArgs) Handles DbicSchedule1.ListMouseOver
        OverList = True
    End Sub
    ''' <summary>
    ''' Chooses the context menu by pointer position. Over the list pane (X within ListWidth) the
    ''' Edit/Delete menu is attached. Over the schedule pane the list selection is dropped and no
    ''' menu is attached, so right-clicks go to the bar handlers.
    ''' </summary>
    Private Sub DbiSchedule1_MouseMove(sender As Object, e As MouseEventArgs) Handles DbicSchedule1.MouseMove
        Dim SI As dbiScheduleItem = DbicSchedule1.ItemAt(e.Location)
        If SI IsNot Nothing Then
            If e.X <= DbicSchedule1.ListWidth Then
                OverList = True
                DbicSchedule1.ContextMenuStrip = ContextMenuStripListItems
            Else
                OverList = False
                If SelectedItem IsNot Nothing Then
                    SelectedItem.Selected = False
                    SelectedItem = Nothing
                End If
                DbicSchedule1.ContextMenuStrip = Nothing

            End If
        End If
    End Sub

    Private Sub DbiSchedule1_DragEnter(sender As Object, e As DragEventArgs) Handles DbicSchedule1.DragEnter
        e.Effect = DragDropEffects.All
        DragModeEnabled = True
    End Sub
    ''' <summary>
    ''' Only a Milestone dropped on a task row (level 3) adds anything. The milestone is a one-hour
    ''' Border-style bar at the drop start; SumPhase skips Border bars, so milestones never widen a
    ''' phase's range.
    ''' </summary>
    Private Sub DbiSchedule1_BeforeTimeBarDrop(sender As Object, e As BeforeTimeBarDropEventArgs) Handles DbicSchedule1.BeforeTimeBarDrop
        Dim strDropData As String = e.drgevent.Data.GetData(DataFormats.Text).ToString

        If strDropData = "Milestone" Then
            If e.ScheduleItem.Level = 3 Then ' Task
                Dim TB As dbiTimeBarItem
                TB = New dbiTimeBarItem
                TB.Start = e.TimeBarItem.Start
                TB.End = TB.Start.AddHours(1)
                TB.Text = "    Milestone " & e.TimeBarItem.Start.ToShortDateString
                TB.TextAlign = dbiTimeBarItem.enumTextAlign.Right
                TB.Style = dbiTimeBarItem.enumStyle.Border
                TB.Cargo = ""
                e.ScheduleItem.TimeBars.Add(TB)
                ' Starts with the first bar in the row, then keeps whichever later bar, other than
                ' the milestone, ends latest. That bar is linked to the milestone so chain shifts
                ' also carry the milestone.
                Dim LastTimeBar As dbiTimeBarItem = Nothing
                For Each tmbar As dbiTimeBarItem In e.ScheduleItem.TimeBars
                    If LastTimeBar Is Nothing Then
                        LastTimeBar = tmbar
                    Else
                        If tmbar IsNot TB Then
                            If tmbar.End > LastTimeBar.End Then
                                LastTimeBar = tmbar
                            End If
                        End If
                    End If
                Next
                If LastTimeBar IsNot Nothing AndAlso LastTimeBar IsNot TB Then
                    Dim L As New dbiLinkItem(LastTimeBar, TB)
                    DbicSchedule1.Links.Add(L)
                End If
                StateOfForm = FormState.ChartNotSaved
                SetFormState()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the tree from palette drops on the list pane. With no row under the pointer, a
    ''' Project goes to the root, a Phase under the last project, and a Task under the last phase of
    ''' the last project; otherwise placement depends on the row dropped on.
    ''' </summary>
    Private Sub DbiSchedule1_ListDrop(sender As Object, e As ListDropEventArgs) Handles DbicSchedule1.ListDrop
        Dim NewSI As New dbiScheduleItem
        Dim BoolSaveChart As Boolean = False
        If e.ScheduleItem Is Nothing Then
            If DbicSchedule1.Tag Is "Project" Then
                NewSI.Text = "Project"
                ' Projects and phases get MaxTimeBars 0 so users cannot draw on them; their only
                ' bars are the summaries that SumPhase and SumProject add.
                NewSI.MaxTimeBars = 0
                Me.DbicSchedule1.Items.Add(NewSI)
                BoolSaveChart = False
                DbicSchedule1.EditCell(NewSI)
                StateOfForm = FormState.ChartNotSaved
                SetFormState()
            ElseIf DbicSchedule1.Tag = "Phase" Then
                Dim SI As dbiScheduleItem = GetLastProject()
                If SI IsNot Nothing Then
                    NewSI.Text = "Phase"
                    NewSI.MaxTimeBars = 0
                    SI.Items.Add(NewSI)
                    SI.ExpandAll()
                    BoolSaveChart = True
                Else
                    MessageBox.Show(Me, "Phase must belong to a Project", "Invalid Drop")
                End If
            Else
                Dim SI As dbiScheduleItem = GetLastPhase()
                If SI IsNot Nothing Then
                    NewSI.Text = "Task"
                    SI.Items.Add(NewSI)
                    SI.ExpandAll()
                    BoolSaveChart = True
                Else
                    MessageBox.Show(Me, "Task must belong to a Phase", "Invalid Drop")

                End If
            End If
        Else

            Dim ListDropItem As String = ""
            ' The level the dragged kind would take; a Tag other than the three kinds leaves
            ' ListDropItem empty, and nothing is created.
            Dim ListDropLevel As Integer = -1

            Select Case DbicSchedule1.Tag
                Case "Project"
                    ListDropItem = "Project"
                    ListDropLevel = 1
                Case "Phase"
                    ListDropItem = "Phase"
                    ListDropLevel = 2
                Case "Task"
                    ListDropItem = "Task"
                    ListDropLevel = 3
            End Select

            Dim SI As dbiScheduleItem = e.ScheduleItem
            ' Example: a Phase dropped on a task (level 3) becomes a sibling of that task's phase
            ' under SI.Parent.Parent; a Task dropped on a phase becomes its child; a Task dropped
            ' on a project is refused.
            Select Case SI.Level
                Case 1
                    Select Case ListDropItem
                        Case "Project"
                            NewSI.Text = "Project"
                            NewSI.MaxTimeBars = 0
                            Me.DbicSchedule1.Items.Add(NewSI)
                            BoolSaveChart = True
                        Case "Phase"
                            NewSI.Text = "Phase"
                            NewSI.MaxTimeBars = 0
                            SI.Items.Add(NewSI)
                            SI.ExpandAll()
                            BoolSaveChart = True
                        Case "Task"
                            MessageBox.Show("Invalid Drop", "Error: Invalid Drop")

                    End Select
                Case 2
                    Select Case ListDropItem
                        Case "Project"
                            NewSI.Text = "Project"
                            NewSI.MaxTimeBars = 0
                            Me.DbicSchedule1.Items.Add(NewSI)
                            BoolSaveChart = True
                        Case "Phase"
                            NewSI.Text = "Phase"
                            NewSI.MaxTimeBars = 0
                            SI.Parent.Items.Add(NewSI)
                            SI.Parent.ExpandAll()
                            BoolSaveChart = True
                        Case "Task"
                            NewSI.Text = "Task"
                            SI.Items.Add(NewSI)
                            SI.ExpandAll()
                            BoolSaveChart = True
                    End Select
                Case 3
                    Select Case ListDropItem
                        Case "Project"
                            NewSI.Text = "Project"
                            NewSI.MaxTimeBars = 0
                            Me.DbicSchedule1.Items.Add(NewSI)
                            BoolSaveChart = True
                        Case "Phase"
                            NewSI.Text = "Phase"
                            NewSI.MaxTimeBars = 0
                            SI.Parent.Parent.Items.Add(NewSI)
                            SI.Parent.Parent.ExpandAll()
                            BoolSaveChart = True
                        Case "Task"
                            NewSI.Text = "Task"
                            SI.Parent.Items.Add(NewSI)
                            SI.Parent.ExpandAll()
                            BoolSaveChart = True
                    End Select
            End Select
        End If
        DragModeEnabled = False
        ' Every successful drop except the empty-list Project branch, which does its own setup,
        ' selects the new row, marks the chart unsaved and opens its text cell for renaming.
        If BoolSaveChart Then
            StateOfForm = FormState.ChartNotSaved
            SetFormState()
            SelectedItem = NewSI
            NewSI.Selected = True
            DbicSchedule1.EditCell(NewSI)

        End If
    End Sub
    ''' <summary>
    ''' BoolAutoAdjust is true only after a left click stored the bar's start, so linked bars shift
    ''' by the real move distance. The source phase is re-summed, and after a vertical move to
    ''' another row the target phase is too.
    ''' </summary>
    Private Sub DbiSchedule1_AfterTimeBarMoved(sender As Object, e As AfterTimeBarMovedEventArgs) Handles DbicSchedule1.AfterTimeBarMoved
        If BoolAutoAdjust Then
            MoveOtherTimeBars(e.TimeBarItem)
        End If
        SetTimeBarText(e.TimeBarItem)
        SumPhase(e.ScheduleItemFrom.Parent)
        If e.ScheduleItemTo IsNot Nothing Then
            If e.ScheduleItemFrom IsNot e.ScheduleItemTo Then
                SumPhase(e.ScheduleItemTo.Parent)
            End If
        End If
        StateOfForm = FormState.ChartNotSaved
        SetFormState()
    End Sub
    ''' <summary>
    ''' New task bars start as Unassigned and 0% complete, with a percent strip 14 high at offset
    ''' 10. SumPhase already re-sums the project, and SumProject here runs it again.
    ''' </summary>
    Private Sub DbiSchedule1_AfterTimeBarInserted(sender As Object, e As AfterTimeBarInsertedEventArgs) Handles DbicSchedule1.AfterTimeBarInserted
        e.TimeBarItem.Cargo = "Unassigned"
        e.TimeBarItem.PercentValue = 0
        e.TimeBarItem.PercentHeight = 14
        e.TimeBarItem.PercentVOffset = 10
        SetTimeBarText(e.TimeBarItem)
        SumPhase(e.ScheduleItem.Parent)

        SumProject(e.ScheduleItem.Parent.Parent)

        StateOfForm = FormState.ChartNotSaved
        SetFormState()
    End Sub

    Private Sub DbiSchedule1_BeforeTimeBarSize(sender As Object, e As BeforeTimeBarSizeEventArgs) Handles DbicSchedule1.BeforeTimeBarSize
        TimeBarBeforeSizeEnd = e.TimeBarItem.End
    End Sub

    ''' <summary>
    ''' Successors move only when End changed and the bar has outgoing links. Example: if End moves
    ''' 3 days later, endDelta is 3 days and every bar down the link chain starts and ends 3 days
    ''' later; a resize of the start alone moves nothing.
    ''' </summary>
    Private Sub DbiSchedule1_AfterTimeBarSized(sender As Object, e As AfterTimeBarSizedEventArgs) Handles DbicSchedule1.AfterTimeBarSized
        If e.TimeBarItem.End <> TimeBarBeforeSizeEnd Then
            Dim endDelta As TimeSpan = e.TimeBarItem.End.Subtract(TimeBarBeforeSizeEnd)
            Dim lCount As Integer = DbicSchedule1.Links.LinksToCount(e.TimeBarItem)
            If lCount > 0 Then
                MoveOtherTimeBarsFromSizing(e.TimeBarItem, endDelta)
            End If
        End If
        SetTimeBarText(e.TimeBarItem)
        SumPhase(e.ScheduleItem.Parent)

        SumProject(e.ScheduleItem.Parent.Parent)

        StateOfForm = FormState.ChartNotSaved
        SetFormState()

    End Sub

    ''' <summary>
    ''' Only task rows (level above 2) react. A right-click on a normal bar opens the resource and
    ''' status menu for it, and milestones get no menu. A left click records the start so a
    ''' following move can be measured.
    ''' </summary>
    Private Sub DbiSchedule1_TimeBarClick(sender As Object, e As TimeBarClickEventArgs) Handles DbicSchedule1.TimeBarClick
        If e.ScheduleItem.Level > 2 Then
            If e.Button = MouseButtons.Right Then
                If DbicSchedule1.IsMilestone(e.TimeBarItem) Then
                    Exit Sub
                Else

                    TimeBar4ContextMenu = e.TimeBarItem
                    Item4ContextMenu = e.ScheduleItem
                    ContextMenuStripToolbars.Show(Control.MousePosition)
                End If
            Else
                DatetimeHold = e.TimeBarItem.Start
                BoolAutoAdjust = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removing a task bar can shrink the phase's range, so the phase is rebuilt, and through
    ''' SumPhase the project as well.
    ''' </summary>
    Private Sub DbiSchedule1_AfterTimeBarRemoved(sender As Object, e As AfterTimeBarRemovedEventArgs) Handles DbicSchedule1.AfterTimeBarRemoved
        If e.ScheduleItem.Level = 3 Then
            SumPhase(e.ScheduleItem.Parent)
            StateOfForm = FormState.ChartNotSaved
            SetFormState()
        End If
    End Sub

    ''' <summary>
    ''' A right-click on empty space in a task row, not on the ruler or on a bar, shows the
    ''' control's own toolbar.
    ''' </summary>
    Private Sub DbiSchedule1_ScheduleClick(sender As Object, e As ScheduleClickEventArgs) Handles DbicSchedule1.ScheduleClick
        If e.Button = MouseButtons.Right Then
            If e.RulerClick = False Then
                Dim SI As dbiScheduleItem = Me.DbicSchedule1.ItemAt(e.X, e.Y)
                If SI IsNot Nothing Then
                    If SI.Level = 3 Then


                        Dim TBC As TimeBarItemCollection = DbicSchedule1.TimeBarsAt(e.X, e.Y)
                        If TBC.Count = 0 Then
                            DbicSchedule1.DisplayToolbar(e.X, e.Y)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds hover text by level: project and phase summary bars list the ResourceSummary in their
    ''' Tag, task bars show dates, resource and percent, and milestones show only their date.
    ''' BarIndex above -1 means the pointer is over a bar.
    ''' </summary>
    Private Sub DbiSchedule1_BeforeToolTips(sender As Object, e As BeforeToolTipsEventArgs) Handles DbicSchedule1.BeforeToolTips
        If e.TipsType = Dbi.WinControl.Schedule.enumTipsType.TimeBar And e.BarIndex > -1 Then
            Dim TBI = e.ScheduleItem.TimeBars(e.BarIndex)
            If Not DbicSchedule1.IsMilestone(TBI) Then

                Dim overview As String = ""
                Select Case e.ScheduleItem.Level
                    Case 1
                        ' Tag holds a ResourceSummary only on summary bars built by SumPhase and
                        ' SumProject.
                        Dim RX As ResourceSummary = TBI.Tag
                        For Each rz In RX.AllResources
                            overview &= rz.ResourceName & " ... " & rz.ResourceDays.ToString & " Days" & vbCrLf
                        Next
                    Case 2
                        Dim RX As ResourceSummary = TBI.Tag
                        For Each rz In RX.AllResources
                            overview &= rz.ResourceName & " ... " & rz.ResourceDays.ToString & " Days" & vbCrLf
                        Next
                    Case 3
                        ' Example: a bar spanning exactly 1 day shows one start date; a 4-day bar
                        ' shows "start to end". Cargo holds the assigned resource name.
                        Dim ts As TimeSpan = TBI.End.Subtract(TBI.Start)

                        Dim resource = TBI.Cargo
                        If ts.Days = 1 Then
                            overview = FormatDateTime(TBI.Start, DateFormat.ShortDate) & vbCrLf & "Assigned To: " & resource & vbCrLf & TBI.PercentValue & "% complete"
                        Else
                            overview = FormatDateTime(TBI.Start, DateFormat.ShortDate) & " to " & FormatDateTime(TBI.End, DateFormat.ShortDate) & vbCrLf & "Assigned To: " & resource & vbCrLf & TBI.PercentValue & "% complete"

                        End If
                End Select
                e.Text = overview


            Else

                e.Text = "Milestone ... " & FormatDateTime(TBI.Start, DateFormat.ShortDate)

            End If
        End If
    End Sub


    ''' <summary>
    ''' Hovering a project or phase row sets the control's edit mode to None, a task row back to Normal.
    ''' </summary>
    Private Sub DbiSchedule1_ItemMouseOver(sender As Object, e As ItemMouseOverEventArgs) Handles DbicSchedule1.ItemMouseOver
        If e.ScheduleItem IsNot Nothing Then
            If e.ScheduleItem.Level < 3 Then
                DbicSchedule1.EditMode = Dbi.WinControl.Schedule.enumEditMode.None
            Else
                DbicSchedule1.EditMode = Dbi.WinControl.Schedule.enumEditMode.Normal
            End If
        End If
    End Sub

    ''' <summary>
    ''' SetResourceMenuItems attaches this to each resource entry. The item's ToString gives its
    ''' text, the resource name, which becomes the bar's Cargo; then the bar label and both
    ''' summaries are rebuilt.
    ''' </summary>
    Private Sub ResourceToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim MyMenuItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        TimeBar4ContextMenu.Cargo = MyMenuItem.ToString
        SetTimeBarText(TimeBar4ContextMenu)

        SumPhase(Item4ContextMenu.Parent)
        SumProject(Item4ContextMenu.Parent.Parent)
        StateOfForm = FormState.ChartNotSaved
        SetFormState()

    End Sub
    ''' <summary>
    ''' One handler serves all eleven percent items; each item's Tag holds its percentage as text,
    ''' from 0 to 100 in steps of 10.
    ''' </summary>
    Private Sub StatusToolStripMenuItemStatus0_Click(sender As Object, e As EventArgs) Handles CompleteToolStripMenuItemStatus0.Click, CompleteToolStripMenuItemStatus10.Click, CompleteToolStripMenuItemStatus20.Click, CompleteToolStripMenuItemStatus30.Click, CompleteToolStripMenuItemStatus40.Click, CompleteToolStripMenuItemStatus50.Click, CompleteToolStripMenuItemStatus60.Click, CompleteToolStripMenuItemStatus70.Click, CompleteToolStripMenuItemStatus80.Click, CompleteToolStripMenuItemStatus90.Click, CompleteToolStripMenuItemStatus100.Click
        Dim MyMenuItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        TimeBar4ContextMenu.PercentValue = Convert.ToInt32(MyMenuItem.Tag)
        DbicSchedule1.Refresh()
        StateOfForm = FormState.ChartNotSaved
        SetFormState()

    End Sub


    ''' <summary>
    ''' Toggles the property grid beside the schedule. The panel is emptied each time, and a new
    ''' PropertyGrid on DbicSchedule1 is created when it is shown; the schedule and the button move
    ''' by the panel width so the two share the space.
    ''' </summary>
    Private Sub ButtonHideShowPI_Click(sender As Object, e As EventArgs) Handles ButtonHideShowPI.Click
        PanelInfo.Controls.Clear()
        If PanelInfo.Visible Then
            PanelInfo.Visible = False
            DbicSchedule1.Width += PanelInfo.Width
            ButtonHideShowPI.Text = "Show Property Grid"
            ButtonHideShowPI.Left += PanelInfo.Width


        Else

            Dim PropertyGrid1 As New PropertyGrid
            PropertyGrid1.Dock = DockStyle.Fill
            PropertyGrid1.SelectedObject = DbicSchedule1
            PanelInfo.Controls.Add(PropertyGrid1)
            PanelInfo.Visible = True
            DbicSchedule1.Width -= PanelInfo.Width
            ButtonHideShowPI.Text = "Hide Property Grid"
            ButtonHideShowPI.Left -= PanelInfo.Width
        End If
    End Sub

    Private Sub EditListItem_Click(sender As Object, e As EventArgs) Handles EditListItem.Click
        DbicSchedule1.EditCell(SelectedItem)
        StateOfForm = FormState.ChartNotSaved
        SetFormState()
    End Sub

    ''' <summary>
    ''' SelectedItem and the matching Selected* field come from the same NodeClick, so the level
    ''' chosen here matches what RemoveTask, RemovePhase or RemoveProject reads.
    ''' </summary>
    Private Sub DeleteListItem_Click(sender As Object, e As EventArgs) Handles DeleteListItem.Click
        If SelectedItem Is Nothing Then Exit Sub
        Select Case SelectedItem.Level
            Case 1 'project
                RemoveProject()
            Case 2 'phase
                RemovePhase()
            Case 3 'task
                RemoveTask()
        End Select
        SelectedItem = Nothing
        StateOfForm = FormState.ChartNotSaved
        SetFormState()

    End Sub
    Private Sub ButtonEditChart_Click(sender As Object, e As EventArgs) Handles ButtonEditChart.Click
        GetGantt("Edit")


    End Sub

    ''' <summary>
    ''' Clearing removes both rows and schedule objects and forgets the file name, then reopens the
    ''' parameter panel in New mode; resources are reset only if the second prompt is confirmed.
    ''' </summary>
    Private Sub ButtonClearChart_Click(sender As Object, e As EventArgs) Handles ButtonClearChart.Click
        Dim ClrChart As DialogResult = MessageBox.Show(Me, "Clear Current Gantt Chart?", "Confirm Action", MessageBoxButtons.YesNo)
        If ClrChart = DialogResult.Yes Then
            DbicSchedule1.Items.Clear()
            DbicSchedule1.Schedules.Clear()
            CurrentChartFile = Nothing
            Dim ClrResources As DialogResult = MessageBox.Show(Me, "Clear Resources?", "Confirm Action", MessageBoxButtons.YesNo)
            If ClrResources = DialogResult.Yes Then
                GanntChartResources = New ChartResources
                GanntChartResources.Resources.Add("Unassigned")
                SetResourceMenuItems()
                SetResourcesListBox()
            End If

            StateOfForm = FormState.NoChart
            SetFormState()
            GetGantt("New")

        End If
    End Sub

    ''' <summary>
    ''' Only shows the dialog; SaveFileDialogChart_FileOk writes the files once a name is accepted.
    ''' </summary>
    Private Sub ButtonSaveChart_Click(sender As Object, e As EventArgs) Handles ButtonSaveChart.Click
        If CurrentChartFile = Nothing Then
            SaveFileDialogChart.FileName = DbicSchedule1.TitleText & ".xml"
        Else
            SaveFileDialogChart.FileName = CurrentChartFile
        End If
        SaveFileDialogChart.ShowDialog()

    End Sub

    Private Sub ButtonPrintChart_Click(sender As Object, e As EventArgs) Handles ButtonPrintChart.Click
        DbicSchedule1.PrintTitle = DbicSchedule1.TitleText
        DbicSchedule1.PrintSubTitle = "Printed: " & DateTime.Today.ToShortDateString & " ... " & DateTime.Now.ToShortTimeString
        DbicSchedule1.PrintPreview()
    End Sub

    Private Sub ButtonNotes_Click(sender As Object, e As EventArgs) Handles ButtonNotes.Click
        Dim newInstructions As New AppInstructions
        newInstructions.ShowDialog()

    End Sub

    ''' <summary>
    ''' Writes the chart and its resource list side by side. Example: Charts\Plan.xml also writes
    ''' Charts\Plan_Resources.GCR. The name's extension, in any case, is cut off.
    ''' </summary>
    Private Sub SaveFileDialogChart_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialogChart.FileOk
        Dim Chart2Save As String = SaveFileDialogChart.FileName
        Dim Resources2Save As String
        Dim ExtensionStart As Integer = Chart2Save.Length - Path.GetExtension(Chart2Save).Length
        Resources2Save = Chart2Save.Substring(0, ExtensionStart)
        Resources2Save &= "_Resources.GCR"
        DbicSchedule1.WriteXMLData(Chart2Save)
        GanntChartResources.CRWriteXML(Resources2Save)

        MessageBox.Show(Me, "Chart saved successfully.", "Chart Save Complete")

        CurrentChartFile = SaveFileDialogChart.FileName
        StateOfForm = FormState.ChartSaved
        SetFormState()
    End Sub

    ''' <summary>
    ''' TimerShowLoad is started before the modal dialog; when it ticks after 600 ms it empties the
    ''' schedule and shows a Loading label in PanelGanttParameters. On cancel, TimerClearLoad is
    ''' started to remove the label, and a form with no chart yet falls back to a new chart; an
    ''' open chart that the tick emptied gets its schedules and rows back.
    ''' </summary>
    Private Sub ButtonLoadChart_Click(sender As Object, e As EventArgs) Handles ButtonLoadChart.Click
        Dim OpenSchedules As New List(Of dbiScheduleObject)(DbicSchedule1.Schedules)
        Dim OpenItems As New List(Of Dbi.WinControl.dbiNodeItem)(DbicSchedule1.Items)
        TimerShowLoad.Enabled = True

        If OpenFileDialogLoadChart.ShowDialog() = DialogResult.OK Then
            Dim Chart2Load As String = OpenFileDialogLoadChart.FileName
            LoadChart(Chart2Load)

        Else
            TimerShowLoad.Enabled = False
            TimerClearLoad.Enabled = True
            If StateOfForm = FormState.NoChart Then
                TimerClearLoad_Tick(Nothing, Nothing)
                GetGantt("New")
            ElseIf DbicSchedule1.Schedules.Count = 0 Then
                OpenSchedules.ForEach(AddressOf DbicSchedule1.Schedules.Add)
                OpenItems.ForEach(AddressOf DbicSchedule1.Items.Add)
            End If
        End If


    End Sub

    ''' <summary>
    ''' The timer turns itself off first, so the handler runs once.
    ''' </summary>
    Private Sub TimerShowLoad_Tick(sender As Object, e As EventArgs) Handles TimerShowLoad.Tick
        TimerShowLoad.Enabled = False
        DbicSchedule1.Schedules.Clear()
        DbicSchedule1.Items.Clear()
        Dim newLabel As New Label
        newLabel.Text = "Loading Chart ..."
        newLabel.Font = Label4.Font
        newLabel.Dock = DockStyle.Fill
        PanelGanttParameters.Controls.Add(newLabel)
        PanelGanttParameters.Visible = True

    End Sub

    Private Sub TimerClearLoad_Tick(sender As Object, e As EventArgs) Handles TimerClearLoad.Tick
        TimerClearLoad.Enabled = False
        PanelGanttParameters.Controls.Clear()
        PanelGanttParameters.Visible = False

    End Sub

    ''' <summary>
    ''' Leaves the resources panel. If any resource was added or deleted the chart is marked
    ''' unsaved; otherwise the mode saved by ButtonResources_Click comes back.
    ''' </summary>
    Private Sub ButtonCloseResources_Click(sender As Object, e As EventArgs) Handles ButtonCloseResources.Click
        PanelResources.Visible = False

        If ResourcesChanged = True Then
            StateOfForm = FormState.ChartNotSaved
            ResourcesChanged = False
        Else
            StateOfForm = StateOfFormHold
        End If
        SetFormState()
    End Sub

    Private Sub ButtonResources_Click(sender As Object, e As EventArgs) Handles ButtonResources.Click
        StateOfFormHold = StateOfForm
        PanelResources.Visible = True
        StateOfForm = FormState.Resources
        SetFormState()

    End Sub

    ''' <summary>
    ''' Enters add mode: only the name box and Save/Cancel stay usable until
    ''' ButtonSaveResource_Click or ButtonCancelAddResource_Click restores the panel.
    ''' </summary>
    Private Sub ButtonAddResource_Click(sender As Object, e As EventArgs) Handles ButtonAddResource.Click
        TextBoxResourceName.Enabled = True
        TextBoxResourceName.Select()
        ButtonAddResource.Enabled = False
        ButtonDeleteResource.Enabled = False
        ButtonCloseResources.Enabled = False

        ListBoxResources.Enabled = False
        ButtonSaveResource.Enabled = True
        ButtonCancelAddResource.Enabled = True
    End Sub

    ''' <summary>
    ''' Removes the selected name from MyResources, the chart's list, the list box and the menu. It
    ''' then sets that resource's bars back to Unassigned and rebuilds every phase and project
    ''' summary, so the totals no longer include the name.
    ''' </summary>
    Private Sub ButtonDeleteResource_Click(sender As Object, e As EventArgs) Handles ButtonDeleteResource.Click
        Dim ContinueDelete As DialogResult = MessageBox.Show(Me, "Continue with deleting the selected Resource?", "Confirm Action", MessageBoxButtons.YesNo)
        If ContinueDelete = DialogResult.Yes AndAlso ListBoxResources.SelectedItem IsNot Nothing Then
            ResourcesChanged = True
            Dim RName = ListBoxResources.SelectedItem
            Dim Resource2Delete As String = RName.ToString()
            MyResources.Remove(Resource2Delete)
            ' Exit For right after Remove stops the loop from going on over a changed list; only
            ' the first equal name is removed.
            For Each rg In GanntChartResources.Resources
                If rg = Resource2Delete Then
                    GanntChartResources.Resources.Remove(rg)
                    Exit For
                End If
            Next
            ListBoxResources.Items.Remove(RName)
            SetResourceMenuItems()
            RemoveResource(Resource2Delete)
            For Each SI As dbiScheduleItem In DbicSchedule1.Items
                Dim CI As dbiScheduleItem
                For Each CI In SI.Items
                    SumPhase(CI)
                Next
                SumProject(SI)
            Next
        End If
    End Sub

    ''' <summary>
    ''' A name needs at least two non-blank characters; shorter input does nothing and leaves add
    ''' mode on. The duplicate check ignores case, and Unassigned is reserved.
    ''' </summary>
    Private Sub ButtonSaveResource_Click(sender As Object, e As EventArgs) Handles ButtonSaveResource.Click
        If TextBoxResourceName.Text.Trim.Length > 1 Then
            Dim SameResource As Boolean = False
            For Each Resource In GanntChartResources.Resources
                If Resource.ToUpper = TextBoxResourceName.Text.Trim.ToUpper Then
                    SameResource = True
                End If
            Next
            If TextBoxResourceName.Text.Trim.ToUpper = "UNASSIGNED" Then SameResource = True
            If SameResource = False Then
                ResourcesChanged = True

                ' Keeps Unassigned last: the last entry is removed, the new name is added, the
                ' list is sorted, then Unassigned is appended again. Example: Bob, Unassigned plus
                ' Ann gives Ann, Bob, Unassigned.
                Dim i As Integer = GanntChartResources.Resources.Count - 1
                If i > -1 Then
                    GanntChartResources.Resources.RemoveAt(i)
                End If

                Dim newResource As String = TextBoxResourceName.Text.Trim
                GanntChartResources.Resources.Add(newResource)
                GanntChartResources.Resources.Sort()
                GanntChartResources.Resources.Add("Unassigned")
                SetResourcesListBox()
                SetResourceMenuItems()
            Else
                MessageBox.Show(Me, "Resource already in list.", "Add Denied")
            End If
            TextBoxResourceName.Text = ""
            TextBoxResourceName.Enabled = False
            ButtonAddResource.Enabled = True
            ButtonDeleteResource.Enabled = True
            ButtonCloseResources.Enabled = True

            ListBoxResources.Enabled = True
            ButtonSaveResource.Enabled = False
            ButtonCancelAddResource.Enabled = False
        End If
    End Sub

    Private Sub ButtonCancelAddResource_Click(sender As Object, e As EventArgs) Handles ButtonCancelAddResource.Click
        TextBoxResourceName.Text = ""
        TextBoxResourceName.Enabled = False
        ButtonAddResource.Enabled = True
        ButtonDeleteResource.Enabled = True
        ButtonCloseResources.Enabled = True

        ListBoxResources.Enabled = True
        ButtonSaveResource.Enabled = False
        ButtonCancelAddResource.Enabled = False
    End Sub

    ''' <summary>
    ''' LoadChart starts this timer so the resource file is read in a later tick, after the chart
    ''' has loaded.
    ''' </summary>
    Private Sub TimerLoadResources_Tick(sender As Object, e As EventArgs) Handles TimerLoadResources.Tick
        TimerLoadResources.Enabled = False
        LoadResources()
    End Sub

    ''' <summary>
    ''' Unassigned can never be deleted; the Delete button follows the selection.
    ''' </summary>
    Private Sub ListBoxResources_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxResources.SelectedIndexChanged
        If ListBoxResources.SelectedItem IsNot Nothing Then
            If Not ListBoxResources.SelectedItem.ToString = "Unassigned" Then
                ButtonDeleteResource.Enabled = True
            Else
                ButtonDeleteResource.Enabled = False

            End If
        End If
    End Sub
    ''' <summary>
    ''' First disables everything and enables the schedule, then each state turns on its own set;
    ''' Resources mode disables the schedule while the panel is open.
    ''' </summary>
    Sub SetFormState()
        groupBoxBuild.Enabled = False
        ButtonResources.Enabled = False
        ButtonEditChart.Enabled = False
        ButtonClearChart.Enabled = False
        ButtonLoadChart.Enabled = False
        ButtonSaveChart.Enabled = False
        DbicSchedule1.Enabled = True
        PanelGanttParameters.Visible = False


        Select Case StateOfForm
            Case FormState.NoChart
                ButtonLoadChart.Enabled = True
                ButtonClearChart.Enabled = True
                ButtonResources.Enabled = True
                DbicSchedule1.Enabled = False

            Case FormState.NewChart
                ButtonClearChart.Enabled = True
                ButtonEditChart.Enabled = True
                ButtonSaveChart.Enabled = True
                ButtonResources.Enabled = True
                groupBoxBuild.Enabled = True
                ButtonLoadChart.Enabled = True
                ' A new chart with no resource list yet gets one that holds only Unassigned.
                If GanntChartResources Is Nothing Then
                    GanntChartResources = New ChartResources
                    GanntChartResources.Resources.Add("Unassigned")
                    SetResourceMenuItems()
                    SetResourcesListBox()
                End If

                ' Default file name taken from the title, used by the save dialogs while no file
                ' has been chosen.
                If CurrentChartFile Is Nothing Then
                    CurrentChartFile = DbicSchedule1.TitleText & ".xml"
                End If

            Case FormState.ChartSaved
                ButtonResources.Enabled = True
                ButtonClearChart.Enabled = True
                ButtonEditChart.Enabled = True
                groupBoxBuild.Enabled = True
                ButtonLoadChart.Enabled = True
            Case FormState.ChartNotSaved
                ButtonResources.Enabled = True
                ButtonClearChart.Enabled = True
                ButtonEditChart.Enabled = True
                groupBoxBuild.Enabled = True
                ButtonLoadChart.Enabled = True
                ButtonSaveChart.Enabled = True
            Case FormState.Resources
                DbicSchedule1.Enabled = False
        End Select

    End Sub

    ''' <summary>
    ''' Last root row in list order, or Nothing on an empty chart; used for drops on empty list
    ''' space.
    ''' </summary>
    Private Function GetLastProject() As dbiScheduleItem
        Dim SI As dbiScheduleItem = Nothing
        For Each tSI As dbiScheduleItem In DbicSchedule1.Items
            SI = tSI
        Next
        Return SI
    End Function
    ''' <summary>
    ''' Last phase of the last project, or Nothing when there is no project or it has no phases.
    ''' </summary>
    Private Function GetLastPhase()
        Dim PSI As dbiScheduleItem = Nothing
        Dim SI As dbiScheduleItem = GetLastProject()
        If SI IsNot Nothing Then
            For Each PhaseSI As dbiScheduleItem In SI.Items
                PSI = PhaseSI
            Next
        End If
        Return PSI
    End Function
    ''' <summary>
    ''' Puts the chart parameter control in PanelGanttParameters; any Mode other than New opens it
    ''' in Edit mode.
    ''' </summary>
    Sub GetGantt(ByVal Mode As String)
        Dim NewSchedulerParameters As UCScheduleParameters

        If Mode = "New" Then
            NewSchedulerParameters = New UCScheduleParameters(Me.DbicSchedule1, PanelGanttParameters, Me, "New")

        Else
            NewSchedulerParameters = New UCScheduleParameters(Me.DbicSchedule1, PanelGanttParameters, Me, "Edit")

        End If

        NewSchedulerParameters.Dock = DockStyle.Fill

        PanelGanttParameters.Controls.Add(NewSchedulerParameters)
        PanelGanttParameters.Visible = True
    End Sub

    ''' <summary>
    ''' Labels a task bar with its dates as month/day and its resource on a second line. Example: a
    ''' bar from month 3 day 4 to month 3 day 7 assigned to Ann reads 3/4-3/7, then Ann. A one-day
    ''' bar shows only 3/4, and milestones show only their date.
    ''' </summary>
    Private Sub SetTimeBarText(ByVal Timebar2Set As dbiTimeBarItem)

        Dim TextString As String = ""
        If DbicSchedule1.IsMilestone(Timebar2Set) Then
            TextString = "    Milestone " & Timebar2Set.Start.ToShortDateString
        Else
            Dim ts1 As TimeSpan = Timebar2Set.End.Subtract(Timebar2Set.Start)
            If ts1.Days = 1 Then
                TextString = (Timebar2Set.Start.Month.ToString & "/" & Timebar2Set.Start.Day.ToString)
            Else
                TextString = (Timebar2Set.Start.Month.ToString & "/" & Timebar2Set.Start.Day.ToString & "-" & Timebar2Set.End.Month.ToString & "/" & Timebar2Set.End.Day.ToString)

            End If
            Dim resource As String = Timebar2Set.Cargo
            TextString &= vbCrLf & resource

        End If
        Timebar2Set.Text = TextString
        DbicSchedule1.Refresh()
    End Sub
    ''' <summary>
    ''' The parent is saved before removal so the old phase or project can be re-summed.
    ''' </summary>
    Private Sub RemoveTask()
        Dim ParentPhase As dbiScheduleItem = SelectedTask.Parent
        SelectedTask.Parent.Items.Remove(SelectedTask)
        SumPhase(ParentPhase)
    End Sub
    Private Sub RemovePhase()
        Dim ParentProject As dbiScheduleItem = SelectedPhase.Parent
        SelectedPhase.Parent.Items.Remove(SelectedPhase)
        SumProject(ParentProject)
    End Sub
    ''' <summary>
    ''' A project's summary covers only its own descendants, so no other totals are recalculated.
    ''' </summary>
    Private Sub RemoveProject()
        DbicSchedule1.Items.Remove(SelectedProject)
    End Sub
    ''' <summary>
    ''' Rebuilds a phase's single summary bar from its tasks: it runs from the earliest start to the
    ''' latest end of the non-milestone bars, is red and read-only, holds per-resource working days
    ''' in its Tag, and then triggers SumProject. A phase whose tasks have no such bars loses
    ''' its summary bar.
    ''' </summary>
    Private Sub SumPhase(ByVal Phase2Sum As dbiScheduleItem)
        If Phase2Sum IsNot Nothing Then
            Dim minDate As Date = Date.MaxValue
            Dim maxDate As Date = Date.MinValue
            Dim ps As New ResourceSummary
            Dim TBinPhase As Boolean = False
            For Each task As dbiScheduleItem In Phase2Sum.Items

                For Each tb As dbiTimeBarItem In task.TimeBars
                    If tb.Style <> Dbi.WinControl.Schedule.dbiTimeBarItem.enumStyle.Border Then 'no milestones
                        If tb.Start < minDate Then
                            minDate = tb.Start
                        End If
                        If tb.End > maxDate Then
                            maxDate = tb.End
                        End If
                        ' Working days are whole calendar days minus Saturdays and Sundays.
                        ' Example: a Friday-to-Monday bar spans 3 days less 2 weekend days, so 1
                        ' day is added to the bar's Cargo resource.
                        Dim TS As TimeSpan = tb.End.Subtract(tb.Start)
                        Dim WeekEndDays As Integer = CountWeekendDays(tb.Start, tb.End)
                        Dim ResourceDelta As Integer = TS.Days - WeekEndDays
                        ps.Add2AllResources(tb.Cargo, ResourceDelta)
                        TBinPhase = True
                    End If
                Next
            Next
            ' Clearing before Add keeps exactly one summary bar on the phase row.
            If TBinPhase Then
                Dim ptb As New dbiTimeBarItem(minDate, maxDate)
                Phase2Sum.TimeBars.Clear()
                ptb.BackColor = Color.Red
                ptb.Tag = ps
                ptb.Text = Phase2Sum.Text & " Start: " & ptb.Start.ToShortDateString & " End: " & ptb.End.ToShortDateString
                ptb.ReadOnly = True
                Phase2Sum.TimeBars.Add(ptb)
                SumProject(Phase2Sum.Parent)
            Else
                Phase2Sum.TimeBars.Clear()
                SumProject(Phase2Sum.Parent)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Spans the project bar over its phases' summary bars, then totals resources directly from the
    ''' task bars. Unlike SumPhase it does not skip Border-style milestone bars; a one-hour
    ''' milestone within one day adds 0 days. A project whose phases have no bar loses its
    ''' summary bar.
    ''' </summary>
    Private Sub SumProject(ByVal Project2Sum As dbiScheduleItem)
        Dim minDate As Date = Date.MaxValue
        Dim maxDate As Date = Date.MinValue
        Dim TBinProject As Boolean = False
        For Each Phase As dbiScheduleItem In Project2Sum.Items
            For Each tb As dbiTimeBarItem In Phase.TimeBars
                If tb.Start < minDate Then
                    minDate = tb.Start
                End If
                If tb.End > maxDate Then
                    maxDate = tb.End
                End If
                TBinProject = True

            Next

        Next
        If TBinProject Then
            Dim ps As New ResourceSummary
            For Each Phase As dbiScheduleItem In Project2Sum.Items
                For Each Task As dbiScheduleItem In Phase.Items
                    For Each TB As dbiTimeBarItem In Task.TimeBars
                        Dim TS As TimeSpan = TB.End.Subtract(TB.Start)
                        Dim WeekEndDays As Integer = CountWeekendDays(TB.Start, TB.End)
                        Dim ResourceDelta As Integer = TS.Days - WeekEndDays
                        ps.Add2AllResources(TB.Cargo, ResourceDelta)
                    Next
                Next
            Next
            Dim ptb As New dbiTimeBarItem(minDate, maxDate)
            ptb.Tag = ps
            ptb.BackColor = Color.Blue
            ptb.Text = Project2Sum.Text & " Start: " & ptb.Start.ToShortDateString & " End: " & ptb.End.ToShortDateString
            ptb.ReadOnly = True

            ' Clearing before Add keeps exactly one summary bar on the project row.
            Project2Sum.TimeBars.Clear()
            Project2Sum.TimeBars.Add(ptb)
        Else
            Project2Sum.TimeBars.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Reads the resource file named by LoadChart, refreshes the list box and menu, then removes
    ''' the Loading label through TimerClearLoad. A file that can't be read is reported, and the
    ''' list then holds only Unassigned.
    ''' </summary>
    Private Sub LoadResources()
        If GanntChartResources Is Nothing Then GanntChartResources = New ChartResources
        Try
            GanntChartResources.CRReadXML(CurrentResourcesFile)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Resources Not Loaded")
            GanntChartResources = New ChartResources
            GanntChartResources.Resources.Add("Unassigned")
        End Try
        SetResourcesListBox()
        SetResourceMenuItems()
        TimerClearLoad.Enabled = True
        DbicSchedule1.Select()
    End Sub
    Private Sub HandleTimeBarInsert(ByVal Task2Process As dbiScheduleItem, ByVal TimeBar2Process As dbiTimeBarItem)
        Dim Phase2Process As dbiScheduleItem = Task2Process.Parent
        If MessageBox.Show(Me, "Update all time bars in " & Phase2Process.Text & " Phase relative to inserted Time Bar?", "Insert Time Bar Impact", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Dim InsTimeBarSpan As TimeSpan = TimeBar2Process.End - TimeBar2Process.Start
            Dim InsTimeBarStart As Date = TimeBar2Process.Start
            For Each ExistingTimeBar As dbiTimeBarItem In Task2Process.TimeBars
                If ExistingTimeBar IsNot TimeBar2Process Then
                    If ExistingTimeBar.End >= InsTimeBarStart Then
                        ExistingTimeBar.End = ExistingTimeBar.End.Add(InsTimeBarSpan)
                        ExistingTimeBar.Start = ExistingTimeBar.Start.Add(InsTimeBarSpan)

                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Walks the chain of linked successors from the moved bar and shifts each by the move
    ''' distance; only the first link of each bar (index 0) is followed. Example: a bar dragged from
    ''' day 4 to day 6 gives a 2-day span, so every successor starts and ends 2 days later.
    ''' </summary>
    Private Sub MoveOtherTimeBars(ByVal objBarMoved As dbiTimeBarItem)
        Dim phase2Sum As dbiScheduleItem = GetPhase(objBarMoved)
        ' BoolAutoAdjust stays false during the walk and is set back to true afterwards.
        BoolAutoAdjust = False
        Dim BarMovedSpan As TimeSpan = objBarMoved.Start.Subtract(DatetimeHold)
        Dim LinkCount As Integer = DbicSchedule1.Links.LinksToCount(objBarMoved)

        Do While LinkCount > 0
            Dim myTB As dbiTimeBarItem = DbicSchedule1.Links.LinksTo(objBarMoved, 0)
            myTB.Start = myTB.Start.Add(BarMovedSpan)
            myTB.End = myTB.End.Add(BarMovedSpan)
            SetTimeBarText(myTB)
            objBarMoved = myTB
            ' When the chain enters another phase, the finished phase is summed, so each phase
            ' touched is rebuilt once; the last one is summed after the loop.
            If GetPhase(objBarMoved) IsNot phase2Sum Then
                SumPhase(phase2Sum)

                phase2Sum = GetPhase(objBarMoved)
            End If
            LinkCount = DbicSchedule1.Links.LinksToCount(objBarMoved)
        Loop
        SumPhase(phase2Sum)
        BoolAutoAdjust = True
    End Sub
    ''' <summary>
    ''' Same walk as MoveOtherTimeBars, except the shift is the change in the sized bar's End rather
    ''' than a move distance.
    ''' </summary>
    Private Sub MoveOtherTimeBarsFromSizing(ByVal objBarSized As dbiTimeBarItem, ByVal EndDelta As TimeSpan)
        Dim phase2Sum As dbiScheduleItem = GetPhase(objBarSized)
        BoolAutoAdjust = False
        Dim LinkCount As Integer = DbicSchedule1.Links.LinksToCount(objBarSized)

        Do While LinkCount > 0
            Dim myTB As dbiTimeBarItem = DbicSchedule1.Links.LinksTo(objBarSized, 0)
            myTB.Start = myTB.Start.Add(EndDelta)
            myTB.End = myTB.End.Add(EndDelta)
            SetTimeBarText(myTB)
            objBarSized = myTB
            If GetPhase(objBarSized) IsNot phase2Sum Then
                SumPhase(phase2Sum)

                phase2Sum = GetPhase(objBarSized)
            End If
            LinkCount = DbicSchedule1.Links.LinksToCount(objBarSized)
        Loop
        SumPhase(phase2Sum)
        BoolAutoAdjust = True
    End Sub
    ''' <summary>
    ''' The control maps the bar to its task row, and that row's parent is the phase.
    ''' </summary>
    Private Function GetPhase(ByVal TimeBar2Test As dbiTimeBarItem) As dbiScheduleItem
        Dim ScheduledTask As dbiScheduleItem = DbicSchedule1.NodeFromTimeBar(TimeBar2Test)
        Return ScheduledTask.Parent
    End Function

    Private Sub SetResourcesListBox()
        ListBoxResources.Items.Clear()
        For Each item In GanntChartResources.Resources
            ListBoxResources.Items.Add(item)
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the resource submenu in list order and wires each entry to
    ''' ResourceToolStripMenuItem_Click.
    ''' </summary>
    Private Sub SetResourceMenuItems()
        ResourcesToolStripMenuItem.DropDownItems.Clear()
        For Each Resource In GanntChartResources.Resources
            Dim newMenuItem As ToolStripItem = ResourcesToolStripMenuItem.DropDownItems.Add(Resource)
            AddHandler newMenuItem.Click, AddressOf ResourceToolStripMenuItem_Click
        Next
    End Sub
    ''' <summary>
    ''' Despite the loop names, walks project, phase and task rows; any bar whose trimmed Cargo
    ''' equals the name is reset to Unassigned and relabelled.
    ''' </summary>
    Private Sub RemoveResource(ByVal Resource2Remove As String)
        For Each item As dbiScheduleItem In DbicSchedule1.Items
            For Each task As dbiScheduleItem In item.Items
                For Each SI As dbiScheduleItem In task.Items
                    For Each TBar As dbiTimeBarItem In SI.TimeBars
                        If TBar.Cargo.Trim = Resource2Remove Then
                            TBar.Cargo = "Unassigned"
                            SetTimeBarText(TBar)
                        End If
                    Next
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' Loads a chart file and makes the matching resources path from it. The state becomes
    ''' ChartSaved before the summaries are rebuilt, and resources load on a later
    ''' TimerLoadResources tick.
    ''' </summary>
    Private Sub LoadChart(ByVal Chart2Load As String)
        CurrentChartFile = Chart2Load
        DbicSchedule1.ReadXMLFile(Chart2Load)

        DbicSchedule1.WeekendDays.Add(DayOfWeek.Saturday)
        DbicSchedule1.WeekendDays.Add(DayOfWeek.Sunday)

        ' The weekend colour saved with the first schedule tells whether the chart counts weekends
        ' as working days; it equals WorkWeekendsColor in that case. The chart must have at least
        ' one schedule.
        If DbicSchedule1.Schedules(0).WeekendColor.ToArgb = WorkWeekendsColor.ToArgb Then
            WorkWeekends = True
        Else
            WorkWeekends = False
        End If

        Dim Resources2Load As String
        Dim ExtensionStart As Integer = Chart2Load.Length - Path.GetExtension(Chart2Load).Length
        Resources2Load = Chart2Load.Substring(0, ExtensionStart)
        Resources2Load &= "_Resources.GCR"
        CurrentResourcesFile = Resources2Load
        PanelGanttParameters.Visible = False
        DbicSchedule1.Select()
        StateOfForm = FormState.ChartSaved
        SetFormState()

        ' Summary bars are rebuilt from the loaded tasks rather than taken from the file.
        For Each si As dbiScheduleItem In DbicSchedule1.Items
            For Each CI As dbiScheduleItem In si.Items
                SumPhase(CI)
            Next

            SumProject(si)
        Next

        Me.Refresh()
        TimerLoadResources.Enabled = True

    End Sub
    ''' <summary>
    ''' Counts Saturdays and Sundays from the start date up to, but not including, the end date;
    ''' times of day are ignored. Returns 0 when WorkWeekends is set. Example: Friday to the next
    ''' Monday checks Friday, Saturday and Sunday and returns 2.
    ''' </summary>
    Private Function CountWeekendDays(ByVal TimeSpanStart As Date, ByVal TimeSpanEnd As Date) As Integer

        CountWeekendDays = 0
        If WorkWeekends Then Exit Function

        Dim d As DateTime = TimeSpanStart
        Do While d.Date < TimeSpanEnd.Date
            If d.DayOfWeek = DayOfWeek.Sunday Or d.DayOfWeek = DayOfWeek.Saturday Then
                CountWeekendDays += 1
            End If
            d = d.AddDays(1)
        Loop

    End Function
    ''' <summary>
    ''' Rebuilds every phase summary, then each project summary, and repaints; LoadChart runs the
    ''' same pass after reading a file.
    ''' </summary>
    Sub ReCalculateChart()
        For Each si As dbiScheduleItem In DbicSchedule1.Items
            For Each CI As dbiScheduleItem In si.Items
                SumPhase(CI)
            Next

            SumProject(si)
        Next

        Me.Refresh()
    End Sub


End Class
