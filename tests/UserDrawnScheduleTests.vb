' Tests the user-drawn schedule demo, whose check boxes switch each of the schedule's paint events
' between the form's drawing and the control's own. SetUp shows the form, paints once and keeps
' the first placed schedule, whose key and x the X helper uses to turn hours of today into x
' positions. Each test paints and checks pixels or event arguments at known places, then clears
' one or more boxes and paints again. It then checks the control's own look or the changed layout.
' CellsRead draws the expected hour cells again on a bitmap of their own and compares them pixel
' by pixel with the painted schedule.
Imports NUnit.Framework
Imports Dbi.WinControl.Schedule

''' <summary>003: what the form draws through the control's paint events, box by box.</summary>
<TestFixture>
Public Class UserDrawnScheduleTests
    Private form As dbicScheduleUserDrawnSchedule.Form1
    Private schedule As dbiSchedule
    ''' <summary>
    ''' Taken after SetUp's first paint.
    ''' </summary>
    Private first As KeyValuePair(Of dbiScheduleObject, Integer)

    <SetUp>
    Public Sub Open()
        form = Shown(New dbicScheduleUserDrawnSchedule.Form1())
        schedule = Part(Of dbiSchedule)(form, "dbiSchedule1")
        Paint(schedule)
        first = schedule.VisibleSchedules()(0)
    End Sub

    <TearDown>
    Public Sub Close()
        If Not form.IsDisposed Then form.Close()
    End Sub

    Private Function Box(name As String) As CheckBox
        Return Part(Of CheckBox)(form, name)
    End Function

    ''' <summary>
    ''' Turns hours from today's midnight into an x on the first schedule, so 7.5 means 07:30.
    ''' </summary>
    Private Function X(hours As Double) As Integer
        Return schedule.TimeToX(first.Key, first.Value, Date.Today.AddHours(hours))
    End Function

    ''' <summary>
    ''' Whether the hour cells from 07:00 on show the texts as the form draws them: centred, white,
    ''' on its fill. Each cell is drawn again on a picture of its own and compared inside its edges.
    ''' </summary>
    Private Function CellsRead(pic As Bitmap, top As Integer, height As Integer, fill As Color, font As Font, ParamArray texts() As String) As Boolean
        ' Text i belongs to hour 7 + i. Each comparison takes a 100-pixel-wide cell starting at
        ' that hour's x.
        For i = 0 To texts.Length - 1
            Using cell As New Bitmap(100, height), g = Graphics.FromImage(cell), st As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                ' The comparison is exact, so the rendering hint, fill, brush, font and centring
                ' must all match what was painted.
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                g.Clear(fill)
                g.DrawString(texts(i), font, Brushes.White, New Rectangle(0, 0, 100, height), st)
                ' A 3-pixel margin around each cell is skipped, so edges and borders do not count.
                ' The first pixel that differs returns False.
                For cx = 3 To 96
                    For cy = 3 To height - 3
                        If cell.GetPixel(cx, cy) <> pic.GetPixel(X(7 + i) + cx, top + cy) Then Return False
                    Next
                Next
            End Using
        Next
        Return True
    End Function

    ''' <summary>A cell's text as the form writes it: the hour in the culture's short time, and a count.</summary>
    Private Shared Function Cell(hour As Integer, count As Integer) As String
        ' For example, hour 8 with count 2 gives today's 08:00 in the culture's short time, then "
        ' - 2".
        Return Date.Today.AddHours(hour).ToShortTimeString() & " - " & count
    End Function

    <Test>
    Public Sub HeaderLineShowsTheFormsHeaderUntilItsBoxIsCleared()
        Dim pic = Paint(schedule)
        Assert.That(pic.GetPixel(10, schedule.HeaderTop + 10).ToArgb(), [Is].EqualTo(Color.FromArgb(&HDD, &HDD, &HDD).ToArgb()), "the globe")
        Assert.That(pic.GetPixel(first.Value + 15, schedule.HeaderTop + 20).ToArgb(), [Is].EqualTo(Color.FromArgb(&HDD, &HDD, &HDD).ToArgb()), "the warning")
        Dim rowsTop = schedule.RowsTop
        Box("chkUserDrawnHeader").Checked = False
        Paint(schedule)
        ' Clearing the box removes the header line, and the rows move up by 56 pixels.
        Assert.That(schedule.RowsTop, [Is].EqualTo(rowsTop - 56))
    End Sub

    <Test>
    Public Sub FooterCountsTrucksInDockPerHour()
        Dim pic = Paint(schedule)
        ' Footer cells are 24 high, navy, in the form's medium font. The counts follow the
        ' bookings (dock 2 08:00–11:00, dock 3 07:00–09:00, dock 7 09:00–11:30): 07:00 has dock 3,
        ' 08:00 has docks 2 and 3, 09:00 and 10:00 have docks 2 and 7, 11:00 has dock 7 and 12:00
        ' none.
        Assert.That(CellsRead(pic, schedule.FooterTop, 24, Color.Navy, Part(Of Font)(form, "FONT_MEDIUM"),
                              Cell(7, 1), Cell(8, 2), Cell(9, 2), Cell(10, 2), Cell(11, 1), Cell(12, 0)))
        Dim rowsBottom = schedule.RowsBottom
        Box("chkUserDrawnFooter").Checked = False
        Paint(schedule)
        ' Without the footer, the rows reach 24 pixels further down.
        Assert.That(schedule.RowsBottom, [Is].EqualTo(rowsBottom + 24))
    End Sub

    <Test>
    Public Sub BuildingRowsCountTheirOwnDocksWhileTheirBoxIsChecked()
        Dim font = Part(Of Font)(form, "FONT_SMALL")
        Dim pic = Paint(schedule)
        ' Row 0 is Building A, which counts only its own docks: dock 3 at 07:00, docks 2 and 3 at
        ' 08:00, then dock 2 alone until 11:00. Row 5 is Building B, whose dock 7 is booked from
        ' 09:00 to 11:30.
        Assert.That(CellsRead(pic, schedule.RowTop(0), schedule.RowHeight, Color.Blue, font, Cell(7, 1), Cell(8, 2), Cell(9, 1), Cell(10, 1), Cell(11, 0)))
        Assert.That(CellsRead(pic, schedule.RowTop(5), schedule.RowHeight, Color.Blue, font, Cell(7, 0), Cell(8, 0), Cell(9, 1), Cell(10, 1), Cell(11, 1)))
        Box("chkUserDrawnLines").Checked = False
        ' With the box cleared, the 07:00 cell no longer matches the form's drawing.
        Assert.That(CellsRead(Paint(schedule), schedule.RowTop(0), schedule.RowHeight, Color.Blue, font, Cell(7, 1)), [Is].False)
    End Sub

    <Test>
    Public Sub RulerValuesAreWhiteAndSpelledOutWhileTheirBoxIsChecked()
        Dim seen As New Dictionary(Of Integer, ValuePointEventArgs)
        ' Keeps the last event raised for each ruler value, so a repaint overwrites every value it
        ' raises again.
        AddHandler schedule.ValuePoint, Sub(sender, e) seen(e.Value) = e
        Paint(schedule)
        Assert.That({seen(7).Text, seen(8).Text, seen(12).Text, seen(16).Text}, [Is].EqualTo({"SEVEN am", "EIGHT am", "NOON", "FOUR pm"}))
        Assert.That(seen(7).Font.Bold AndAlso seen(12).Font.Size = 14)
        Assert.That(seen.Values.All(Function(e) e.ForeColor = Color.White))
        Box("chkValuePoint").Checked = False
        Paint(schedule)
        ' Clearing the box brings back the plain number, while the fore colour stays white.
        Assert.That(seen(7).Text, [Is].EqualTo("7"))
        Assert.That(seen(7).ForeColor, [Is].EqualTo(Color.White))
    End Sub

    <Test>
    Public Sub BarsAreTrucksWithBoxesAfterThemByTheirBoxes()
        Dim dock2 = schedule.Items(0).Items(1)
        Dim r = schedule.BarRect(first.Key, first.Value, schedule.RowTop(2), dock2.TimeBars(0))
        Dim placeholder = Color.FromArgb(&HDD, &HDD, &HDD).ToArgb()
        Dim pic = Paint(schedule)
        Assert.That(pic.GetPixel(r.X + 5, r.Y + 10).ToArgb(), [Is].EqualTo(placeholder), "the cab")
        ' The boxes are sampled 10 pixels in from the bar's right edge, 5 below the top of a
        ' 22-pixel strip centred in the bar.
        Assert.That(pic.GetPixel(r.Right - 10, r.Y + (r.Height - 22) \ 2 + 5).ToArgb(), [Is].EqualTo(placeholder), "the boxes")
        Box("chkUserDrawnTimeBars").Checked = False
        Box("chkUserDrawnTimeAfter").Checked = False
        pic = Paint(schedule)
        ' With both boxes cleared, the control's own blue bar shows at both sample points.
        Assert.That(pic.GetPixel(r.X + 5, r.Y + 10).ToArgb(), [Is].EqualTo(Color.Blue.ToArgb()), "the control's own bar")
        Assert.That(pic.GetPixel(r.Right - 10, r.Y + (r.Height - 22) \ 2 + 5).ToArgb(), [Is].EqualTo(Color.Blue.ToArgb()))
    End Sub

    <Test>
    Public Sub RulerIsDrawnInTwoPassesWithWeeksInItsTitles()
        Dim titles As New List(Of String)
        AddHandler schedule.UserDrawnRulerTitle, Sub(sender, e) titles.Add(e.Text)
        Dim pic = Paint(schedule)
        ' Today's week is counted with the en-US calendar, using the first-day rule and weeks
        ' starting on Sunday.
        Dim week = New Globalization.CultureInfo("en-US").Calendar.GetWeekOfYear(Date.Today, Globalization.CalendarWeekRule.FirstDay, DayOfWeek.Sunday)
        Assert.That(titles(0), [Is].EqualTo(Date.Today.ToLongDateString() & " | Week " & week))
        Dim rulerHeight = schedule.RowsTop - schedule.RulerTop
        ' Just before 08:00 and 2 pixels above the rows lie the ruler's grey steps. The rows' top
        ' edge is the black bottom line.
        Assert.That(pic.GetPixel(X(7.9), schedule.RowsTop - 2).ToArgb(), [Is].EqualTo(Color.Gray.ToArgb()), "the steps")
        Assert.That(pic.GetPixel(X(7.9), schedule.RowsTop).ToArgb(), [Is].EqualTo(Color.Black.ToArgb()), "the bottom line")
        ' 150 pixels left of 17:00, near the ruler's top, is where the truck image is expected.
        Assert.That(pic.GetPixel(X(17) - 150, schedule.RulerTop + 10).ToArgb(), [Is].EqualTo(Color.FromArgb(&HDD, &HDD, &HDD).ToArgb()), "the truck")
        Box("chkUserDrawnRuler").Checked = False
        Box("chkUserDrawnTitle").Checked = False
        titles.Clear()
        pic = Paint(schedule)
        ' With the title box cleared, the first title is the long date alone.
        Assert.That(titles(0), [Is].EqualTo(Date.Today.ToLongDateString()))
        Assert.That(pic.GetPixel(X(17) - 150, schedule.RulerTop + 10).ToArgb(), [Is].Not.EqualTo(Color.FromArgb(&HDD, &HDD, &HDD).ToArgb()))
    End Sub

    <Test>
    Public Sub LunchIsDrawnByTheFormOrByTheControl()
        Dim left = X(12)
        ' Row 1 is the first dock of Building A, and its lunch area starts at 12:00.
        Dim y = schedule.RowTop(1) + schedule.RowHeight \ 2
        ' The form draws its navy border on the left edge of the lunch area.
        Assert.That(Paint(schedule).GetPixel(left, y).ToArgb(), [Is].EqualTo(Color.Navy.ToArgb()), "the form's border")
        Box("chkUserDrawnCustomArea").Checked = False
        Dim pic = Paint(schedule)
        Assert.That(pic.GetPixel(left, y).ToArgb(), [Is].EqualTo(Color.Blue.ToArgb()), "the control's own area")
        ' Forty pixels further in is still the control's blue fill.
        Assert.That(pic.GetPixel(left + 40, y).ToArgb(), [Is].EqualTo(Color.Blue.ToArgb()))
    End Sub

    <Test>
    Public Sub ScrollAreasAreBlocksOrThinBarsByTheirBoxes()
        Dim pic = Paint(schedule)
        For Each area In {schedule.ListScrollRect, schedule.SchedScrollRect, schedule.VertScrollRect}
            ' Five pixels in from each area's top-left corner shows the blue block the form draws,
            ' and none of the control's scroll bars is visible.
            Assert.That(pic.GetPixel(area.X + 5, area.Y + 5).ToArgb(), [Is].EqualTo(Color.Blue.ToArgb()))
        Next
        Assert.That(schedule.Controls.OfType(Of ScrollBar).Any(Function(b) b.Visible), [Is].False)
        Box("chkUserDrawnScroll").Checked = False
        Box("chkUserDrawnScheduleScroll").Checked = False
        Box("chkUserDrawnVerticalScroll").Checked = False
        Paint(schedule)
        Assert.That(schedule.Controls.OfType(Of ScrollBar).Count(Function(b) b.Visible), [Is].EqualTo(3))
        ' When not user-drawn, the control's horizontal bars are thinner than ScrollSize.
        Assert.That(schedule.Controls.OfType(Of HScrollBar).All(Function(b) b.Height < dbiSchedule.ScrollSize))
    End Sub

    <Test>
    Public Sub HoverExplainsABoxAndExitCloses()
        Dim label = Part(Of Label)(form, "lblDescription")
        ' Mouse enter and leave are raised through the protected handlers, so the form's hover
        ' text appears and then clears.
        Dim hover = GetType(Control).GetMethod("OnMouseEnter", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        hover.Invoke(Box("chkUserDrawnFooter"), {EventArgs.Empty})
        Assert.That(label.Text, [Does].StartWith("NOTE: The UserDrawnFooter event"))
        GetType(Control).GetMethod("OnMouseLeave", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Box("chkUserDrawnFooter"), {EventArgs.Empty})
        Assert.That(label.Text, [Is].Empty)
        hover.Invoke(Box("chkUserDrawnScroll"), {EventArgs.Empty})
        Assert.That(label.Text, [Does].Contain("UserDrawnListScrollArea"))
        Part(Of Button)(form, "button1").PerformClick()
        Assert.That(form.IsDisposed)
    End Sub
End Class
