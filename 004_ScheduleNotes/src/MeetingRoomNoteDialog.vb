Imports Dbi.WinControl.Schedule

Public Class MeetingRoomNoteDialog
    Public Property note2Edit As dbiScheduleNote
    Private _callingScheduleControl As dbiSchedule

    ''' <summary>
    ''' Holds the ImageIndex of the icon radio button last changed, and is written back to the note
    ''' on OK. It starts at -1, but the constructor's call to setIconRadioButton always checks one
    ''' button, which raises CheckedChanged and replaces it.
    ''' </summary>
    Private _iconImageIndex As Object = -1
    Private _callingScheduleObject As dbiScheduleObject = Nothing
    Public Property callingScheduleObject As dbiScheduleObject
        Get
            Return _callingScheduleObject
        End Get
        Set(value As dbiScheduleObject)
            _callingScheduleObject = value
            ' Re-runs the enable rule each time a schedule object is assigned, so the lock
            ' checkbox follows the current value.
            propertyChange()
        End Set
    End Property
    Private Sub propertyChange()
        ' if the calling scheduleobject is nothing,notes are not editable

        If callingScheduleObject Is Nothing Then
            ' With no calling schedule object, the lock state shown from the note cannot be
            ' changed.
            CheckBoxLocked.Enabled = False                                                      ' disable checkbox
        Else
            CheckBoxLocked.Enabled = True                                                       ' enable checkbox
        End If
    End Sub

    Public Sub New(meetingRoomNote As dbiScheduleNote, dbiScheduleControl As dbiSchedule)

        ' This call is required by the designer.
        InitializeComponent()

        _callingScheduleControl = dbiScheduleControl

        note2Edit = meetingRoomNote
        LabelDateTimeofNote.Text = note2Edit.NoteTime.ToLongDateString & "  " & note2Edit.NoteTime.ToShortTimeString
        ' This raises CheckBoxLocked_CheckedChanged only when the note is locked, because the
        ' checkbox starts unchecked. That handler then enables the alignment combo and the
        ' all-schedules box. An unlocked note leaves both disabled, as the designer set them.
        CheckBoxLocked.Checked = note2Edit.Locked
        ' A note with no Schedule is shown as locked to all schedules. OK_Button_Click maps this
        ' back the same way.
        If note2Edit.Schedule Is Nothing Then
            CheckBoxAllSchedules.Checked = True
        Else
            CheckBoxAllSchedules.Checked = False
        End If
        ' Lists every ContentAlignment value. Setting Text afterwards selects the entry whose name
        ' matches the note's current alignment.
        ComboBoxImageAlignment.DataSource = [Enum].GetValues(GetType(ContentAlignment))
        ComboBoxImageAlignment.Text = note2Edit.ImageAlignment.ToString

        ' Image indexes 0 to 3 select their matching buttons. Any other value, such as 4 or -1,
        ' selects Default, which shows image 4.
        setIconRadioButton(note2Edit.ImageIndex)

        TextBoxNoteDescription.Text = note2Edit.Text


    End Sub



    ''' <summary>
    ''' Text that is empty or only whitespace keeps the dialog open and leaves the note unchanged.
    ''' Otherwise every field is copied back into the note before closing.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' field validation .... 

        If TextBoxNoteDescription.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter the text for the note ... ", Application.ProductName & " - Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        note2Edit.Locked = CheckBoxLocked.Checked
        note2Edit.Text = TextBoxNoteDescription.Text
        note2Edit.ImageIndex = _iconImageIndex
        ' SelectedValue is the chosen ContentAlignment from the enum list bound in the
        ' constructor.
        note2Edit.ImageAlignment = ComboBoxImageAlignment.SelectedValue

        If CheckBoxAllSchedules.Checked Then
            note2Edit.Schedule = Nothing
        Else
            ' The note is attached to whatever schedule object was assigned through
            ' callingScheduleObject.
            note2Edit.Schedule = callingScheduleObject
        End If

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub RadioButtonIcon_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonIconInformation.CheckedChanged, RadioButtonIconWarning.CheckedChanged, RadioButtonIconImportant.CheckedChanged, RadioButtonIconNote.CheckedChanged, RadioButtonIconDefault.CheckedChanged
        Dim radioButton As RadioButton = CType(sender, RadioButton)
        _iconImageIndex = radioButton.ImageIndex

    End Sub
    Private Sub setIconRadioButton(iconImageIndex As Integer)
        ' The cases follow the ImageIndex values the designer gives each radio button.
        Select Case iconImageIndex
            Case 0
                RadioButtonIconInformation.Checked = True
            Case 1
                RadioButtonIconWarning.Checked = True
            Case 2
                RadioButtonIconImportant.Checked = True
            Case 3
                RadioButtonIconNote.Checked = True
            Case Else
                RadioButtonIconDefault.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Unlocking compares the note time with the calling schedule's range. For example, with a
    ''' schedule from 9:00 to 17:00 and a note at 18:30, the compare with End is above zero, so the
    ''' user is asked to confirm.
    ''' </summary>
    Private Sub CheckBoxLocked_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxLocked.CheckedChanged
        Dim mb As DialogResult
        If Not CheckBoxLocked.Checked Then
            mb = DialogResult.Yes
            ' test .... if note is prior than Start of schedule or note is after end of schedule, then prompt that this is a bad idea unless the schedule is extended

            If DateTime.Compare(note2Edit.NoteTime, callingScheduleObject.Start) < 0 Or DateTime.Compare(note2Edit.NoteTime, callingScheduleObject.End) > 0 Then
                Dim startStr As String = callingScheduleObject.Start.ToShortDateString & " - " & callingScheduleObject.Start.ToShortTimeString
                Dim endStr As String = callingScheduleObject.End.ToShortDateString & " - " & callingScheduleObject.End.ToShortTimeString
                Dim messageStr As String = "The Note Time is outside of the start and end of the selected schedule ... " & startStr & " to " & endStr


                mb = MessageBox.Show(messageStr & vbCrLf & vbCrLf & "Continue with Action?", "Note Time out of Schedule Range", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

            End If

            If mb = DialogResult.Yes Then
                CheckBoxAllSchedules.Checked = False

            Else
                ' Answering No re-checks the box. This re-enters the handler with Checked true,
                ' which skips the prompt and only updates the enabled states.
                CheckBoxLocked.Checked = True

            End If


        End If
        ' The alignment and all-schedules options can be changed only while the note is locked.
        ComboBoxImageAlignment.Enabled = CheckBoxLocked.Checked
        CheckBoxAllSchedules.Enabled = CheckBoxLocked.Checked

    End Sub

End Class
