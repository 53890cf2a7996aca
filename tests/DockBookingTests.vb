' Checks the dock booking rules by dragging the mouse over the schedule of a fresh form in each
' test. Open paints the schedule so rows and times have positions, then keeps the first visible
' schedule and the three docks, which the tests reach as rows 1 to 3. X turns hours after midnight
' today into a pixel, Y gives a row's middle, and Times lists a dock's bars as HH:mm ranges.
Imports NUnit.Framework
Imports Dbi.WinControl
Imports Dbi.WinControl.Schedule

''' <summary>003: the dock booking rules, with bookings drawn, moved and sized by the mouse.</summary>
<TestFixture>
Public Class DockBookingTests
    Private form As dbicScheduleUserDrawnSchedule.Form1
    Private schedule As dbiSchedule
    Private first As KeyValuePair(Of dbiScheduleObject, Integer)
    Private dock1, dock2, dock3 As dbiNodeItem

    <SetUp>
    Public Sub Open()
        form = Shown(New dbicScheduleUserDrawnSchedule.Form1())
        schedule = Part(Of dbiSchedule)(form, "dbiSchedule1")
        Paint(schedule)
        first = schedule.VisibleSchedules()(0)
        dock1 = schedule.Items(0).Items(0)
        dock2 = schedule.Items(0).Items(1)
        dock3 = schedule.Items(0).Items(2)
    End Sub

    <TearDown>
    Public Sub Close()
        form.Close()
    End Sub

    Private Function X(hours As Double) As Integer
        Return schedule.TimeToX(first.Key, first.Value, Date.Today.AddHours(hours))
    End Function

    Private Function Y(row As Integer) As Integer
        Return schedule.RowTop(row) + schedule.RowHeight \ 2
    End Function

    Private Shared Function Times(row As dbiNodeItem) As String()
        Return row.TimeBars.Select(Function(b) b.Start.ToString("HH:mm") & "-" & b.End.ToString("HH:mm")).ToArray()
    End Function

    <Test>
    Public Sub ShortBookingIsStretchedToTwoHoursAndRefusedWhenItThenOverlaps()
        ' A one-hour drawing from 13 to 14 comes out as 13:00-15:00, while 7 to 7.5 on dock2,
        ' stretched to two hours, would overlap its 08:00-11:00 and is refused.
        Drag(schedule, X(13), Y(1), X(14), Y(1))
        Assert.That(Times(dock1), [Is].EqualTo({"13:00-15:00"}))
        Drag(schedule, X(7), Y(2), X(7.5), Y(2))
        Assert.That(Times(dock2), [Is].EqualTo({"08:00-11:00"}))
    End Sub

    <Test>
    Public Sub ResizeUnderTwoHoursIsRefused()
        ' X(9) - 1 grabs the end edge of the 07:00-09:00 bar; ending it at 8:30 leaves 1.5 hours
        ' and is refused, while ending it at 10 is kept.
        Drag(schedule, X(9) - 1, Y(3), X(8.5), Y(3))
        Assert.That(Times(dock3), [Is].EqualTo({"07:00-09:00"}))
        Drag(schedule, X(9) - 1, Y(3), X(10), Y(3))
        Assert.That(Times(dock3), [Is].EqualTo({"07:00-10:00"}))
    End Sub

    <Test>
    Public Sub MoveOntoAnotherBookingIsUndone()
        Drag(schedule, X(8), Y(3), X(8), Y(2))
        Assert.That(Times(dock3), [Is].EqualTo({"07:00-09:00"}))
        Assert.That(Times(dock2), [Is].EqualTo({"08:00-11:00"}))
        Drag(schedule, X(8), Y(3), X(8), Y(1))
        Assert.That(Times(dock1), [Is].EqualTo({"07:00-09:00"}), "a move to a free dock stays")
        Drag(schedule, X(13), Y(1), X(15), Y(1))
        ' Moving 07:00-09:00 to start at 13 would overlap the 13:00-15:00 just drawn, so it stays
        ' where it was.
        Drag(schedule, X(8), Y(1), X(13), Y(1))
        Assert.That(Times(dock1), [Is].EqualTo({"07:00-09:00", "13:00-15:00"}))
    End Sub

    <Test>
    Public Sub ResizeOntoAnotherBookingIsUndone()
        Drag(schedule, X(13), Y(3), X(15), Y(3))
        Drag(schedule, X(9) - 1, Y(3), X(14), Y(3))
        Assert.That(Times(dock3), [Is].EqualTo({"07:00-09:00", "13:00-15:00"}))
    End Sub
End Class
