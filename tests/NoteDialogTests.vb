' Drives MeetingRoomNoteDialog through its buttons and check boxes, then checks what ends up on
' the dbiScheduleNote. Each test first calls Open, which fills the room, note and dialog fields
' shared with TearDown. Prompts raised on the way are answered through Answering, and tests assert
' on the returned texts as well as on the note and the dialog's controls.
Imports NUnit.Framework
Imports Dbi.WinControl.Schedule
Imports ScheduleNotes

''' <summary>004: the note dialog writes the note back on OK, guards unlocking, and leaves it on Cancel.</summary>
<TestFixture>
Public Class NoteDialogTests
    Private room As dbiScheduleObject
    Private note As dbiScheduleNote
    Private dialog As MeetingRoomNoteDialog

    ''' <summary>Opens the dialog as the program's start does, on a note at the given hour.</summary>
    Private Sub Open(hour As Integer, locked As Boolean, Optional imageIndex As Integer = 1, Optional onSchedule As Boolean = True)
        Dim control As New dbiSchedule
        ' The room spans 8:00 to 18:00 today, so hour 10 lies inside it and hour 19 outside it,
        ' which the unlock tests rely on.
        room = New dbiScheduleObject(Date.Today.AddHours(8), Date.Today.AddHours(18))
        control.Schedules.Add(room)
        ' Starting text "Projector" and icon index 1 let later assertions tell whether the dialog
        ' wrote anything back.
        note = New dbiScheduleNote With {.NoteTime = Date.Today.AddHours(hour), .Text = "Projector", .Locked = locked, .Schedule = If(onSchedule, room, Nothing), .ImageIndex = imageIndex}
        dialog = Shown(New MeetingRoomNoteDialog(note, control) With {.callingScheduleObject = room})
    End Sub

    <TearDown>
    Public Sub Close()
        ' OK may already have disposed the dialog, so Close runs only while it still exists.
        If Not dialog.IsDisposed Then dialog.Close()
    End Sub

    <Test>
    Public Sub OkWritesTheFieldsBackToTheNote()
        Open(10, locked:=True, onSchedule:=False)
        dialog.TextBoxNoteDescription.Text = "Whiteboard"
        dialog.RadioButtonIconImportant.Checked = True
        dialog.ComboBoxImageAlignment.SelectedItem = ContentAlignment.TopRight
        ' The note was opened without a schedule, and unchecking All schedules makes OK tie it to
        ' room, as the last assertion expects.
        dialog.CheckBoxAllSchedules.Checked = False
        dialog.OK_Button.PerformClick()
        Assert.That(dialog.DialogResult, [Is].EqualTo(DialogResult.OK))
        Assert.That(dialog.IsDisposed OrElse Not dialog.Visible)
        ' Important maps to image index 2, and Locked stays True because its check box was never
        ' touched.
        Assert.That({note.Text, note.ImageIndex, note.ImageAlignment, note.Locked, note.Schedule}, [Is].EqualTo(New Object() {"Whiteboard", 2, ContentAlignment.TopRight, True, room}))
    End Sub

    <Test>
    Public Sub EmptyTextIsRefusedWithAWarningAndTheDialogStays()
        Open(10, locked:=True)
        ' Whitespace-only text is refused the same as empty text.
        dialog.TextBoxNoteDescription.Text = "   "
        Dim said = Answering(Sub() dialog.OK_Button.PerformClick(), DialogResult.OK)
        Assert.That(said.Single(), [Does].Contain("Please enter the text for the note"))
        Assert.That(dialog.Visible AndAlso note.Text = "Projector")
    End Sub

    <Test>
    Public Sub UnlockingOutsideTheScheduleAsksAndNoLocksAgain()
        Open(19, locked:=True)
        ' Hour 19 is after the 18:00 end, so unchecking asks a question, and No puts the check
        ' back.
        Dim said = Answering(Sub() dialog.CheckBoxLocked.Checked = False, DialogResult.No)
        Assert.That(said.Single(), [Does].Contain("outside of the start and end of the selected schedule"))
        Assert.That(dialog.CheckBoxLocked.Checked AndAlso dialog.ComboBoxImageAlignment.Enabled)
        ' On Yes the box stays cleared after exactly one prompt, and All schedules becomes
        ' disabled.
        said = Answering(Sub() dialog.CheckBoxLocked.Checked = False, DialogResult.Yes)
        Assert.That(said.Count, [Is].EqualTo(1))
        Assert.That(dialog.CheckBoxLocked.Checked OrElse dialog.CheckBoxAllSchedules.Enabled, [Is].False)
    End Sub

    <Test>
    Public Sub UnlockingInsideTheScheduleAsksNothing()
        Open(10, locked:=True)
        Assert.That(Answering(Sub() dialog.CheckBoxLocked.Checked = False), [Is].Empty)
        Assert.That(dialog.CheckBoxLocked.Checked, [Is].False)
    End Sub

    <Test>
    Public Sub CancelLeavesTheNoteAsItWas()
        Open(10, locked:=True)
        dialog.TextBoxNoteDescription.Text = "Changed"
        dialog.RadioButtonIconNote.Checked = True
        ' Text and icon are edited first so that Cancel is seen to discard them.
        dialog.Cancel_Button.PerformClick()
        Assert.That(dialog.DialogResult, [Is].EqualTo(DialogResult.Cancel))
        Assert.That({note.Text, note.ImageIndex, note.Schedule}, [Is].EqualTo(New Object() {"Projector", 1, room}))
    End Sub

    <Test>
    Public Sub NoteWithoutScheduleShowsAllSchedulesAndOddIconsShowDefault()
        ' Index 7 matches no icon button, so Default is selected, and OK then writes Default's
        ' index, 4.
        Open(10, locked:=False, imageIndex:=7, onSchedule:=False)
        Assert.That(dialog.CheckBoxAllSchedules.Checked AndAlso dialog.RadioButtonIconDefault.Checked)
        Assert.That(dialog.ComboBoxImageAlignment.Enabled, [Is].False)
        dialog.OK_Button.PerformClick()
        Assert.That(note.ImageIndex, [Is].EqualTo(4))
    End Sub
End Class
