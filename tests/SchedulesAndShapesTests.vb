' Tests two demo forms through the Ui helpers. In the first, check boxes hide and show schedules,
' and the test checks where VisibleSchedules places the ones that remain. In the second, the test
' clicks bars that the form draws and checks which bar is selected and how the selected bar is
' painted. Each test opens its form with Shown, gets the schedule control by its designer name,
' and ends by clicking the exit button and checking that the form was disposed.
Imports NUnit.Framework
Imports Dbi.WinControl.Schedule

''' <summary>005: showing and hiding schedules; 006: selecting a bar drawn by the form.</summary>
<TestFixture>
Public Class SchedulesAndShapesTests
    <Test>
    Public Sub HidingASchedulesClosesItsGapAndShowingItReopensIt()
        Dim form = Shown(New aldaVia.Form1())
        Dim s = Part(Of dbiSchedule)(form, "DbiSchedule1")
        Part(Of CheckBox)(form, "checkBox2").Checked = False
        Dim placed = s.VisibleSchedules()
        Assert.That(placed.Select(Function(p) p.Key), [Is].EqualTo({s.Schedules(0), s.Schedules(2)}))
        ' With the middle schedule hidden, the third schedule takes the x the middle one has when
        ' all three show (200 + 24 * 30, as the start test of this form asserts), so no gap is
        ' left where the hidden one was.
        Assert.That(placed(1).Value, [Is].EqualTo(200 + 24 * 30))
        Part(Of CheckBox)(form, "checkBox1").Checked = False
        ' With only the third schedule left, it moves to 200, the x the first placed schedule
        ' starts at.
        Assert.That(s.VisibleSchedules().Single().Value, [Is].EqualTo(200))
        Part(Of CheckBox)(form, "checkBox2").Checked = True
        Assert.That(s.VisibleSchedules().Select(Function(p) p.Key), [Is].EqualTo({s.Schedules(1), s.Schedules(2)}))
        Part(Of Button)(form, "button1").PerformClick()
        Assert.That(form.IsDisposed)
    End Sub

    <Test>
    Public Sub ClickingAShapeSelectsItAndItsSelectedLookIsDrawn()
        Dim form = Shown(New dbicScheduleUserDrawnBarShapes.Form1())
        Dim s = Part(Of dbiSchedule)(form, "dbiSchedule1")
        Paint(s)
        Dim placed = s.VisibleSchedules()(0)
        Dim arrow = s.Items(1).TimeBars(0)
        Dim r = s.BarRect(placed.Key, placed.Value, s.RowTop(1), arrow)
        ' This point is a third of the way into the arrow and 6 pixels down, inside its body. The
        ' first paint must show some other colour there, so that the later match shows the click
        ' changed the drawing.
        Dim middle As New Point(r.X + r.Width \ 3, r.Y + 6)
        Assert.That(Paint(s).GetPixel(middle.X, middle.Y).ToArgb(), [Is].Not.EqualTo(Color.FromArgb(124, 186, 237).ToArgb()))
        Mouse(s, "MouseDown", middle.X, middle.Y)
        Mouse(s, "MouseUp", middle.X, middle.Y)
        Assert.That(arrow.IsSelected)
        Assert.That(Paint(s).GetPixel(middle.X, middle.Y).ToArgb(), [Is].EqualTo(Color.FromArgb(124, 186, 237).ToArgb()), "the flat fill of a selected arrow")
        Dim notched = s.Items(2).TimeBars(0)
        r = s.BarRect(placed.Key, placed.Value, s.RowTop(2), notched)
        Mouse(s, "MouseDown", r.X + r.Width \ 2, r.Y + 5)
        Mouse(s, "MouseUp", r.X + r.Width \ 2, r.Y + 5)
        Assert.That(notched.IsSelected AndAlso Not arrow.IsSelected)
        ' Three pixels left of the notched bar's rectangle lies outside the bar itself, where the
        ' selected bar's red frame is expected.
        Assert.That(Paint(s).GetPixel(r.X - 3, r.Y + 5).ToArgb(), [Is].EqualTo(Color.Red.ToArgb()), "the red frame")
        Part(Of Button)(form, "Button1").PerformClick()
        Assert.That(form.IsDisposed)
    End Sub
End Class
