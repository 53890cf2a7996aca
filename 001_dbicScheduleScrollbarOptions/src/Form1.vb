Imports Dbi.WinControl
Imports Dbi.WinControl.Schedule

''' <summary>
''' Fills a schedule control with twenty rows and a two-day schedule, then ties option controls to how
''' its list, timeline and vertical scrollbars are drawn and how much room is reserved inside them.
''' The control reports each reserved area through ScheduleScrollBarsOffsetArea, and the handler
''' lays hScrollBar1 or vScrollBar1 over it, turning control coordinates into form coordinates by
''' adding dbiSchedule1.Location. Those two scrollbars then turn their positions 0 to 4 into
''' timeline zoom and row height. Visibility of the two overlays is shared by the check boxes, the
''' Block/None choices and the area handler, and only the area handler ever shows them.
''' </summary>
Public Class Form1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim oItem As dbiNodeItem
        Dim oSchedule As dbiScheduleObject
        Dim datToday As Date = New Date(DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day, 0, 0, 0)

        ' 48 is what hScrollBar1's designer position 2 maps to in hScrollBar1_Scroll, just as the
        ' designer's ItemHeightOffset of 30 matches vScrollBar1 position 2; changing one side
        ' without the other makes the first scroll jump.
        dbiSchedule1.TimeDistance = 48
        ' 100 matches the value the check box handlers use when checked, and both boxes start
        ' checked.
        dbiSchedule1.VertScrollOffset = 100
        dbiSchedule1.HorzScheduleScrollOffset = 100
        dbiSchedule1.TextAntiAlias = True
        dbiSchedule1.AlternateColor = True
        dbiSchedule1.AltColorOdd = Color.Silver

        For i As Integer = 1 To 20
            oItem = New dbiNodeItem("Item " & i.ToString)
            dbiSchedule1.Items.Add(oItem)
        Next

        ' The schedule runs from midnight today to midnight two days later.
        oSchedule = New dbiScheduleObject(datToday, datToday.AddDays(2))
        oSchedule.AlternateColor = True
        oSchedule.AltColorOdd = Color.Silver
        dbiSchedule1.Schedules.Add(oSchedule)

        dbiSchedule1.ListScrollBackColor = Color.Blue
        dbiSchedule1.SchedScrollBackColor = Color.Blue
        dbiSchedule1.VertScrollBackColor = Color.Blue
    End Sub

    Private Sub radioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles radioButton1.CheckedChanged
        dbiSchedule1.ListScrollViewType = enumListScrollViewType.Regular
    End Sub

    Private Sub radioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles radioButton2.CheckedChanged
        dbiSchedule1.ListScrollViewType = enumListScrollViewType.Block
    End Sub

    Private Sub radioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles radioButton3.CheckedChanged
        dbiSchedule1.ListScrollViewType = enumListScrollViewType.None
    End Sub

    Private Sub chkHorz_CheckedChanged(sender As Object, e As EventArgs) Handles chkHorz.CheckedChanged
        ' Unchecking sets the reserved length to 0, which also stops the area handler from showing
        ' hScrollBar1.
        If chkHorz.Checked Then
            dbiSchedule1.HorzScheduleScrollOffset = 100
        Else
            dbiSchedule1.HorzScheduleScrollOffset = 0
        End If

        ' Invalidate forces a repaint so the new offset is drawn.
        dbiSchedule1.Invalidate()
    End Sub

    Private Sub chkVert_CheckedChanged(sender As Object, e As EventArgs) Handles chkVert.CheckedChanged
        If chkVert.Checked Then
            dbiSchedule1.VertScrollOffset = 100
        Else
            dbiSchedule1.VertScrollOffset = 0
        End If

        dbiSchedule1.Invalidate()
    End Sub

    Private Sub button1_Click(sender As Object, e As EventArgs) Handles button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Area is relative to the schedule control, so its Location is added: with the control at (17,
    ''' 83) and an area at (1000, 460), the overlay lands at (1017, 543) on the form. An overlay is
    ''' shown only when its check box is set and e.Length is over 50, so a length of exactly 50
    ''' hides it. Any ScrollBar value other than Horizontal takes the vertical branch.
    ''' </summary>
    Private Sub dbiSchedule1_ScheduleScrollBarsOffsetArea(sender As Object, e As ScheduleScrollBarsOffsetAreaEventArgs) Handles dbiSchedule1.ScheduleScrollBarsOffsetArea
        If e.ScrollBar = enumScrollBarType.Horizontal Then
            If chkHorz.Checked Then
                If e.Length > 50 Then
                    hScrollBar1.Visible = True
                    hScrollBar1.Location = New Point(dbiSchedule1.Location.X + e.Area.X, dbiSchedule1.Location.Y + e.Area.Y)
                    hScrollBar1.Size = New Size(e.Area.Width, e.Area.Height)
                Else
                    hScrollBar1.Visible = False
                End If
            Else
                hScrollBar1.Visible = False
            End If
        Else
            If chkVert.Checked Then
                If e.Length > 50 Then
                    vScrollBar1.Visible = True
                    vScrollBar1.Location = New Point(dbiSchedule1.Location.X + e.Area.X, dbiSchedule1.Location.Y + e.Area.Y)
                    vScrollBar1.Size = New Size(e.Area.Width, e.Area.Height)
                Else
                    vScrollBar1.Visible = False
                End If
            Else
                vScrollBar1.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The designer limits the position to 0 to 4, giving TimeDistance = 24 + 12 × position, so
    ''' position 3 gives 60. Any other value leaves TimeDistance unchanged.
    ''' </summary>
    Private Sub hScrollBar1_Scroll(sender As Object, e As ScrollEventArgs) Handles hScrollBar1.Scroll
        If e.NewValue = 0 Then
            dbiSchedule1.TimeDistance = 24
        ElseIf e.NewValue = 1 Then
            dbiSchedule1.TimeDistance = 36
        ElseIf e.NewValue = 2 Then
            dbiSchedule1.TimeDistance = 48
        ElseIf e.NewValue = 3 Then
            dbiSchedule1.TimeDistance = 60
        ElseIf e.NewValue = 4 Then
            dbiSchedule1.TimeDistance = 72
        End If
    End Sub

    ''' <summary>
    ''' Same scheme for row height: ItemHeightOffset = 20 + 5 × position, so position 1 gives 25.
    ''' </summary>
    Private Sub vScrollBar1_Scroll(sender As Object, e As ScrollEventArgs) Handles vScrollBar1.Scroll
        If e.NewValue = 0 Then
            dbiSchedule1.ItemHeightOffset = 20
        ElseIf e.NewValue = 1 Then
            dbiSchedule1.ItemHeightOffset = 25
        ElseIf e.NewValue = 2 Then
            dbiSchedule1.ItemHeightOffset = 30
        ElseIf e.NewValue = 3 Then
            dbiSchedule1.ItemHeightOffset = 35
        ElseIf e.NewValue = 4 Then
            dbiSchedule1.ItemHeightOffset = 40
        End If
    End Sub

    ''' <summary>
    ''' Regular does not show hScrollBar1 here; that is left to the next area event.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged
        dbiSchedule1.SchedScrollViewType = enumSchedScrollViewType.Regular
    End Sub

    ''' <summary>
    ''' Block and None hide the overlay at once instead of waiting for an area event.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        dbiSchedule1.SchedScrollViewType = enumSchedScrollViewType.Block
        hScrollBar1.Visible = False
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        dbiSchedule1.SchedScrollViewType = enumSchedScrollViewType.None
        hScrollBar1.Visible = False
    End Sub

    Private Sub RadioButton9_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton9.CheckedChanged
        dbiSchedule1.VertScrollViewType = enumVertScrollViewType.Regular
    End Sub

    ''' <summary>
    ''' Regular leaves vScrollBar1's visibility to the area handler, while Block and None below hide
    ''' it directly.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton8.CheckedChanged
        dbiSchedule1.VertScrollViewType = enumVertScrollViewType.Block
        vScrollBar1.Visible = False
    End Sub

    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton7.CheckedChanged
        dbiSchedule1.VertScrollViewType = enumVertScrollViewType.None
        vScrollBar1.Visible = False
    End Sub
End Class
