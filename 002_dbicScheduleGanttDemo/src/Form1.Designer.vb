<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DbiScheduleYear = New Dbi.WinControl.Schedule.dbiScheduleObject()
        Me.DbiScheduleObject1 = New Dbi.WinControl.Schedule.dbiScheduleObject()
        Me.groupBoxBuild = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBoxMilestone = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBoxTask = New System.Windows.Forms.PictureBox()
        Me.PictureBoxPhase = New System.Windows.Forms.PictureBox()
        Me.PictureBoxProject = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStripListItems = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditListItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteListItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialogChart = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialogLoadChart = New System.Windows.Forms.OpenFileDialog()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ToolTipBuild = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStripToolbars = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ResourcesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompleteToolStripMenuItemStatus0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompleteToolStripMenuItemStatus10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompleteToolStripMenuItemStatus20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompleteToolStripMenuItemStatus30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompleteToolStripMenuItemStatus40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompleteToolStripMenuItemStatus50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompleteToolStripMenuItemStatus60 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompleteToolStripMenuItemStatus70 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompleteToolStripMenuItemStatus80 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompleteToolStripMenuItemStatus90 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompleteToolStripMenuItemStatus100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerShowLoad = New System.Windows.Forms.Timer(Me.components)
        Me.PanelResources = New System.Windows.Forms.Panel()
        Me.ButtonCloseResources = New System.Windows.Forms.Button()
        Me.ButtonCancelAddResource = New System.Windows.Forms.Button()
        Me.ButtonSaveResource = New System.Windows.Forms.Button()
        Me.ButtonDeleteResource = New System.Windows.Forms.Button()
        Me.ButtonAddResource = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxResourceName = New System.Windows.Forms.TextBox()
        Me.ListBoxResources = New System.Windows.Forms.ListBox()
        Me.TimerLoadResources = New System.Windows.Forms.Timer(Me.components)
        Me.PanelGanttParameters = New System.Windows.Forms.Panel()
        Me.ButtonHideShowPI = New System.Windows.Forms.Button()
        Me.PanelInfo = New System.Windows.Forms.Panel()
        Me.ButtonNotes = New System.Windows.Forms.Button()
        Me.ButtonResources = New System.Windows.Forms.Button()
        Me.ButtonPrintChart = New System.Windows.Forms.Button()
        Me.ButtonEditChart = New System.Windows.Forms.Button()
        Me.ButtonLoadChart = New System.Windows.Forms.Button()
        Me.ButtonSaveChart = New System.Windows.Forms.Button()
        Me.ButtonClearChart = New System.Windows.Forms.Button()
        Me.TimerClearLoad = New System.Windows.Forms.Timer(Me.components)
        Me.DbicSchedule1 = New Dbi.WinControl.Schedule.dbiSchedule()
        Me.groupBoxBuild.SuspendLayout()
        CType(Me.PictureBoxMilestone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxTask, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxPhase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxProject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripListItems.SuspendLayout()
        Me.ContextMenuStripToolbars.SuspendLayout()
        Me.PanelResources.SuspendLayout()
        Me.SuspendLayout()
        '
        'DbiScheduleYear
        '
        Me.DbiScheduleYear.AltColorEven = System.Drawing.Color.Empty
        Me.DbiScheduleYear.AltColorOdd = System.Drawing.Color.Empty
        Me.DbiScheduleYear.BackColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.BarSelectBackColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.BarSelectBackColorTo = System.Drawing.Color.Empty
        Me.DbiScheduleYear.BarSelectBorderColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.BarSelectForeColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.End = New Date(2024, 12, 31, 0, 0, 0, 0)
        Me.DbiScheduleYear.FirstDayOfWeek = Dbi.WinControl.Schedule.dbiScheduleObject.enumFirstDayOfWeek.dbiSunday
        Me.DbiScheduleYear.HeaderColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.Location = New System.Drawing.Point(0, 0)
        Me.DbiScheduleYear.Name = "DbiScheduleYear"
        Me.DbiScheduleYear.RulerBackColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.RulerBackColorTo = System.Drawing.Color.Empty
        Me.DbiScheduleYear.RulerForeColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.RulerLineColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.RulerSelectColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.RulerTitleBackColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.RulerTitleBackColorTo = System.Drawing.Color.Empty
        Me.DbiScheduleYear.RulerTitleForeColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.ScheduleLineColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.SelectedBackColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.Size = New System.Drawing.Size(961, 559)
        Me.DbiScheduleYear.Start = New Date(2024, 1, 1, 0, 0, 0, 0)
        Me.DbiScheduleYear.TabIndex = 0
        Me.DbiScheduleYear.Text = "DbiScheduleObject1"
        Me.DbiScheduleYear.TimeBarBackColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.TimeBarBackColorTo = System.Drawing.Color.Empty
        Me.DbiScheduleYear.TimeBarBorderColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.TimeBarDateColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.TimeBarForeColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.TimeLineColor = System.Drawing.Color.Empty
        Me.DbiScheduleYear.TimeType = Dbi.WinControl.Schedule.enumTimeType.dbiMonth
        Me.DbiScheduleYear.WeekendColor = System.Drawing.Color.Empty
        '
        'DbiScheduleObject1
        '
        Me.DbiScheduleObject1.AltColorEven = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.AltColorOdd = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.BackColor = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.BarSelectBackColor = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.BarSelectBackColorTo = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.BarSelectBorderColor = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.BarSelectForeColor = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.End = New Date(2024, 3, 31, 0, 0, 0, 0)
        Me.DbiScheduleObject1.HeaderColor = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.Location = New System.Drawing.Point(0, 0)
        Me.DbiScheduleObject1.Name = "DbiScheduleObject1"
        Me.DbiScheduleObject1.RulerBackColor = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.RulerBackColorTo = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.RulerForeColor = System.Drawing.Color.White
        Me.DbiScheduleObject1.RulerLineColor = System.Drawing.Color.White
        Me.DbiScheduleObject1.RulerSelectColor = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.RulerTitleBackColor = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.RulerTitleBackColorTo = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.RulerTitleForeColor = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.ScheduleLineColor = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.SelectedBackColor = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.Size = New System.Drawing.Size(905, 569)
        Me.DbiScheduleObject1.Start = New Date(2024, 2, 1, 0, 0, 0, 0)
        Me.DbiScheduleObject1.TabIndex = 0
        Me.DbiScheduleObject1.Text = "DbiScheduleObject1"
        Me.DbiScheduleObject1.TimeBarBackColor = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.TimeBarBackColorTo = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.TimeBarBorderColor = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.TimeBarDateColor = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.TimeBarForeColor = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.TimeLineColor = System.Drawing.Color.Empty
        Me.DbiScheduleObject1.TimeType = Dbi.WinControl.Schedule.enumTimeType.dbiMonth
        Me.DbiScheduleObject1.WeekendColor = System.Drawing.Color.Empty
        '
        'groupBoxBuild
        '
        Me.groupBoxBuild.Controls.Add(Me.Label7)
        Me.groupBoxBuild.Controls.Add(Me.PictureBoxMilestone)
        Me.groupBoxBuild.Controls.Add(Me.Label6)
        Me.groupBoxBuild.Controls.Add(Me.Label5)
        Me.groupBoxBuild.Controls.Add(Me.Label4)
        Me.groupBoxBuild.Controls.Add(Me.PictureBoxTask)
        Me.groupBoxBuild.Controls.Add(Me.PictureBoxPhase)
        Me.groupBoxBuild.Controls.Add(Me.PictureBoxProject)
        Me.groupBoxBuild.Enabled = False
        Me.groupBoxBuild.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupBoxBuild.ForeColor = System.Drawing.Color.Blue
        Me.groupBoxBuild.Location = New System.Drawing.Point(18, 8)
        Me.groupBoxBuild.Name = "groupBoxBuild"
        Me.groupBoxBuild.Size = New System.Drawing.Size(283, 96)
        Me.groupBoxBuild.TabIndex = 27
        Me.groupBoxBuild.TabStop = False
        Me.groupBoxBuild.Text = "Build"
        Me.ToolTipBuild.SetToolTip(Me.groupBoxBuild, "Drag and Drop on List/Schedule")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(190, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 18)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Milestone"
        '
        'PictureBoxMilestone
        '
        Me.PictureBoxMilestone.Image = My.Resources.Resources.MilestoneJust48
        Me.PictureBoxMilestone.Location = New System.Drawing.Point(212, 21)
        Me.PictureBoxMilestone.Name = "PictureBoxMilestone"
        Me.PictureBoxMilestone.Size = New System.Drawing.Size(48, 44)
        Me.PictureBoxMilestone.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxMilestone.TabIndex = 12
        Me.PictureBoxMilestone.TabStop = False
        Me.ToolTipBuild.SetToolTip(Me.PictureBoxMilestone, "Drag and Drop on Schedule")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(142, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 18)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Task"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(76, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 18)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Phase"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 18)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Project"
        '
        'PictureBoxTask
        '
        Me.PictureBoxTask.Image = My.Resources.Resources.GDTask48
        Me.PictureBoxTask.Location = New System.Drawing.Point(141, 19)
        Me.PictureBoxTask.Name = "PictureBoxTask"
        Me.PictureBoxTask.Size = New System.Drawing.Size(48, 48)
        Me.PictureBoxTask.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxTask.TabIndex = 8
        Me.PictureBoxTask.TabStop = False
        Me.ToolTipBuild.SetToolTip(Me.PictureBoxTask, "Drag and Drop on List")
        '
        'PictureBoxPhase
        '
        Me.PictureBoxPhase.Image = My.Resources.Resources.GDPhaseTrans48
        Me.PictureBoxPhase.Location = New System.Drawing.Point(76, 19)
        Me.PictureBoxPhase.Name = "PictureBoxPhase"
        Me.PictureBoxPhase.Size = New System.Drawing.Size(48, 48)
        Me.PictureBoxPhase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxPhase.TabIndex = 7
        Me.PictureBoxPhase.TabStop = False
        Me.ToolTipBuild.SetToolTip(Me.PictureBoxPhase, "Drag and Drop on List")
        '
        'PictureBoxProject
        '
        Me.PictureBoxProject.Image = My.Resources.Resources.GDProjectTrans48
        Me.PictureBoxProject.Location = New System.Drawing.Point(10, 19)
        Me.PictureBoxProject.Name = "PictureBoxProject"
        Me.PictureBoxProject.Size = New System.Drawing.Size(48, 48)
        Me.PictureBoxProject.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxProject.TabIndex = 6
        Me.PictureBoxProject.TabStop = False
        Me.ToolTipBuild.SetToolTip(Me.PictureBoxProject, "Drag and Drop on List")
        '
        'ContextMenuStripListItems
        '
        Me.ContextMenuStripListItems.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStripListItems.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditListItem, Me.DeleteListItem})
        Me.ContextMenuStripListItems.Name = "ContextMenuStripListItems"
        Me.ContextMenuStripListItems.Size = New System.Drawing.Size(108, 48)
        '
        'EditListItem
        '
        Me.EditListItem.Name = "EditListItem"
        Me.EditListItem.Size = New System.Drawing.Size(107, 22)
        Me.EditListItem.Text = "Edit"
        '
        'DeleteListItem
        '
        Me.DeleteListItem.Name = "DeleteListItem"
        Me.DeleteListItem.Size = New System.Drawing.Size(107, 22)
        Me.DeleteListItem.Text = "Delete"
        '
        'SaveFileDialogChart
        '
        Me.SaveFileDialogChart.Filter = "xml files|*.xml|All files|*.*"
        Me.SaveFileDialogChart.InitialDirectory = "Charts"
        Me.SaveFileDialogChart.Title = "Save Gantt Chart"
        '
        'OpenFileDialogLoadChart
        '
        Me.OpenFileDialogLoadChart.Filter = "XML Files|*.xml|All files|*.*"
        Me.OpenFileDialogLoadChart.Title = "Load Gantt Chart"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(833, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(699, 82)
        Me.Label8.TabIndex = 33
        '
        'ContextMenuStripToolbars
        '
        Me.ContextMenuStripToolbars.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStripToolbars.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResourcesToolStripMenuItem, Me.StatusToolStripMenuItem})
        Me.ContextMenuStripToolbars.Name = "ContextMenuStripToolbars"
        Me.ContextMenuStripToolbars.Size = New System.Drawing.Size(128, 48)
        '
        'ResourcesToolStripMenuItem
        '
        Me.ResourcesToolStripMenuItem.Name = "ResourcesToolStripMenuItem"
        Me.ResourcesToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.ResourcesToolStripMenuItem.Text = "Resources"
        '
        'StatusToolStripMenuItem
        '
        Me.StatusToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompleteToolStripMenuItemStatus0, Me.CompleteToolStripMenuItemStatus10, Me.CompleteToolStripMenuItemStatus20, Me.CompleteToolStripMenuItemStatus30, Me.CompleteToolStripMenuItemStatus40, Me.CompleteToolStripMenuItemStatus50, Me.CompleteToolStripMenuItemStatus60, Me.CompleteToolStripMenuItemStatus70, Me.CompleteToolStripMenuItemStatus80, Me.CompleteToolStripMenuItemStatus90, Me.CompleteToolStripMenuItemStatus100})
        Me.StatusToolStripMenuItem.Name = "StatusToolStripMenuItem"
        Me.StatusToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.StatusToolStripMenuItem.Tag = "10"
        Me.StatusToolStripMenuItem.Text = "Status"
        '
        'CompleteToolStripMenuItemStatus0
        '
        Me.CompleteToolStripMenuItemStatus0.Name = "CompleteToolStripMenuItemStatus0"
        Me.CompleteToolStripMenuItemStatus0.Size = New System.Drawing.Size(157, 22)
        Me.CompleteToolStripMenuItemStatus0.Tag = "0"
        Me.CompleteToolStripMenuItemStatus0.Text = "0% Complete"
        '
        'CompleteToolStripMenuItemStatus10
        '
        Me.CompleteToolStripMenuItemStatus10.Name = "CompleteToolStripMenuItemStatus10"
        Me.CompleteToolStripMenuItemStatus10.Size = New System.Drawing.Size(157, 22)
        Me.CompleteToolStripMenuItemStatus10.Tag = "10"
        Me.CompleteToolStripMenuItemStatus10.Text = "10% Complete"
        '
        'CompleteToolStripMenuItemStatus20
        '
        Me.CompleteToolStripMenuItemStatus20.Name = "CompleteToolStripMenuItemStatus20"
        Me.CompleteToolStripMenuItemStatus20.Size = New System.Drawing.Size(157, 22)
        Me.CompleteToolStripMenuItemStatus20.Tag = "20"
        Me.CompleteToolStripMenuItemStatus20.Text = "20% Complete"
        '
        'CompleteToolStripMenuItemStatus30
        '
        Me.CompleteToolStripMenuItemStatus30.Name = "CompleteToolStripMenuItemStatus30"
        Me.CompleteToolStripMenuItemStatus30.Size = New System.Drawing.Size(157, 22)
        Me.CompleteToolStripMenuItemStatus30.Tag = "30"
        Me.CompleteToolStripMenuItemStatus30.Text = "30% Complete"
        '
        'CompleteToolStripMenuItemStatus40
        '
        Me.CompleteToolStripMenuItemStatus40.Name = "CompleteToolStripMenuItemStatus40"
        Me.CompleteToolStripMenuItemStatus40.Size = New System.Drawing.Size(157, 22)
        Me.CompleteToolStripMenuItemStatus40.Tag = "40"
        Me.CompleteToolStripMenuItemStatus40.Text = "40% Complete"
        '
        'CompleteToolStripMenuItemStatus50
        '
        Me.CompleteToolStripMenuItemStatus50.Name = "CompleteToolStripMenuItemStatus50"
        Me.CompleteToolStripMenuItemStatus50.Size = New System.Drawing.Size(157, 22)
        Me.CompleteToolStripMenuItemStatus50.Tag = "50"
        Me.CompleteToolStripMenuItemStatus50.Text = "50% Complete"
        '
        'CompleteToolStripMenuItemStatus60
        '
        Me.CompleteToolStripMenuItemStatus60.Name = "CompleteToolStripMenuItemStatus60"
        Me.CompleteToolStripMenuItemStatus60.Size = New System.Drawing.Size(157, 22)
        Me.CompleteToolStripMenuItemStatus60.Tag = "60"
        Me.CompleteToolStripMenuItemStatus60.Text = "60% Complete"
        '
        'CompleteToolStripMenuItemStatus70
        '
        Me.CompleteToolStripMenuItemStatus70.Name = "CompleteToolStripMenuItemStatus70"
        Me.CompleteToolStripMenuItemStatus70.Size = New System.Drawing.Size(157, 22)
        Me.CompleteToolStripMenuItemStatus70.Tag = "70"
        Me.CompleteToolStripMenuItemStatus70.Text = "70% Complete"
        '
        'CompleteToolStripMenuItemStatus80
        '
        Me.CompleteToolStripMenuItemStatus80.Name = "CompleteToolStripMenuItemStatus80"
        Me.CompleteToolStripMenuItemStatus80.Size = New System.Drawing.Size(157, 22)
        Me.CompleteToolStripMenuItemStatus80.Tag = "80"
        Me.CompleteToolStripMenuItemStatus80.Text = "80% Complete"
        '
        'CompleteToolStripMenuItemStatus90
        '
        Me.CompleteToolStripMenuItemStatus90.Name = "CompleteToolStripMenuItemStatus90"
        Me.CompleteToolStripMenuItemStatus90.Size = New System.Drawing.Size(157, 22)
        Me.CompleteToolStripMenuItemStatus90.Tag = "90"
        Me.CompleteToolStripMenuItemStatus90.Text = "90% Complete"
        '
        'CompleteToolStripMenuItemStatus100
        '
        Me.CompleteToolStripMenuItemStatus100.Name = "CompleteToolStripMenuItemStatus100"
        Me.CompleteToolStripMenuItemStatus100.Size = New System.Drawing.Size(157, 22)
        Me.CompleteToolStripMenuItemStatus100.Tag = "100"
        Me.CompleteToolStripMenuItemStatus100.Text = "100% Complete"
        '
        'TimerShowLoad
        '
        Me.TimerShowLoad.Interval = 600
        '
        'PanelResources
        '
        Me.PanelResources.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelResources.Controls.Add(Me.ButtonCloseResources)
        Me.PanelResources.Controls.Add(Me.ButtonCancelAddResource)
        Me.PanelResources.Controls.Add(Me.ButtonSaveResource)
        Me.PanelResources.Controls.Add(Me.ButtonDeleteResource)
        Me.PanelResources.Controls.Add(Me.ButtonAddResource)
        Me.PanelResources.Controls.Add(Me.Label9)
        Me.PanelResources.Controls.Add(Me.TextBoxResourceName)
        Me.PanelResources.Controls.Add(Me.ListBoxResources)
        Me.PanelResources.Location = New System.Drawing.Point(310, 10)
        Me.PanelResources.Name = "PanelResources"
        Me.PanelResources.Size = New System.Drawing.Size(517, 94)
        Me.PanelResources.TabIndex = 39
        Me.PanelResources.Visible = False
        '
        'ButtonCloseResources
        '
        Me.ButtonCloseResources.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCloseResources.ForeColor = System.Drawing.Color.Blue
        Me.ButtonCloseResources.Location = New System.Drawing.Point(438, 56)
        Me.ButtonCloseResources.Name = "ButtonCloseResources"
        Me.ButtonCloseResources.Size = New System.Drawing.Size(68, 27)
        Me.ButtonCloseResources.TabIndex = 46
        Me.ButtonCloseResources.Text = "Close"
        Me.ButtonCloseResources.UseVisualStyleBackColor = True
        '
        'ButtonCancelAddResource
        '
        Me.ButtonCancelAddResource.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancelAddResource.Enabled = False
        Me.ButtonCancelAddResource.ForeColor = System.Drawing.Color.Blue
        Me.ButtonCancelAddResource.Location = New System.Drawing.Point(354, 56)
        Me.ButtonCancelAddResource.Name = "ButtonCancelAddResource"
        Me.ButtonCancelAddResource.Size = New System.Drawing.Size(68, 27)
        Me.ButtonCancelAddResource.TabIndex = 45
        Me.ButtonCancelAddResource.Text = "Cancel"
        Me.ButtonCancelAddResource.UseVisualStyleBackColor = True
        '
        'ButtonSaveResource
        '
        Me.ButtonSaveResource.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSaveResource.Enabled = False
        Me.ButtonSaveResource.ForeColor = System.Drawing.Color.Blue
        Me.ButtonSaveResource.Location = New System.Drawing.Point(280, 56)
        Me.ButtonSaveResource.Name = "ButtonSaveResource"
        Me.ButtonSaveResource.Size = New System.Drawing.Size(68, 27)
        Me.ButtonSaveResource.TabIndex = 44
        Me.ButtonSaveResource.Text = "Save"
        Me.ButtonSaveResource.UseVisualStyleBackColor = True
        '
        'ButtonDeleteResource
        '
        Me.ButtonDeleteResource.Enabled = False
        Me.ButtonDeleteResource.ForeColor = System.Drawing.Color.Blue
        Me.ButtonDeleteResource.Location = New System.Drawing.Point(6, 56)
        Me.ButtonDeleteResource.Name = "ButtonDeleteResource"
        Me.ButtonDeleteResource.Size = New System.Drawing.Size(68, 30)
        Me.ButtonDeleteResource.TabIndex = 43
        Me.ButtonDeleteResource.Text = "Delete"
        Me.ButtonDeleteResource.UseVisualStyleBackColor = True
        '
        'ButtonAddResource
        '
        Me.ButtonAddResource.ForeColor = System.Drawing.Color.Blue
        Me.ButtonAddResource.Location = New System.Drawing.Point(6, 27)
        Me.ButtonAddResource.Name = "ButtonAddResource"
        Me.ButtonAddResource.Size = New System.Drawing.Size(68, 27)
        Me.ButtonAddResource.TabIndex = 42
        Me.ButtonAddResource.Text = "Add"
        Me.ButtonAddResource.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(3, 2)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 18)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "Resources"
        '
        'TextBoxResourceName
        '
        Me.TextBoxResourceName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxResourceName.Enabled = False
        Me.TextBoxResourceName.Location = New System.Drawing.Point(279, 19)
        Me.TextBoxResourceName.Name = "TextBoxResourceName"
        Me.TextBoxResourceName.Size = New System.Drawing.Size(227, 26)
        Me.TextBoxResourceName.TabIndex = 40
        '
        'ListBoxResources
        '
        Me.ListBoxResources.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBoxResources.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBoxResources.FormattingEnabled = True
        Me.ListBoxResources.ItemHeight = 18
        Me.ListBoxResources.Location = New System.Drawing.Point(96, 10)
        Me.ListBoxResources.Name = "ListBoxResources"
        Me.ListBoxResources.Size = New System.Drawing.Size(177, 56)
        Me.ListBoxResources.TabIndex = 39
        '
        'TimerLoadResources
        '
        '
        'PanelGanttParameters
        '
        Me.PanelGanttParameters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelGanttParameters.Location = New System.Drawing.Point(404, 261)
        Me.PanelGanttParameters.Name = "PanelGanttParameters"
        Me.PanelGanttParameters.Size = New System.Drawing.Size(620, 146)
        Me.PanelGanttParameters.TabIndex = 46
        Me.PanelGanttParameters.Visible = False
        '
        'ButtonHideShowPI
        '
        Me.ButtonHideShowPI.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonHideShowPI.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHideShowPI.ForeColor = System.Drawing.Color.Blue
        Me.ButtonHideShowPI.Location = New System.Drawing.Point(1085, 705)
        Me.ButtonHideShowPI.Name = "ButtonHideShowPI"
        Me.ButtonHideShowPI.Size = New System.Drawing.Size(211, 29)
        Me.ButtonHideShowPI.TabIndex = 47
        Me.ButtonHideShowPI.Text = "Property Inspector"
        Me.ButtonHideShowPI.UseVisualStyleBackColor = True
        '
        'PanelInfo
        '
        Me.PanelInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelInfo.Location = New System.Drawing.Point(1302, 111)
        Me.PanelInfo.Name = "PanelInfo"
        Me.PanelInfo.Size = New System.Drawing.Size(235, 632)
        Me.PanelInfo.TabIndex = 49
        '
        'ButtonNotes
        '
        Me.ButtonNotes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonNotes.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonNotes.ForeColor = System.Drawing.Color.Black
        Me.ButtonNotes.Image = My.Resources.Resources.NotesIconBlue32
        Me.ButtonNotes.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonNotes.Location = New System.Drawing.Point(1438, 29)
        Me.ButtonNotes.Name = "ButtonNotes"
        Me.ButtonNotes.Size = New System.Drawing.Size(88, 63)
        Me.ButtonNotes.TabIndex = 50
        Me.ButtonNotes.Text = "Notes"
        Me.ButtonNotes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonNotes.UseVisualStyleBackColor = True
        '
        'ButtonResources
        '
        Me.ButtonResources.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonResources.Enabled = False
        Me.ButtonResources.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonResources.ForeColor = System.Drawing.Color.Black
        Me.ButtonResources.Image = My.Resources.Resources.ResourcesBlue32
        Me.ButtonResources.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonResources.Location = New System.Drawing.Point(842, 29)
        Me.ButtonResources.Name = "ButtonResources"
        Me.ButtonResources.Size = New System.Drawing.Size(97, 61)
        Me.ButtonResources.TabIndex = 40
        Me.ButtonResources.Text = "Resources"
        Me.ButtonResources.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonResources.UseVisualStyleBackColor = True
        '
        'ButtonPrintChart
        '
        Me.ButtonPrintChart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPrintChart.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPrintChart.ForeColor = System.Drawing.Color.Black
        Me.ButtonPrintChart.Image = My.Resources.Resources.print_icon_blue32
        Me.ButtonPrintChart.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonPrintChart.Location = New System.Drawing.Point(1337, 29)
        Me.ButtonPrintChart.Name = "ButtonPrintChart"
        Me.ButtonPrintChart.Size = New System.Drawing.Size(101, 63)
        Me.ButtonPrintChart.TabIndex = 37
        Me.ButtonPrintChart.Text = "Print Chart"
        Me.ButtonPrintChart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonPrintChart.UseVisualStyleBackColor = True
        '
        'ButtonEditChart
        '
        Me.ButtonEditChart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditChart.Enabled = False
        Me.ButtonEditChart.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonEditChart.ForeColor = System.Drawing.Color.Black
        Me.ButtonEditChart.Image = My.Resources.Resources.edit_button_blue32
        Me.ButtonEditChart.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonEditChart.Location = New System.Drawing.Point(939, 29)
        Me.ButtonEditChart.Name = "ButtonEditChart"
        Me.ButtonEditChart.Size = New System.Drawing.Size(94, 63)
        Me.ButtonEditChart.TabIndex = 32
        Me.ButtonEditChart.Text = "Edit Chart"
        Me.ButtonEditChart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonEditChart.UseVisualStyleBackColor = True
        '
        'ButtonLoadChart
        '
        Me.ButtonLoadChart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLoadChart.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLoadChart.ForeColor = System.Drawing.Color.Black
        Me.ButtonLoadChart.Image = My.Resources.Resources.LoadFileIconBlue32
        Me.ButtonLoadChart.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonLoadChart.Location = New System.Drawing.Point(1236, 29)
        Me.ButtonLoadChart.Name = "ButtonLoadChart"
        Me.ButtonLoadChart.Size = New System.Drawing.Size(101, 64)
        Me.ButtonLoadChart.TabIndex = 31
        Me.ButtonLoadChart.Text = "Load Chart"
        Me.ButtonLoadChart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonLoadChart.UseVisualStyleBackColor = True
        '
        'ButtonSaveChart
        '
        Me.ButtonSaveChart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSaveChart.Enabled = False
        Me.ButtonSaveChart.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSaveChart.ForeColor = System.Drawing.Color.Black
        Me.ButtonSaveChart.Image = My.Resources.Resources.SaveIconBlue32
        Me.ButtonSaveChart.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSaveChart.Location = New System.Drawing.Point(1136, 29)
        Me.ButtonSaveChart.Name = "ButtonSaveChart"
        Me.ButtonSaveChart.Size = New System.Drawing.Size(100, 63)
        Me.ButtonSaveChart.TabIndex = 30
        Me.ButtonSaveChart.Text = "Save Chart"
        Me.ButtonSaveChart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonSaveChart.UseVisualStyleBackColor = True
        '
        'ButtonClearChart
        '
        Me.ButtonClearChart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClearChart.Enabled = False
        Me.ButtonClearChart.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClearChart.ForeColor = System.Drawing.Color.Black
        Me.ButtonClearChart.Image = My.Resources.Resources.reset_icon_blue32
        Me.ButtonClearChart.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonClearChart.Location = New System.Drawing.Point(1033, 29)
        Me.ButtonClearChart.Name = "ButtonClearChart"
        Me.ButtonClearChart.Size = New System.Drawing.Size(103, 63)
        Me.ButtonClearChart.TabIndex = 28
        Me.ButtonClearChart.Text = "Clear Chart"
        Me.ButtonClearChart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonClearChart.UseVisualStyleBackColor = True
        '
        'TimerClearLoad
        '
        '
        'DbicSchedule1
        '
        Me.DbicSchedule1.AllowVertMoves = True
        Me.DbicSchedule1.AltColorEven = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.AltColorOdd = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DbicSchedule1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DbicSchedule1.BackColor = System.Drawing.Color.Blue
        Me.DbicSchedule1.BarSelectBackColor = System.Drawing.Color.Empty
        Me.DbicSchedule1.BarSelectBackColorTo = System.Drawing.Color.Empty
        Me.DbicSchedule1.BarSelectBorderColor = System.Drawing.Color.Empty
        Me.DbicSchedule1.BarSelectForeColor = System.Drawing.Color.Empty
        Me.DbicSchedule1.BodyForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DbicSchedule1.CornerColor = System.Drawing.Color.Empty
        Me.DbicSchedule1.Culture = New System.Globalization.CultureInfo("en-CA")
        Me.DbicSchedule1.CurrentTimeColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.DbicSchedule1.CurrentTimeColorTo = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.DbicSchedule1.DisplayHeader = False
        Me.DbicSchedule1.DisplayTitle = True
        Me.DbicSchedule1.DragLineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.EditAutoSize = False
        Me.DbicSchedule1.Enabled = False
        Me.DbicSchedule1.FocusColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.DbicSchedule1.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbicSchedule1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.GridFrequency = 24
        Me.DbicSchedule1.GuideSelectColor = System.Drawing.Color.Empty
        Me.DbicSchedule1.HeaderBackColorTo = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.HeaderColor = System.Drawing.Color.Empty
        Me.DbicSchedule1.HeaderTextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.DbicSchedule1.ItemDragColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DbicSchedule1.ItemHeightOffset = 30
        Me.DbicSchedule1.LineArrowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DbicSchedule1.LinkLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DbicSchedule1.ListBackColor = System.Drawing.Color.Blue
        Me.DbicSchedule1.ListForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.ListWidth = 370
        Me.DbicSchedule1.Location = New System.Drawing.Point(17, 110)
        Me.DbicSchedule1.MapLineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DbicSchedule1.MaskColor = System.Drawing.Color.Empty
        Me.DbicSchedule1.Name = "DbicSchedule1"
        Me.DbicSchedule1.PercentColor = System.Drawing.Color.DimGray
        Me.DbicSchedule1.PreColumnBackColorTo = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.PrintItemBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.RulerBackColor = System.Drawing.Color.Blue
        Me.DbicSchedule1.RulerBackColorTo = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.DbicSchedule1.RulerFillType = Dbi.enumFillType.dbiVerticalLinearFill
        Me.DbicSchedule1.RulerFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbicSchedule1.RulerForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DbicSchedule1.RulerSelectColor = System.Drawing.Color.Empty
        Me.DbicSchedule1.RulerTitleBackColor = System.Drawing.Color.Blue
        Me.DbicSchedule1.RulerTitleBackColorTo = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.RulerTitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbicSchedule1.RulerTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.SchedAltColorEven = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.SchedAltColorOdd = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.DbicSchedule1.ScheduleBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.Schedules.Add(Me.DbiScheduleObject1)
        Me.DbicSchedule1.SelectedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.SelectedForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.DbicSchedule1.Size = New System.Drawing.Size(1285, 587)
        Me.DbicSchedule1.SnapToGrid = True
        Me.DbicSchedule1.SplitterBarColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.TabIndex = 45
        Me.DbicSchedule1.Text = "DbiSchedule1"
        Me.DbicSchedule1.TimeBarBackColor = System.Drawing.Color.Black
        Me.DbicSchedule1.TimeBarBackColorTo = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.DbicSchedule1.TimeBarBorderColor = System.Drawing.Color.White
        Me.DbicSchedule1.TimeBarBorderType = Dbi.enumBorderType.dbiRaisedInset
        Me.DbicSchedule1.TimeBarFillType = Dbi.enumFillType.dbiVerticalLinearFill
        Me.DbicSchedule1.TimeBarFont = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbicSchedule1.TimeBarForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.TimeBarWordWrap = True
        Me.DbicSchedule1.TimeDistance = 24
        Me.DbicSchedule1.TipsBackColor = System.Drawing.Color.WhiteSmoke
        Me.DbicSchedule1.TipsBackColorTo = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.TipsBorderType = Dbi.enumBorderType.dbiBorderThin
        Me.DbicSchedule1.TipsOnOverBar = True
        Me.DbicSchedule1.TitleAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DbicSchedule1.TitleBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.TitleBackColorTo = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbicSchedule1.TitleBorder = Dbi.enumBorderType.dbiBorderThin
        Me.DbicSchedule1.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbicSchedule1.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.DbicSchedule1.TitleHeight = 34
        Me.DbicSchedule1.TitleText = "Gantt Title "
        Me.DbicSchedule1.WeekendDays.Add(System.DayOfWeek.Saturday)
        Me.DbicSchedule1.WeekendDays.Add(System.DayOfWeek.Sunday)
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1537, 743)
        Me.Controls.Add(Me.ButtonNotes)
        Me.Controls.Add(Me.PanelInfo)
        Me.Controls.Add(Me.PanelGanttParameters)
        Me.Controls.Add(Me.DbicSchedule1)
        Me.Controls.Add(Me.ButtonHideShowPI)
        Me.Controls.Add(Me.ButtonResources)
        Me.Controls.Add(Me.PanelResources)
        Me.Controls.Add(Me.ButtonPrintChart)
        Me.Controls.Add(Me.ButtonEditChart)
        Me.Controls.Add(Me.ButtonLoadChart)
        Me.Controls.Add(Me.ButtonSaveChart)
        Me.Controls.Add(Me.ButtonClearChart)
        Me.Controls.Add(Me.groupBoxBuild)
        Me.Controls.Add(Me.Label8)
        Me.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.SteelBlue
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "dbicSchedule Gantt Demo"
        Me.groupBoxBuild.ResumeLayout(False)
        Me.groupBoxBuild.PerformLayout()
        CType(Me.PictureBoxMilestone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxTask, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxPhase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxProject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripListItems.ResumeLayout(False)
        Me.ContextMenuStripToolbars.ResumeLayout(False)
        Me.PanelResources.ResumeLayout(False)
        Me.PanelResources.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DbiScheduleYear As Dbi.WinControl.Schedule.dbiScheduleObject
    Private WithEvents groupBoxBuild As GroupBox
    Friend WithEvents PictureBoxProject As PictureBox
    Friend WithEvents PictureBoxTask As PictureBox
    Friend WithEvents PictureBoxPhase As PictureBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents ButtonClearChart As Button
    Friend WithEvents DbiScheduleObject1 As Dbi.WinControl.Schedule.dbiScheduleObject
    Friend WithEvents Label7 As Label
    Friend WithEvents PictureBoxMilestone As PictureBox
    Friend WithEvents ContextMenuStripListItems As ContextMenuStrip
    Friend WithEvents EditListItem As ToolStripMenuItem
    Friend WithEvents DeleteListItem As ToolStripMenuItem
    Friend WithEvents ButtonSaveChart As Button
    Friend WithEvents ButtonLoadChart As Button
    Friend WithEvents SaveFileDialogChart As SaveFileDialog
    Friend WithEvents OpenFileDialogLoadChart As OpenFileDialog
    Friend WithEvents ButtonEditChart As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents ToolTipBuild As ToolTip
    Friend WithEvents ContextMenuStripToolbars As ContextMenuStrip
    Friend WithEvents ResourcesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatusToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CompleteToolStripMenuItemStatus0 As ToolStripMenuItem
    Friend WithEvents CompleteToolStripMenuItemStatus10 As ToolStripMenuItem
    Friend WithEvents CompleteToolStripMenuItemStatus20 As ToolStripMenuItem
    Friend WithEvents CompleteToolStripMenuItemStatus30 As ToolStripMenuItem
    Friend WithEvents CompleteToolStripMenuItemStatus40 As ToolStripMenuItem
    Friend WithEvents CompleteToolStripMenuItemStatus50 As ToolStripMenuItem
    Friend WithEvents CompleteToolStripMenuItemStatus60 As ToolStripMenuItem
    Friend WithEvents CompleteToolStripMenuItemStatus70 As ToolStripMenuItem
    Friend WithEvents CompleteToolStripMenuItemStatus80 As ToolStripMenuItem
    Friend WithEvents CompleteToolStripMenuItemStatus90 As ToolStripMenuItem
    Friend WithEvents CompleteToolStripMenuItemStatus100 As ToolStripMenuItem
    Friend WithEvents TimerShowLoad As Timer
    Friend WithEvents ButtonPrintChart As Button
    Friend WithEvents PanelResources As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents TextBoxResourceName As TextBox
    Friend WithEvents ListBoxResources As ListBox
    Friend WithEvents ButtonDeleteResource As Button
    Friend WithEvents ButtonAddResource As Button
    Friend WithEvents ButtonCancelAddResource As Button
    Friend WithEvents ButtonSaveResource As Button
    Friend WithEvents ButtonCloseResources As Button
    Friend WithEvents ButtonResources As Button
    Friend WithEvents TimerLoadResources As Timer
    Friend WithEvents PanelGanttParameters As Panel
    Friend WithEvents ButtonHideShowPI As Button
    Friend WithEvents PanelInfo As Panel
    Friend WithEvents ButtonNotes As Button
    Friend WithEvents TimerClearLoad As Timer
    Friend WithEvents DbicSchedule1 As Dbi.WinControl.Schedule.dbiSchedule

End Class
