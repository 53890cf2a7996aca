Imports Dbi.WinControl.Schedule

''' <summary>
''' The start: opens the note dialog on a locked note of a meeting room's 08:00 to 18:00
''' schedule, with that schedule as the calling schedule object.
''' </summary>
Module Program
    Sub Main()
        Application.EnableVisualStyles()
        Dim schedule As New dbiSchedule
        Dim room As New dbiScheduleObject(Date.Today.AddHours(8), Date.Today.AddHours(18))
        schedule.Schedules.Add(room)
        Dim note As New dbiScheduleNote With {.NoteTime = Date.Today.AddHours(19), .Text = "Projector booked for the evening talk", .Locked = True, .Schedule = room, .ImageIndex = 1}
        Application.Run(New MeetingRoomNoteDialog(note, schedule) With {.callingScheduleObject = room})
    End Sub
End Module
