' Tests the scrollbar-options demo form. Its radio buttons choose how each of the schedule's three
' scroll areas is drawn, and its own zoom and row-height scroll bars sit on areas the schedule
' reserves for them. SetUp gives each test a newly shown form and a first paint, and TearDown
' closes the form unless the test already did. After each radio button or check box change, the
' tests paint again before they check visibility, bounds or pixels. Scroll bar moves go through
' ScrollBar's protected OnScroll, so that the form's Scroll handlers run as they would for a
' user's drag.
Imports NUnit.Framework
Imports Dbi.WinControl.Schedule

''' <summary>001: scroll area kinds, the reserved areas the form's own scroll bars lie on, zoom and row height.</summary>
<TestFixture>
Public Class ScrollbarOptionsTests
    Private form As dbicScheduleScrollbarOptions.Form1
    Private schedule As dbiSchedule

    <SetUp>
    Public Sub Open()
        form = Shown(New dbicScheduleScrollbarOptions.Form1())
        schedule = Part(Of dbiSchedule)(form, "dbiSchedule1")
        Paint(schedule)
    End Sub

    <TearDown>
    Public Sub Close()
        If Not form.IsDisposed Then form.Close()
    End Sub

    Private Sub Choose(radio As String)
        Part(Of RadioButton)(form, radio).Checked = True
    End Sub

    ''' <summary>
    ''' Samples 5 pixels in from the area's left edge at its vertical middle, so a filled block
    ''' answers with its fill colour.
    ''' </summary>
    Private Function At(pic As Bitmap, area As Rectangle) As Color
        Return pic.GetPixel(area.X + 5, area.Y + area.Height \ 2)
    End Function

    <Test>
    Public Sub ListScrollAreaIsABarABlueBlockOrNothing()
        Choose("radioButton2")
        Dim pic = Paint(schedule)
        Assert.That(At(pic, schedule.ListScrollRect).ToArgb(), [Is].EqualTo(Color.Blue.ToArgb()))
        Choose("radioButton3")
        pic = Paint(schedule)
        Assert.That(schedule.ListScrollRect.IsEmpty)
        ' The bottom-left corner of the control is also checked not to be blue, so no block is
        ' drawn there once the list area is empty.
        Assert.That(pic.GetPixel(5, schedule.Height - 5).ToArgb(), [Is].Not.EqualTo(Color.Blue.ToArgb()))
        Choose("radioButton1")
        Paint(schedule)
        ' The regular kind puts one of the control's own visible horizontal scroll bars exactly on
        ' the list area.
        Assert.That(schedule.Controls.OfType(Of HScrollBar).Any(Function(b) b.Visible AndAlso b.Bounds = schedule.ListScrollRect))
    End Sub

    <Test>
    Public Sub TimelineBlockAndNoneHideTheZoomBarAndRegularBringsItBack()
        Dim zoom = Part(Of HScrollBar)(form, "hScrollBar1")
        Assert.That(zoom.Visible)
        Choose("RadioButton5")
        Dim pic = Paint(schedule)
        Assert.That(zoom.Visible, [Is].False)
        Assert.That(At(pic, schedule.SchedScrollRect).ToArgb(), [Is].EqualTo(Color.Blue.ToArgb()))
        Choose("RadioButton4")
        Paint(schedule)
        Assert.That(zoom.Visible, [Is].False)
        Assert.That(schedule.SchedScrollRect.IsEmpty)
        Choose("RadioButton6")
        Paint(schedule)
        Assert.That(zoom.Visible)
    End Sub

    <Test>
    Public Sub VerticalBlockAndNoneHideTheRowHeightBar()
        Dim rowBar = Part(Of VScrollBar)(form, "vScrollBar1")
        Choose("RadioButton8")
        Dim pic = Paint(schedule)
        Assert.That(rowBar.Visible, [Is].False)
        Assert.That(At(pic, schedule.VertScrollRect).ToArgb(), [Is].EqualTo(Color.Blue.ToArgb()))
        Choose("RadioButton7")
        Paint(schedule)
        Assert.That(rowBar.Visible, [Is].False)
        Assert.That(schedule.VertScrollRect.IsEmpty)
        Choose("RadioButton9")
        Paint(schedule)
        Assert.That(rowBar.Visible)
    End Sub

    <Test>
    Public Sub ReservedAreasHoldTheFormsScrollBarsUntilUnchecked()
        Dim zoom = Part(Of HScrollBar)(form, "hScrollBar1")
        Dim rowBar = Part(Of VScrollBar)(form, "vScrollBar1")
        Dim area = schedule.SchedScrollRect
        ' The zoom bar is 100 pixels wide at the right end of the timeline area. The area's
        ' coordinates are relative to the schedule, so adding the schedule's Left and Top converts
        ' them to the form's coordinates.
        Assert.That(zoom.Bounds, [Is].EqualTo(New Rectangle(schedule.Left + area.Right - 100, schedule.Top + area.Y, 100, area.Height)))
        area = schedule.VertScrollRect
        ' The row-height bar fills the bottom 100 pixels of the vertical area, converted to form
        ' coordinates the same way.
        Assert.That(rowBar.Bounds, [Is].EqualTo(New Rectangle(schedule.Left + area.X, schedule.Top + area.Bottom - 100, area.Width, 100)))
        Part(Of CheckBox)(form, "chkHorz").Checked = False
        Paint(schedule)
        Assert.That(zoom.Visible, [Is].False)
        Assert.That(schedule.Controls.OfType(Of HScrollBar).Any(Function(b) b.Visible AndAlso b.Bounds = schedule.SchedScrollRect), "the timeline bar takes the whole area back")
        Part(Of CheckBox)(form, "chkVert").Checked = False
        Paint(schedule)
        Assert.That(rowBar.Visible, [Is].False)
        Part(Of CheckBox)(form, "chkHorz").Checked = True
        Paint(schedule)
        Assert.That(zoom.Visible)
    End Sub

    ''' <summary>
    ''' Sets Value first and then raises the protected OnScroll by reflection, because assigning
    ''' Value alone raises ValueChanged but not Scroll.
    ''' </summary>
    Private Shared Sub Scroll(bar As ScrollBar, position As Integer)
        Dim onScroll = GetType(ScrollBar).GetMethod("OnScroll", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        bar.Value = position
        onScroll.Invoke(bar, {New ScrollEventArgs(ScrollEventType.EndScroll, position)})
    End Sub

    <Test>
    Public Sub ZoomBarSetsTheWidthOfAnHour()
        Dim placed = schedule.VisibleSchedules()(0)
        ' Each pair is a zoom position and the hour width it must give: 0 gives 24, 3 gives 60 and
        ' 4 gives 72. The second check measures one hour past today's midnight from the schedule's
        ' left x, since that schedule starts at today.
        For Each pair In {(0, 24), (3, 60), (4, 72)}
            Scroll(Part(Of HScrollBar)(form, "hScrollBar1"), pair.Item1)
            Assert.That(schedule.TimeDistance, [Is].EqualTo(pair.Item2))
            Assert.That(schedule.TimeToX(placed.Key, placed.Value, Date.Today.AddHours(1)) - placed.Value, [Is].EqualTo(pair.Item2))
        Next
        ' The loop leaves the zoom at 72 per hour, so the two-day schedule is 48 hours × 72 wide.
        Assert.That(schedule.ScheduleWidth(placed.Key), [Is].EqualTo(48 * 72))
    End Sub

    <Test>
    Public Sub RowHeightBarSetsTheRowHeight()
        ' The part of a row's height beyond ItemHeightOffset is taken as the font's share, and
        ' each row step must stay that share plus the offset the bar sets.
        Dim fontHeight = schedule.RowHeight - schedule.ItemHeightOffset
        Scroll(Part(Of VScrollBar)(form, "vScrollBar1"), 4)
        Paint(schedule)
        ' Position 4 gives an offset of 40, and position 0 later gives 20. The second check reads
        ' RowTop without painting again.
        Assert.That(schedule.ItemHeightOffset, [Is].EqualTo(40))
        Assert.That(schedule.RowTop(1) - schedule.RowTop(0), [Is].EqualTo(fontHeight + 40))
        Scroll(Part(Of VScrollBar)(form, "vScrollBar1"), 0)
        Assert.That(schedule.RowTop(1) - schedule.RowTop(0), [Is].EqualTo(fontHeight + 20))
    End Sub

    <Test>
    Public Sub ExitClosesTheWindow()
        Part(Of Button)(form, "button1").PerformClick()
        Assert.That(form.IsDisposed)
    End Sub
End Class
