' Starts each demo program through its own Main using RunProgram and checks the first window it
' shows: its rows, schedules, bars and some painted pixels. RunProgram paints every schedule on
' that window before the check runs and closes the window afterwards. Any assertion that fails
' inside the check is thrown again once Main returns. The note-dialog test also captures console
' output, because the program writes the note there and the test reads it after Main returns.
Imports NUnit.Framework
Imports Dbi.WinControl.Schedule

''' <summary>Each program opens from its own start with its rows, bars and schedules.</summary>
<TestFixture>
Public Class StartTests
    <Test>
    Public Sub ScrollbarOptionsOpensTwentyRowsWithSilverOddRowsOverTwoDays()
        RunProgram(GetType(dbicScheduleScrollbarOptions.Form1),
            Sub(f)
                Dim s = Part(Of dbiSchedule)(f, "dbiSchedule1")
                Dim pic = Paint(s)
                Assert.That(s.Items.Select(Function(i) i.Text), [Is].EqualTo(Enumerable.Range(1, 20).Select(Function(i) "Item " & i)))
                Assert.That({s.Schedules(0).Start, s.Schedules(0).End}, [Is].EqualTo({Date.Today, Date.Today.AddDays(2)}))
                ' Row 1 is silver and row 0 is not, so the alternate colour falls on the odd rows
                ' counted from zero.
                Assert.That(pic.GetPixel(5, s.RowTop(1) + 2).ToArgb(), [Is].EqualTo(Color.Silver.ToArgb()))
                Assert.That(pic.GetPixel(5, s.RowTop(0) + 2).ToArgb(), [Is].Not.EqualTo(Color.Silver.ToArgb()))
            End Sub)
    End Sub

    <Test>
    Public Sub ColdStorageBoardOpensWithBuildingsDocksLunchAndBookings()
        RunProgram(GetType(dbicScheduleUserDrawnSchedule.Form1),
            Sub(f)
                Dim s = Part(Of dbiSchedule)(f, "dbiSchedule1")
                Dim pic = Paint(s)
                Assert.That(s.TitleText, [Is].EqualTo("Cool Cold Storage"))
                ' Only the first ten characters of each building's text are compared, so any text
                ' after the name is ignored.
                Assert.That(s.Items.Select(Function(b) b.Text.Substring(0, 10)), [Is].EqualTo({"Building A", "Building B", "Building C"}))
                Assert.That(s.Items.All(Function(b) b.Header AndAlso b.ReadOnly AndAlso b.Items.Count = 4))
                Dim docks = s.Items.SelectMany(Function(b) b.Items).ToList()
                ' Every dock has exactly one custom area, from 12:00 to 13:00 today.
                Assert.That(docks.All(Function(d) d.CustomAreas.Single().Start = Date.Today.AddHours(12) AndAlso d.CustomAreas.Single().End = Date.Today.AddHours(13)))
                ' Each booked dock becomes its text plus its first bar's start and end times, so
                ' one list shows which docks are booked and when.
                Dim booked = docks.Where(Function(d) d.TimeBars.Count > 0).Select(Function(d) d.Text & " " & d.TimeBars(0).Start.ToString("HH:mm") & "-" & d.TimeBars(0).End.ToString("HH:mm"))
                Assert.That(booked, [Is].EqualTo({"Loading Dock - 2 08:00-11:00", "Loading Dock - 3 07:00-09:00", "Loading Dock - 7 09:00-11:30"}))
                ' Six schedules, one for each day starting today, each beginning at 07:00 and
                ' lasting ten hours.
                Assert.That(s.Schedules.Select(Function(o) o.Start), [Is].EqualTo(Enumerable.Range(0, 6).Select(Function(i) Date.Today.AddDays(i).AddHours(7))))
                Assert.That(s.Schedules.All(Function(o) o.End = o.Start.AddHours(10)))
                Dim first = s.VisibleSchedules()(0)
                ' 12:30 lies inside the lunch area, and row 1 is the first dock under Building A.
                Dim lunchX = s.TimeToX(first.Key, first.Value, Date.Today.AddHours(12.5))
                Assert.That(pic.GetPixel(lunchX, s.RowTop(1) + 3).ToArgb(), [Is].EqualTo(Color.Blue.ToArgb()))
            End Sub)
    End Sub

    <Test>
    Public Sub NoteDialogOpensOnTheNoteAsItHoldsIt()
        ' Console output goes into a writer while Main runs and is restored afterwards, so the
        ' program's printed text can be checked at the end.
        Dim terminal = Console.Out, written As New IO.StringWriter()
        Console.SetOut(written)
        RunProgram(GetType(ScheduleNotes.Program),
            Sub(f)
                ' The first window this program shows is the note dialog itself, so the form
                ' handed to the check is cast to that type.
                Dim dialog = DirectCast(f, ScheduleNotes.MeetingRoomNoteDialog)
                Dim note = dialog.note2Edit
                Assert.That(dialog.callingScheduleObject, [Is].SameAs(note.Schedule))
                ' The label joins the long date and the short time with two spaces.
                Assert.That(dialog.LabelDateTimeofNote.Text, [Is].EqualTo(note.NoteTime.ToLongDateString() & "  " & note.NoteTime.ToShortTimeString()))
                Assert.That(dialog.TextBoxNoteDescription.Text, [Is].EqualTo(note.Text))
                Assert.That(dialog.CheckBoxLocked.Checked, [Is].True)
                Assert.That(dialog.CheckBoxAllSchedules.Checked, [Is].False)
                Assert.That(dialog.RadioButtonIconWarning.Checked, [Is].True)
                Assert.That(dialog.ComboBoxImageAlignment.Text, [Is].EqualTo(note.ImageAlignment.ToString()))
                Assert.That(dialog.NotesImageList.Images.Count, [Is].EqualTo(5))
                Assert.That(dialog.RadioButtonIconDefault.Image, [Is].Not.Null)
            End Sub)
        Console.SetOut(terminal)
        ' After the dialog closes, the program's printed line must still hold the note as it was
        ' loaded: its text, locked flag, icon, alignment and schedule.
        Assert.That(written.ToString(), [Does].Contain(": text ""Projector booked for the evening talk"", locked True, icon 1, image MiddleLeft, schedule the room's"), "the note as the dialog left it")
    End Sub

    <Test>
    Public Sub TimeDistanceDemoLaysThreeSchedulesSideBySideAndMarksOverlaps()
        RunProgram(GetType(aldaVia.Form1),
            Sub(f)
                Dim s = Part(Of dbiSchedule)(f, "DbiSchedule1")
                Paint(s)
                Assert.That(s.Items.Count, [Is].EqualTo(20))
                Dim placed = s.VisibleSchedules()
                ' The three schedules' x positions grow from left to right, starting at 200, so
                ' they lie side by side.
                Assert.That(placed.Select(Function(p) p.Value), [Is].EqualTo({200, 200 + 24 * 30, 200 + 24 * 30 + 25 * 24 * 48}))
                ' The second schedule starts on the first day of the current month.
                Assert.That(s.Schedules(1).Start, [Is].EqualTo(New Date(Date.Today.Year, Date.Today.Month, 1)))
                Dim first = placed(0)
                Dim y = s.RowTop(0) + s.RowHeight \ 2
                ' Two drags along row 0 leave two bars; the second drag runs from right to left.
                ' 05:00 lies in the span both drags cover, while 03:00 lies only in the first.
                Drag(s, s.TimeToX(first.Key, first.Value, Date.Today.AddHours(2)), y, s.TimeToX(first.Key, first.Value, Date.Today.AddHours(6)), y)
                Drag(s, s.TimeToX(first.Key, first.Value, Date.Today.AddHours(9)), y, s.TimeToX(first.Key, first.Value, Date.Today.AddHours(4)), y)
                Assert.That(s.Items(0).TimeBars.Count, [Is].EqualTo(2))
                Dim pic = Paint(s)
                ' Near the top of the row, the time both bars cover is painted medium violet red,
                ' and a time covered by one bar only is not.
                Assert.That(pic.GetPixel(s.TimeToX(first.Key, first.Value, Date.Today.AddHours(5)), s.RowTop(0) + 2).ToArgb(), [Is].EqualTo(Color.MediumVioletRed.ToArgb()))
                Assert.That(pic.GetPixel(s.TimeToX(first.Key, first.Value, Date.Today.AddHours(3)), s.RowTop(0) + 2).ToArgb(), [Is].Not.EqualTo(Color.MediumVioletRed.ToArgb()))
            End Sub)
    End Sub

    <Test>
    Public Sub BarShapesOpenWithFiveBarsDrawnByTheirTag()
        RunProgram(GetType(dbicScheduleUserDrawnBarShapes.Form1),
            Sub(f)
                Dim s = Part(Of dbiSchedule)(f, "dbiSchedule1")
                Dim pic = Paint(s)
                Assert.That(s.Items.Count, [Is].EqualTo(7))
                ' SingleOrDefault gives 0 for a row without bars, so each zero stands for a row
                ' with no bar or a bar tagged 0. The other rows carry tags 1 to 5.
                Assert.That(s.Items.Select(Function(i) i.TimeBars.Select(Function(b) CInt(b.Tag)).SingleOrDefault()), [Is].EqualTo({0, 1, 2, 3, 4, 0, 5}))
                Dim placed = s.VisibleSchedules()(0)
                Dim arrow = s.BarRect(placed.Key, placed.Value, s.RowTop(1), s.Items(1).TimeBars(0))
                Dim middle = pic.GetPixel(arrow.X + arrow.Width \ 3, arrow.Y + arrow.Height \ 2)
                ' The arrow's sampled pixel must have at least 60 more blue than red.
                Assert.That(middle.B, [Is].GreaterThan(middle.R + 60), "the arrow's blue gradient")
                Dim oval = s.BarRect(placed.Key, placed.Value, s.RowTop(3), s.Items(3).TimeBars(0))
                ' One pixel in from the corner of the oval's rectangle lies outside the oval's
                ' curve, so the plain bar colour there would mean the control's bar was still
                ' drawn.
                Assert.That(pic.GetPixel(oval.X + 1, oval.Y + 1).ToArgb(), [Is].Not.EqualTo(s.TimeBarBackColor.ToArgb()), "no plain bar under the oval")
                Dim stitched = s.BarRect(placed.Key, placed.Value, s.RowTop(6), s.Items(6).TimeBars(0))
                ' Every pixel across the stitched bar's width, 10 below its top, must show the
                ' same grey. The list of x values that differ from it must be empty.
                Assert.That(Enumerable.Range(stitched.X, stitched.Width).Where(Function(x) pic.GetPixel(x, stitched.Y + 10).ToArgb() <> Color.FromArgb(&HDD, &HDD, &HDD).ToArgb()), [Is].Empty, "no gap in the bar stitched from images")
            End Sub)
    End Sub
End Class
