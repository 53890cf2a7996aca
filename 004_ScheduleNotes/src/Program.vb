Imports Dbi.WinControl.Schedule

''' <summary>
''' The start: opens the note dialog on a locked note of a meeting room's 08:00 to 18:00
''' schedule, with that schedule as the calling schedule object, then writes the note as the
''' dialog left it to standard output.
''' </summary>
Module Program
    Sub Main()
        Application.EnableVisualStyles()
        Dim schedule As New dbiSchedule
        Dim room As New dbiScheduleObject(Date.Today.AddHours(8), Date.Today.AddHours(18))
        schedule.Schedules.Add(room)
        Dim note As New dbiScheduleNote With {.NoteTime = Date.Today.AddHours(19), .Text = "Projector booked for the evening talk", .Locked = True, .Schedule = room, .ImageIndex = 1}
        Application.Run(New MeetingRoomNoteDialog(note, schedule) With {.callingScheduleObject = room})
        Console.WriteLine("Note at " & note.NoteTime.ToString("g") & ": text """ & note.Text & """, locked " & note.Locked & ", icon " & note.ImageIndex & ", image " & note.ImageAlignment.ToString() & ", schedule " & If(note.Schedule Is Nothing, "none (all schedules)", "the room's"))
    End Sub
End Module
