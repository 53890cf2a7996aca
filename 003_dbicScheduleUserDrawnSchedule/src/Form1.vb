Imports Dbi
Imports Dbi.WinControl
Imports Dbi.WinControl.Schedule
Imports Dbi.PIM
''' <summary>
''' Demo form where each paint handler reads its own check box every time it runs, so a checked
''' state takes effect on the next repaint. FirstDraw builds the buildings, docks, lunch areas, seed
''' bookings and day schedules once. The Before/After time bar handlers enforce the two-hour minimum
''' and the no-overlap rule, either by changing or refusing the edit before it happens or by calling
''' Undo after it.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' The designer sets this box to Checked, and the box is assigned to its WithEvents field
    ''' first, so this handler also runs during InitializeComponent and leaves the control in Block
    ''' mode. The matching paint handler has no check-box test, so this view type alone decides
    ''' whether the custom vertical scroll painting is seen.
    ''' </summary>
    Private Sub chkUserDrawnVerticalScroll_CheckedChanged(sender As Object, e As EventArgs) Handles chkUserDrawnVerticalScroll.CheckedChanged
        lblDescription.Text = "NOTE: The UserDrawnVerticalScrollArea event is fired before the vertical scroll bar area is drawn. This event will only fire if the VertScrollViewType property is set to 'Block'."
        If chkUserDrawnVerticalScroll.Checked Then
            dbiSchedule1.VertScrollViewType = enumVertScrollViewType.Block
        Else
            dbiSchedule1.VertScrollViewType = enumVertScrollViewType.ThinScrollBar
        End If
    End Sub
    ''' <summary>
    ''' Shared CheckedChanged handler for eight boxes. It matches on the control's Name string, so
    ''' renaming a box in the designer makes it match no case; only the repaint at the end would
    ''' still happen.
    ''' </summary>
    Private Sub chkUserDrawn_CheckedChanged(sender As Object, e As EventArgs) Handles chkUserDrawnHeader.CheckedChanged, chkUserDrawnFooter.CheckedChanged, chkUserDrawnLines.CheckedChanged, chkValuePoint.CheckedChanged, chkUserDrawnTimeBars.CheckedChanged, chkUserDrawnTimeAfter.CheckedChanged, chkUserDrawnTitle.CheckedChanged, chkUserDrawnRuler.CheckedChanged
        ' DirectCast throws if the sender is not a CheckBox; every event in the Handles list comes
        ' from a check box.
        Dim chkBox = DirectCast(sender, System.Windows.Forms.CheckBox)
        Select Case chkBox.Name
            Case "chkUserDrawnHeader"
                lblDescription.Text = "NOTE: The UserDrawnHeader event is fired by the control when it goes to paint the header area as the result of having the HeaderLine property of the control set to true."
                ' The header handler draws whether or not this box is checked, so the header is
                ' switched by hiding or showing the whole header line.
                dbiSchedule1.HeaderLine = chkUserDrawnHeader.Checked
            Case "chkUserDrawnFooter"
                lblDescription.Text = "NOTE: The UserDrawnFooter event is fired by the control when it goes to paint the footer area as the result of having the FooterLine property of the control set to true."
                ' As with the header, the footer handler never tests its box; FooterLine alone
                ' decides whether the footer row exists.
                dbiSchedule1.FooterLine = chkUserDrawnFooter.Checked
            ' The boxes from here down only change the label text, because their paint handlers
            ' test Checked themselves when the control repaints.
            Case "chkUserDrawnLines"
                lblDescription.Text = "NOTE: The UserDrawnLine event fires once for each list item that has its UserDrawn property set to true. It fires once for the Scheduling area and once for the map area (if it is visible)."
            Case "chkValuePoint"
                lblDescription.Text = "NOTE: The ValuePoint event is fired just before the time value text in the ruler area is painted. The developer can code here to make changes to the text, forecolor, and font."
            Case "chkUserDrawnTimeBars"
                lblDescription.Text = "NOTE: The UserDrawnBar event fires just before any time bar is painted. The developer has the option of overriding the painting of any time bar by setting the PaintBar and PaintText parameter of the event to false."
            Case "chkUserDrawnTimeAfter"
                lblDescription.Text = "NOTE: The UserDrawnBarAfter event is fired after a time bar has been painted. The purpose of the event is to allow the developer further control over the painting of a time bar for the purpose of adding additional items."
            Case "chkUserDrawnTitle"
                lblDescription.Text = "NOTE: The UserDrawnRulerTitle event is fired just before the text in the ruler title area is painted. The event provides an opportunity for the developer to code changes to the text."
            Case "chkUserDrawnRuler"
                lblDescription.Text = "NOTE: The UserDrawnRuler event is fired twice each time the ruler is painted. The first call is fired after the background of the ruler has been painted, but before the text or lines are painted. The second time is after all items in the ruler are painted."
            Case "chkUserDrawnCustomArea"
                lblDescription.Text = "NOTE: The UserDrawnCustomArea event is fired before a custom area is drawn. The developer has the option to override the default painting routines to provide their own."
            Case "chkUserDrawnScroll"
                lblDescription.Text = "NOTE: The UserDrawnListScrollArea event is fired before scroll bar area in the list is drawn. This event will only fire if the ListViewScrollType property is set to 'Block'."
            Case "chkUserDrawnScheduleScroll"
                lblDescription.Text = "NOTE: The UserDrawnSchedScrollArea event is fired before the scroll bar area in the schedule is drawn. This event will only fire if the SchedScrollViewType property is set to 'Block'."
            Case "chkUserDrawnVerticalScroll"
                lblDescription.Text = "NOTE: The UserDrawnVerticalScrollArea event is fired before the vertical scroll bar area is drawn. This event will only fire if the VertScrollViewType property is set to 'Block'."
        End Select
        ' Forces a repaint so that the paint handlers run again and pick up the new Checked
        ' values.
        dbiSchedule1.InvalidateControl()
    End Sub

    ''' <summary>
    ''' Hover handler for all twelve boxes; it only updates the description and changes no schedule
    ''' state.
    ''' </summary>
    Private Sub chkUserDrawn_MouseEnter(sender As Object, e As EventArgs) Handles chkUserDrawnRuler.MouseEnter, chkUserDrawnTimeBars.MouseEnter, chkUserDrawnLines.MouseEnter, chkValuePoint.MouseEnter, chkUserDrawnTitle.MouseEnter, chkUserDrawnTimeAfter.MouseEnter, chkUserDrawnHeader.MouseEnter, chkUserDrawnFooter.MouseEnter, chkUserDrawnScroll.MouseEnter, chkUserDrawnScheduleScroll.MouseEnter, chkUserDrawnCustomArea.MouseEnter, chkUserDrawnVerticalScroll.MouseEnter
        Dim chkBox = DirectCast(sender, System.Windows.Forms.CheckBox)
        Select Case chkBox.Name
            Case "chkUserDrawnHeader"
                lblDescription.Text = "NOTE: The UserDrawnHeader event is fired by the control when it goes to paint the header area as the result of having the HeaderLine property of the control set to true."
            Case "chkUserDrawnFooter"
                lblDescription.Text = "NOTE: The UserDrawnFooter event is fired by the control when it goes to paint the footer area as the result of having the FooterLine property of the control set to true."
            Case "chkUserDrawnLines"
                lblDescription.Text = "NOTE: The UserDrawnLine event fires once for each list item that has its UserDrawn property set to true. It fires once for the Scheduling area and once for the map area (if it is visible)."
            Case "chkValuePoint"
                lblDescription.Text = "NOTE: The ValuePoint event is fired just before the time value text in the ruler area is painted. The developer can code here to make changes to the text, forecolor, and font."
            Case "chkUserDrawnTimeBars"
                lblDescription.Text = "NOTE: The UserDrawnBar event fires just before any time bar is painted. The developer has the option of overriding the painting of any time bar by setting the PaintBar and PaintText parameter of the event to false."
            Case "chkUserDrawnTimeAfter"
                lblDescription.Text = "NOTE: The UserDrawnBarAfter event is fired after a time bar has been painted. The purpose of the event is to allow the developer further control over the painting of a time bar for the purpose of adding additional items."
            Case "chkUserDrawnTitle"
                lblDescription.Text = "NOTE: The UserDrawnRulerTitle event is fired just before the text in the ruler title area is painted. The event provides an opportunity for the developer to code changes to the text."
            Case "chkUserDrawnRuler"
                lblDescription.Text = "NOTE: The UserDrawnRuler event is fired twice each time the ruler is painted. The first call is fired after the background of the ruler has been painted, but before the text or lines are painted. The second time is after all items in the ruler are painted."
            Case "chkUserDrawnCustomArea"
                lblDescription.Text = "NOTE: The UserDrawnCustomArea event is fired before a custom area is drawn. The developer has the option to override the default painting routines to provide their own."
            Case "chkUserDrawnScroll"
                lblDescription.Text = "NOTE: The UserDrawnListScrollArea event is fired before scroll bar area in the list is drawn. This event will only fire if the ListViewScrollType property is set to 'Block'."
            Case "chkUserDrawnScheduleScroll"
                lblDescription.Text = "NOTE: The UserDrawnSchedScrollArea event is fired before the scroll bar area in the schedule is drawn. This event will only fire if the SchedScrollViewType property is set to 'Block'."
            Case "chkUserDrawnVerticalScroll"
                lblDescription.Text = "NOTE: The UserDrawnVerticalScrollArea event is fired before the vertical scroll bar area is drawn. This event will only fire if the VertScrollViewType property is set to 'Block'."
        End Select
    End Sub
    ''' <summary>
    ''' Only these eight boxes clear the label when the mouse leaves; the four scroll and
    ''' custom-area boxes leave their text in place.
    ''' </summary>
    Private Sub chkUserDrawn_MouseLeave(sender As Object, e As EventArgs) Handles chkUserDrawnRuler.MouseLeave, chkUserDrawnTimeBars.MouseLeave, chkUserDrawnLines.MouseLeave, chkValuePoint.MouseLeave, chkUserDrawnTitle.MouseLeave, chkUserDrawnTimeAfter.MouseLeave, chkUserDrawnHeader.MouseLeave, chkUserDrawnFooter.MouseLeave
        lblDescription.Text = ""
    End Sub
    ''' <summary>
    ''' The custom-area painting reads this box at paint time, so a repaint is all that is needed
    ''' here.
    ''' </summary>
    Private Sub chkUserDrawnCustomArea_CheckedChanged(sender As Object, e As EventArgs) Handles chkUserDrawnCustomArea.CheckedChanged
        dbiSchedule1.Invalidate()
        lblDescription.Text = "NOTE: The UserDrawnCustomArea event is fired before a custom area is drawn. The developer has the option to override the default painting routines to provide their own."
    End Sub
    ''' <summary>
    ''' The list scroll handler paints unconditionally, so the box takes effect by switching the
    ''' list scroll view type. FirstDraw also sets Block, which matches this box's initial checked
    ''' state.
    ''' </summary>
    Private Sub chkUserDrawnScroll_CheckedChanged(sender As Object, e As EventArgs) Handles chkUserDrawnScroll.CheckedChanged
        lblDescription.Text = "NOTE: The UserDrawnListScrollArea event is fired before the scroll bar area in the list is drawn. This event will only fire if the ListViewScrollType property is set to 'Block'."
        If chkUserDrawnScroll.Checked Then
            dbiSchedule1.ListScrollViewType = enumListScrollViewType.Block
        Else
            dbiSchedule1.ListScrollViewType = enumListScrollViewType.ThinScrollBar
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the list scroll box, applied to the schedule scroll area.
    ''' </summary>
    Private Sub chkUserDrawnScheduleScroll_CheckedChanged(sender As Object, e As EventArgs) Handles chkUserDrawnScheduleScroll.CheckedChanged
        lblDescription.Text = "NOTE: The UserDrawnSchedScrollArea event is fired before the scroll bar area in the schedule is drawn. This event will only fire if the SchedScrollViewType property is set to 'Block'."
        If chkUserDrawnScheduleScroll.Checked Then
            dbiSchedule1.SchedScrollViewType = enumSchedScrollViewType.Block
        Else
            dbiSchedule1.SchedScrollViewType = enumSchedScrollViewType.ThinScrollBar
        End If
    End Sub
    Private Sub button1_Click(sender As Object, e As EventArgs) Handles button1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs before the first paint and builds the whole board. There are three read-only building
    ''' header rows, each with four dock rows. Every dock shares one lunch area, and three seed
    ''' bookings are placed on today's date. Six one-day schedules run from 07:00 to 17:00.
    ''' </summary>
    Private Sub dbiSchedule1_FirstDraw(sender As Object, e As FirstDrawEventArgs) Handles dbiSchedule1.FirstDraw
        Dim dateStart As DateTime
        ' make this a nice drawing surface
        dbiSchedule1.TextAntiAlias = True
        dbiSchedule1.SnapToGrid = True
        ' The footer, line and ruler handlers all use TimeDistance as the pixel width of one hour
        ' column, so changing it shifts their drawing in step with the grid.
        dbiSchedule1.TimeDistance = 100
        dbiSchedule1.GridFrequency = 25
        dbiSchedule1.HeaderLine = True
        dbiSchedule1.FooterLine = True
        ' The header handler draws a 48 by 48 image at a 1-pixel offset, which fits within this
        ' 56-pixel height.
        dbiSchedule1.HeaderLineHeight = 56
        dbiSchedule1.FooterLineHeight = 24
        dbiSchedule1.ListWidth = 250
        dbiSchedule1.TitleHeight = 60
        dbiSchedule1.TitleText = "Cool Cold Storage"
        dbiSchedule1.TitleFont = New Font(FONT_LARGE.FontFamily, 20, FontStyle.Bold)
        dbiSchedule1.HorzGridLines = True
        dbiSchedule1.ListScrollViewType = enumListScrollViewType.Block
        ' set default date/time
        dateStart = New DateTime(Date.Today.Year, Date.Today.Month, Date.Today.Day, 0, 0, 0)

        ' One CustomArea instance is added to all twelve docks, so any change to it shows on every
        ' dock.
        Dim lunchArea = New CustomArea
        lunchArea.BackColor = Color.Blue
        lunchArea.Start = dateStart.AddHours(12)
        lunchArea.End = dateStart.AddHours(13)
        lunchArea.DeadZone = True

        ' add facilities
        For j = 0 To 2
            ' The If chain picks the building caption by loop index: j runs 0 to 2 for buildings A
            ' to C.
            Dim item As dbiScheduleItem
            If j = 0 Then
                item = New dbiScheduleItem("Building A (Trucks in Dock)")
            ElseIf j = 1 Then
                item = New dbiScheduleItem("Building B (Trucks in Dock)")
            Else
                item = New dbiScheduleItem("Building C (Trucks in Dock)")
            End If
            item.BackColor = BLUE_MEDIUM
            ' Only building rows are marked UserDrawn. The line handler therefore receives a
            ' building as e.ScheduleItem and counts bars on that building's child docks.
            item.UserDrawn = True
            For i = 1 To 4
                Dim item2 As dbiScheduleItem
                ' Docks are numbered across buildings as j*4+i. For example, j=1, i=3 gives
                ' "Loading Dock - 7".
                item2 = New dbiScheduleItem("Loading Dock - " & ((j * 4) + i).ToString)
                item2.CustomAreas.Add(lunchArea)
                item.Items.Add(item2)
                ' add timebars
                If j = 0 And i = 2 Then
                    Dim TimeBar = New dbiTimeBarItem
                    TimeBar.Start = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 8, 0, 0)
                    TimeBar.End = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 11, 0, 0)
                    item2.TimeBars.Add(TimeBar)
                End If
                If j = 0 And i = 3 Then
                    Dim TimeBar = New dbiTimeBarItem
                    TimeBar.Start = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 7, 0, 0)
                    TimeBar.End = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 9, 0, 0)
                    item2.TimeBars.Add(TimeBar)
                End If
                If j = 1 And i = 3 Then
                    Dim TimeBar = New dbiTimeBarItem
                    TimeBar.Start = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 9, 0, 0)
                    TimeBar.End = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 11, 30, 0)
                    item2.TimeBars.Add(TimeBar)
                End If
            Next
            ' Expanding the building rows makes the docks visible from the start.
            item.ExpandAll()
            item.Header = True
            item.ReadOnly = True
            item.Font = FONT_LARGE
            dbiSchedule1.Items.Add(item)
        Next
        ' With i from 0 to 5, AddDays(i) gives today plus five following days. Each runs 10 hours
        ' from 07:00 to 17:00, the same end hour at which the footer and line loops stop.
        For i = 0 To 5
            Dim schedObj = New dbiScheduleObject
            schedObj.TimeType = enumTimeType.Range
            schedObj.Start = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 7, 0, 0).AddDays(i)
            schedObj.End = schedObj.Start.AddHours(10)
            schedObj.RulerDivisions = 4
            dbiSchedule1.Schedules.Add(schedObj)
        Next

        dbiSchedule1.CornerColor = BLUE_MEDIUM
    End Sub
    ''' <summary>
    ''' Paints both halves of the header line. The list half shows a globe image and a company
    ''' caption; the schedule half shows a warning icon and the two-hour note. The schedule-half
    ''' note is drawn even if the icon resource is missing, but the list-half caption is not.
    ''' </summary>
    Private Sub dbiSchedule1_UserDrawnHeader(sender As Object, e As UserDrawnHeaderEventArgs) Handles dbiSchedule1.UserDrawnHeader
        Dim resStream As System.IO.Stream = Nothing
        If e.ListArea Then
            e.Graphics.FillRectangle(Brushes.White, e.Rect)
            ' The border starts one pixel to the left and is one pixel wider, so it overlaps the
            ' neighbouring area's edge. The height is reduced by one so the bottom line stays
            ' inside e.Rect.
            e.Graphics.DrawRectangle(Pens.Gray, e.Rect.X - 1, e.Rect.Y, e.Rect.Width + 1, e.Rect.Height - 1)
            ' get logistics globe 
            resStream = Me.GetType().Assembly.GetManifestResourceStream("dbicScheduleUserDrawnSchedule.LogisticsGlobe.gif")
            If Not resStream Is Nothing Then
                Dim bmp = New Bitmap(resStream)
                e.Graphics.DrawImage(bmp, e.Rect.X + 1, e.Rect.Y + 1, 48, 48)

                ' The caption's X comes from the image's own pixel width, not the 48 pixels it is
                ' drawn at. Its Y is a quarter of the way down; with the 56-pixel header this is
                ' e.Rect.Y + 14.
                Using captionFont As New Font("Calibri", 18, FontStyle.Bold)
                    e.Graphics.DrawString("Harbor Logistics", captionFont, Brushes.Blue, New Point(bmp.Width + 10, CInt(e.Rect.Y + e.Rect.Height / 4)))
                End Using

                ' close the Bitmap and its stream
                bmp.Dispose()
                resStream.Dispose()
            End If
        Else
            e.Graphics.FillRectangle(Brushes.White, e.Rect)
            e.Graphics.DrawRectangle(Pens.Gray, e.Rect.X - 1, e.Rect.Y, e.Rect.Width + 1, e.Rect.Height - 1)
            ' get image from resources
            resStream = Me.GetType().Assembly.GetManifestResourceStream("dbicScheduleUserDrawnSchedule.Warning.png")
            If Not resStream Is Nothing Then
                Dim img = New Bitmap(resStream)
                ' DrawImageUnscaled keeps the icon at its stored size. The note text starts at X +
                ' 42 so it clears the icon.
                e.Graphics.DrawImageUnscaled(img, e.Rect.X + 8, e.Rect.Y + 12)
                ' close the Bitmap and its stream
                img.Dispose()
                resStream.Dispose()
            End If
            ' draw the note text 
            e.Graphics.DrawString("Please NOTE : Minimum Dock time is 2 hours!.", FONT_LARGE, Brushes.Blue, e.Rect.X + 42, e.Rect.Y + 20)
        End If
    End Sub
    ''' <summary>
    ''' Paints the footer. The list half shows a caption; the schedule half shows, for each hour
    ''' column, how many time bars overlap that hour across every dock of every building. Only the
    ''' top-level items and their direct children are scanned, and each bar counts once per hour it
    ''' touches.
    ''' </summary>
    Private Sub dbiSchedule1_UserDrawnFooter(sender As Object, e As UserDrawnFooterEventArgs) Handles dbiSchedule1.UserDrawnFooter
        ' show the total amount of trucks in dock for that hour
        Dim c, i, j, total As Integer
        Dim first As Boolean = True
        Dim st As New StringFormat
        Dim dateS, dateE As DateTime
        Dim item, sItem As dbiScheduleItem
        Dim tBar As dbiTimeBarItem
        Dim rect = New Rectangle

        st.Alignment = StringAlignment.Center
        st.LineAlignment = StringAlignment.Center
        e.Graphics.FillRectangle(New SolidBrush(BLUE_DARK), e.Rect)
        e.Graphics.DrawRectangle(Pens.Gray, e.Rect.X - 1, e.Rect.Y, e.Rect.Width + 1, e.Rect.Height - 1)
        If e.ListArea Then
            e.Graphics.DrawString("Total Trucks in Dock", FONT_LARGE, Brushes.White, e.Rect, st)
        Else
            ' dateS and dateE bound one hour, treated as [dateS, dateE). Both advance together by
            ' one hour per column.
            dateS = e.LineStart
            dateE = e.LineStart.AddHours(1)
            Dim pn = New Pen(Color.White, 0.0)
            rect = e.Rect
            ' Each cell is one hour wide, so the centred text lands in the middle of its hour
            ' column.
            rect.Width = dbiSchedule1.TimeDistance
            ' Columns are drawn while the start hour is before 17. When LineStart is 07:00 this
            ' gives ten columns, 07:00 to 16:00; if LineStart is already 17:00 or later, nothing
            ' is drawn.
            While dateS.Hour < 17
                total = 0
                For i = 0 To dbiSchedule1.Items.Count - 1
                    item = dbiSchedule1.Items(i)
                    For j = 0 To item.Items.Count - 1
                        sItem = item.Items(j)
                        For c = 0 To sItem.TimeBars.Count - 1
                            tBar = sItem.TimeBars(c)
                            ' A bar counts unless it starts at or after the hour's end, or ends at
                            ' or before its start. With the seed bookings the totals are 07:00 -
                            ' 1, 08:00 - 2, 09:00 - 2, 10:00 - 2, 11:00 - 1. Dock 3, ending at
                            ' 09:00, is not counted at 09:00, and Dock 2, ending at 11:00, is not
                            ' counted at 11:00.
                            If Not (tBar.Start >= dateE Or tBar.End <= dateS) Then
                                total = total + 1
                            End If
                        Next
                    Next
                Next
                e.Graphics.DrawString(dateS.ToShortTimeString & " - " & total.ToString, FONT_MEDIUM, Brushes.White, rect, st)
                ' The first column gets no separator so that no line is drawn on the left edge of
                ' the area. Each later column gets a divider at its left boundary.
                If first Then
                    first = False
                Else
                    e.Graphics.DrawLine(pn, rect.X, rect.Y + 1, rect.X, rect.Y + rect.Height - 1)
                End If
                dateS = dateS.AddHours(1)
                dateE = dateE.AddHours(1)
                rect.X = rect.X + dbiSchedule1.TimeDistance
            End While
        End If
    End Sub
    ''' <summary>
    ''' Paints each building row with per-hour counts of bookings on that building's docks only. It
    ''' uses the same half-open overlap test and column stepping as the footer. When the box is
    ''' unchecked, this handler draws nothing.
    ''' </summary>
    Private Sub dbiSchedule1_UserDrawnLine(sender As Object, e As UserDrawnLineEventArgs) Handles dbiSchedule1.UserDrawnLine
        Dim c, i, total As Integer
        Dim first As Boolean = True
        Dim dateS, dateE As DateTime
        Dim item As dbiScheduleItem
        Dim tBar As dbiTimeBarItem
        Dim rect = New Rectangle
        Dim st As New StringFormat
        If chkUserDrawnLines.Checked Then
            Dim pn = New Pen(Color.FromArgb(111, 111, 111), 0.0)
            rect = e.Rect
            rect.Width = dbiSchedule1.TimeDistance
            st.Alignment = StringAlignment.Center
            st.LineAlignment = StringAlignment.Center
            e.Graphics.FillRectangle(New System.Drawing.SolidBrush(BLUE_MEDIUM), e.Rect)
            dateS = e.LineStart
            dateE = e.LineStart.AddHours(1)
            While dateS.Hour < 17
                total = 0
                ' e.ScheduleItem is the building row. Its Items are the docks, and bars are read
                ' from each dock.
                For c = 0 To e.ScheduleItem.Items.Count - 1
                    item = e.ScheduleItem.Items(c)
                    For i = 0 To item.TimeBars.Count - 1
                        tBar = item.TimeBars(i)
                        If Not (tBar.Start >= dateE Or tBar.End <= dateS) Then
                            total += 1
                        End If
                    Next
                Next
                e.Graphics.DrawString(dateS.ToShortTimeString & " - " & total.ToString, FONT_SMALL, Brushes.White, rect, st)
                If first Then
                    first = False
                Else
                    e.Graphics.DrawLine(pn, rect.X, rect.Y + 1, rect.X, rect.Y + rect.Height - 1)
                End If
                dateS = dateS.AddHours(1)
                dateE = dateE.AddHours(1)
                rect.X = rect.X + dbiSchedule1.TimeDistance
            End While
            ' Only this pen is disposed; the brush and StringFormat created above are left to the
            ' garbage collector.
            pn.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Replaces the built-in bar painting with a cab image on the left, a tail image on the right,
    ''' grey rails in between and a time range label. rect is shrunk as each piece is drawn, so
    ''' later pieces use only the width that is left.
    ''' </summary>
    Private Sub dbiSchedule1_UserDrawnBar(sender As Object, e As UserDrawnBarEventArgs) Handles dbiSchedule1.UserDrawnBar
        Dim rect = e.Rect
        Dim barWidth As Integer
        Dim resStream As System.IO.Stream = Nothing

        If chkUserDrawnTimeBars.Checked Then
            ' Turning off both default paints means only what this handler draws is seen. Setting
            ' them only when the box is checked leaves normal painting in place otherwise.
            e.PaintBar = False
            e.PaintText = False
            ' draw the left end caps
            If rect.Width > 0 Then
                ' get image from program resources
                If e.TimeBarItem.IsSelected Then
                    resStream = Me.GetType().Assembly.GetManifestResourceStream("dbicScheduleUserDrawnSchedule.Cab30Select.png")
                Else
                    resStream = Me.GetType().Assembly.GetManifestResourceStream("dbicScheduleUserDrawnSchedule.Cab30.png")
                End If
                If Not resStream Is Nothing Then
                    Dim bmp = New Bitmap(resStream)
                    Dim bmpClone As Bitmap

                    ' The cab is cut to the bar width so it never draws past a short bar. For
                    ' example, with a 40-pixel bar and a 60-pixel image, only the left 40 pixels
                    ' are drawn and no width remains for the rest.
                    barWidth = Math.Min(e.Rect.Width, bmp.Width)
                    ' clone the visible part and make white transparent
                    bmpClone = bmp.Clone(New Rectangle(0, 0, barWidth, bmp.Height), bmp.PixelFormat)
                    ' White pixels in the cab image become transparent so the row background shows
                    ' through around the truck shape.
                    bmpClone.MakeTransparent(Color.White)
                    ' draw the image
                    e.Graphics.DrawImage(bmpClone, rect.X, rect.Y)
                    ' close the bitmap and its stream
                    bmp.Dispose()
                    bmpClone.Dispose()
                    resStream.Dispose()
                    ' set up to draw the body
                    rect.X = rect.X + barWidth
                    ' The body then starts after the cab. If the bar and image widths are equal,
                    ' Width becomes 0 and the tail, rails and text are all skipped.
                    rect.Width = rect.Width - barWidth
                End If
            End If
            ' draw the right end caps
            If rect.Width > 0 Then
                ' get image from program resources
                resStream = Me.GetType().Assembly.GetManifestResourceStream("dbicScheduleUserDrawnSchedule.Tail30.png")
                If Not resStream Is Nothing Then
                    Dim bmp = New Bitmap(resStream)
                    Dim bmpClone As Bitmap
                    ' barWidth is measured against the full bar width, not the width left after
                    ' the cab. When the bar is narrower than the tail image, the right-hand part
                    ' of the image is kept.
                    barWidth = Math.Min(e.Rect.Width, bmp.Width)
                    If e.Rect.Width < bmp.Width Then
                        bmpClone = bmp.Clone(New Rectangle(bmp.Width - barWidth, 0, barWidth, bmp.Height), bmp.PixelFormat)
                    Else
                        bmpClone = bmp.Clone(New Rectangle(0, 0, bmp.Width, bmp.Height), bmp.PixelFormat)
                    End If
                    ' draw the image
                    e.Graphics.DrawImage(bmpClone, rect.X + rect.Width - bmp.Width, rect.Y)
                    ' close the bitmap and its stream
                    bmp.Dispose()
                    bmpClone.Dispose()
                    resStream.Dispose()
                    ' set up to draw the body   
                    rect.Width = rect.Width - barWidth
                End If
                ' draw the body of the time bar
                If rect.Width > 0 Then
                    ' The rail lines use fixed offsets of 0, 1, 19, 21 and 22 pixels from the bar
                    ' top. They do not scale with e.Rect.Height.
                    Dim pn = New Pen(Color.FromArgb(131, 131, 131), 0.0)
                    e.Graphics.DrawLine(pn, rect.X, rect.Y + 0, rect.X + rect.Width, rect.Y + 0)
                    e.Graphics.DrawLine(pn, rect.X, rect.Y + 22, rect.X + rect.Width, rect.Y + 22)
                    pn.Dispose()
                    pn = New Pen(Color.FromArgb(201, 201, 201), 0.0)
                    e.Graphics.DrawLine(pn, rect.X, rect.Y + 1, rect.X + rect.Width, rect.Y + 1)
                    e.Graphics.DrawLine(pn, rect.X, rect.Y + 19, rect.X + rect.Width, rect.Y + 19)
                    e.Graphics.DrawLine(pn, rect.X, rect.Y + 21, rect.X + rect.Width, rect.Y + 21)
                    pn.Dispose()
                End If
                ' draw the start and end times
                e.Graphics.DrawString(e.TimeBarItem.Start.ToShortTimeString & " - " & e.TimeBarItem.End.ToShortTimeString, FONT_SMALL, Brushes.Blue, rect.X, e.Rect.Y + 4)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The ruler is painted in two passes that e.FirstDraw tells apart. The first pass draws a
    ''' rising step of four quarter-hour blocks per hour; the second overlays a truck image and a
    ''' bottom rule.
    ''' </summary>
    Private Sub dbiSchedule1_UserDrawnRuler(sender As Object, e As UserDrawnRulerEventArgs) Handles dbiSchedule1.UserDrawnRuler
        Dim i, j As Integer
        Dim rect As New Rectangle
        Dim resStream As System.IO.Stream = Nothing
        If chkUserDrawnRuler.Checked Then
            If e.FirstDraw Then
                ' loop through hours
                For i = 0 To 9
                    'loop through quarters
                    For j = 0 To 3
                        ' The blocks sit on the ruler's bottom edge, and their height grows by one
                        ' eighth of the ruler per quarter. For example, with Height 40 and
                        ' TimeDistance 100, hour i, quarter j=2 is the rectangle X+i*100+50,
                        ' bottom-10, width 25, height 10. The quarter with j=0 has zero height, so
                        ' only its edge lines mark the division.
                        rect.Y = CInt((e.Rect.Y + e.Rect.Height) - (j * (e.Rect.Height / 8)))
                        rect.Height = CInt((e.Rect.Height / 8) * j)
                        rect.X = CInt(e.Rect.X + (i * dbiSchedule1.TimeDistance) + (j * (dbiSchedule1.TimeDistance / 4)))
                        rect.Width = CInt(dbiSchedule1.TimeDistance / 4)
                        e.Graphics.FillRectangle(Brushes.Gray, rect)
                        ' draw vertical lines at divisions
                        e.Graphics.DrawLine(Pens.Navy, New Point(rect.X, rect.Y), New Point(rect.X, rect.Y + rect.Height))
                        e.Graphics.DrawLine(Pens.Navy, New Point(rect.X + rect.Width, rect.Y), New Point(rect.X + rect.Width, rect.Y + rect.Height))
                    Next
                Next
            Else
                ' get image from program resources
                resStream = Me.GetType().Assembly.GetManifestResourceStream("dbicScheduleUserDrawnSchedule.Truck_dbilogistics.bmp")
                If Not resStream Is Nothing Then
                    ' set the color to be transparent
                    Dim attr = New System.Drawing.Imaging.ImageAttributes
                    ' Pixels exactly matching TitleBackColor are keyed out, so the truck's
                    ' background blends with the title colour.
                    attr.SetColorKey(dbiSchedule1.TitleBackColor, dbiSchedule1.TitleBackColor)
                    Dim bmp = New Bitmap(resStream)
                    Dim truckRect As Rectangle
                    ' On a wide ruler the image sits 200 pixels from the right edge; otherwise it
                    ' is fixed at 300 pixels from the left. For example, with a width of 1000 and
                    ' a 120-pixel image, 1000 >= 420, so it is drawn at X + 800.
                    If e.Rect.Width >= (300 + bmp.Width) Then
                        truckRect = New Rectangle(e.Rect.X + e.Rect.Width - 200, e.Rect.Y + 4, bmp.Width, bmp.Height)
                    Else
                        truckRect = New Rectangle(e.Rect.X + 300, e.Rect.Y + 4, bmp.Width, bmp.Height)
                    End If
                    e.Graphics.DrawImage(bmp, truckRect, 0, 0, bmp.Width, bmp.Height, GraphicsUnit.Pixel, attr)
                    ' close the Bitmap and its stream
                    bmp.Dispose()
                    resStream.Dispose()
                End If
                ' draw a Black line at the bottom of the ruler
                e.Graphics.DrawLine(Pens.Black, New Point(e.Rect.X, e.Rect.Y + e.Rect.Height), New Point(e.Rect.X + e.Rect.Width, e.Rect.Y + e.Rect.Height))
            End If
        End If
    End Sub
    ''' <summary>
    ''' After the control has painted a bar, this handler draws a boxes image near the bar's right
    ''' end when the box is checked.
    ''' </summary>
    Private Sub dbiSchedule1_UserDrawnBarAfter(sender As Object, e As UserDrawnBarAfterEventArgs) Handles dbiSchedule1.UserDrawnBarAfter
        ' draw the mixed boxes image at the end of the time bar
        Dim resStream As System.IO.Stream = Nothing
        If chkUserDrawnTimeAfter.Checked Then
            Dim imageY, imageX As Integer
            ' The image is vertically centred on the assumption that it is 22 pixels tall. CInt
            ' rounds to even, so a 25-pixel bar gives (25-22)/2 = 1.5, which becomes Y + 2.
            imageY = CInt(e.Rect.Y + (e.Rect.Height - 22) / 2)
            ' The image starts 20 pixels before the bar's right edge and is drawn at its own size.
            ' An image wider than 20 pixels therefore extends past the end of the bar.
            imageX = e.Rect.X + e.Rect.Width - 20
            ' get image from program resources
            resStream = Me.GetType().Assembly.GetManifestResourceStream("dbicScheduleUserDrawnSchedule.MixedBoxes.png")
            If Not resStream Is Nothing Then
                Dim bmp = New Bitmap(resStream)
                ' draw the image
                e.Graphics.DrawImage(bmp, imageX, imageY, bmp.Size.Width, bmp.Size.Height)
                ' close the Bitmap and its stream
                bmp.Dispose()
                resStream.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends a week number to the ruler title text for each date.
    ''' </summary>
    Private Sub dbiSchedule1_UserDrawnRulerTitle(sender As Object, e As UserDrawnRulerTitleEventArgs) Handles dbiSchedule1.UserDrawnRulerTitle
        If chkUserDrawnTitle.Checked Then
            ' The culture is fixed to en-US rather than the machine's culture, so the week rule is
            ' FirstDay with Sunday as the first day. January 1 is always in week 1, and the
            ' following Sunday starts week 2, whatever the local settings are.
            Dim ci As New System.Globalization.CultureInfo("en-US")
            Dim week As Integer
            week = ci.Calendar.GetWeekOfYear(e.DateTime, ci.DateTimeFormat.CalendarWeekRule, ci.DateTimeFormat.FirstDayOfWeek)
            e.Text = e.Text & " | Week " & week.ToString()
        End If
    End Sub
    ''' <summary>
    ''' Sets the ruler hour labels. They are white in every case; when the box is checked, whole
    ''' hours 7 to 17 are also spelled out.
    ''' </summary>
    Private Sub dbiSchedule1_ValuePoint(sender As Object, e As ValuePointEventArgs) Handles dbiSchedule1.ValuePoint
        e.ForeColor = Color.White
        If chkValuePoint.Checked Then
            ' Odd hours get a bold 11-point font and noon gets a 14-point font. Even hours other
            ' than noon keep the control's font, and values outside 7 to 17 keep their default
            ' text.
            Select Case e.Value
                Case 7
                    e.Text = "SEVEN am"
                    e.Font = FONT_SMALL
                Case 8
                    e.Text = "EIGHT am"
                Case 9
                    e.Text = "NINE am"
                    e.Font = FONT_SMALL
                Case 10
                    e.Text = "TEN am"
                Case 11
                    e.Text = "ELEVEN am"
                    e.Font = FONT_SMALL
                Case 12
                    e.Text = "NOON"
                    e.Font = FONT_LARGE
                Case 13
                    e.Text = "ONE pm"
                    e.Font = FONT_SMALL
                Case 14
                    e.Text = "TWO pm"
                Case 15
                    e.Text = "THREE pm"
                    e.Font = FONT_SMALL
                Case 16
                    e.Text = "FOUR pm"
                Case 17
                    e.Text = "FIVE pm"
                    e.Font = FONT_SMALL
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Takes over painting of the lunch areas: a solid fill, a four-sided border and a centred
    ''' "Lunch" label. PaintArea is cleared only when the box is checked, so the default painting
    ''' returns when it is not.
    ''' </summary>
    Private Sub dbiSchedule1_UserDrawnCustomArea(sender As Object, e As UserDrawnCustomAreaEventArgs) Handles dbiSchedule1.UserDrawnCustomArea
        Dim st As New StringFormat
        If chkUserDrawnCustomArea.Checked Then
            e.PaintArea = False
            dbiSchedule1.PaintBackground(e.Graphics, e.Rect, BLUE_MEDIUM, BLUE_MEDIUM, enumFillType.Solid)
            e.Graphics.DrawLine(New Pen(New SolidBrush(BLUE_DARK)), New Point(e.Rect.X, e.Rect.Y), New Point(e.Rect.X, e.Rect.Y + e.Rect.Height))
            e.Graphics.DrawLine(New Pen(New SolidBrush(BLUE_DARK)), New Point(e.Rect.X + e.Rect.Width, e.Rect.Y), New Point(e.Rect.X + e.Rect.Width, e.Rect.Y + e.Rect.Height))
            e.Graphics.DrawLine(New Pen(New SolidBrush(BLUE_DARK)), New Point(e.Rect.X, e.Rect.Y), New Point(e.Rect.X + e.Rect.Width, e.Rect.Y))
            e.Graphics.DrawLine(New Pen(New SolidBrush(BLUE_DARK)), New Point(e.Rect.X, e.Rect.Y + e.Rect.Height), New Point(e.Rect.X + e.Rect.Width, e.Rect.Y + e.Rect.Height))
            ' center and align the text
            st.Alignment = StringAlignment.Center
            st.LineAlignment = StringAlignment.Center
            ' paint the area
            Using fBrush = New System.Drawing.SolidBrush(Color.White)
                e.Graphics.DrawString("Lunch", FONT_MEDIUM, fBrush, e.Rect, st)
            End Using
        End If
        ' The StringFormat is created before the If, so it is disposed on both branches.
        st.Dispose()
    End Sub
    ''' <summary>
    ''' Runs before a new booking is added. It first stretches a short booking to two hours, then
    ''' rejects it if the stretched booking collides with another. Because of this order, the
    ''' extension itself can cause a rejection.
    ''' </summary>
    Private Sub dbiSchedule1_BeforeTimeBarInsert(sender As Object, e As BeforeTimeBarInsertEventArgs) Handles dbiSchedule1.BeforeTimeBarInsert
        ' make sure timebar is at least two hours long
        Dim diffSpan = e.TimeBarItem.End.Subtract(e.TimeBarItem.Start)
        ' Duration() makes the span positive, and Hours is the hours component, not TotalHours. A
        ' 1:59 span reads as 1, so 09:00 to 10:30 becomes 09:00 to 11:00.
        If diffSpan.Duration().Hours < 2 Then e.TimeBarItem.End = e.TimeBarItem.Start.AddHours(2)
        ' make sure timebar does not conflict with another, otherwise do not allow insert
        If dbiSchedule1.TimeBarConflicts(e.TimeBarItem, e.ScheduleItem).Count > 0 Then e.AllowInsert = False
    End Sub
    ''' <summary>
    ''' The resize has already been applied when this event fires, so a conflict is undone
    ''' afterwards rather than prevented.
    ''' </summary>
    Private Sub dbiSchedule1_AfterTimeBarSized(sender As Object, e As AfterTimeBarSizedEventArgs) Handles dbiSchedule1.AfterTimeBarSized
        ' Prevent timebar from being resized over the top of one that is already there, i.e. capacity
        If dbiSchedule1.TimeBarConflicts(e.TimeBarItem, e.ScheduleItem).Count > 0 Then dbiSchedule1.Undo()
    End Sub
    ''' <summary>
    ''' Checks a move after it has happened. A vertical move is tested against the destination row
    ''' and a horizontal move against the source row. Exit Sub keeps to at most one conflict test
    ''' and one Undo per move.
    ''' </summary>
    Private Sub dbiSchedule1_AfterTimeBarMoved(sender As Object, e As AfterTimeBarMovedEventArgs) Handles dbiSchedule1.AfterTimeBarMoved
        If e.Vertical Then
            ' Prevent timebar from being moved vertically
            ' over the top of one that is already there, i.e. capacity
            If dbiSchedule1.TimeBarConflicts(e.TimeBarItem, e.ScheduleItemTo).Count > 0 Then dbiSchedule1.Undo()
            Exit Sub
        End If
        ' Prevent timebars from being moved horizontally
        ' over the top of one that is already there, i.e. capacity
        If dbiSchedule1.TimeBarConflicts(e.TimeBarItem, e.ScheduleItemFrom).Count > 0 Then dbiSchedule1.Undo()
    End Sub
    ''' <summary>
    ''' Same two-hour test as on insert, except that a short size is refused rather than extended.
    ''' For example, 09:00 to 10:45 reads as 1 hour and is refused, while 09:00 to 11:00 is allowed.
    ''' </summary>
    Private Sub dbiSchedule1_BeforeTimeBarSize(sender As Object, e As BeforeTimeBarSizeEventArgs) Handles dbiSchedule1.BeforeTimeBarSize
        ' make sure timebar is at least two hours long
        Dim diffSpan = e.End.Subtract(e.Start)
        If diffSpan.Duration().Hours < 2 Then e.AllowSize = False
    End Sub
    ''' <summary>
    ''' The three scroll-area handlers paint a solid BLUE_MEDIUM background without testing their
    ''' boxes. Their boxes take effect only by switching the scroll view type to or from Block.
    ''' </summary>
    Private Sub dbiSchedule1_UserDrawnSchedScrollArea(sender As Object, e As UserDrawnSchedScrollAreaEventArgs) Handles dbiSchedule1.UserDrawnSchedScrollArea
        dbiSchedule1.PaintBackground(e.Graphics, e.Rect, BLUE_MEDIUM, BLUE_MEDIUM, enumFillType.Solid)
    End Sub
    Private Sub dbiSchedule1_UserDrawnVerticalScrollArea(sender As Object, e As UserDrawnVerticalScrollAreaEventArgs) Handles dbiSchedule1.UserDrawnVerticalScrollArea
        dbiSchedule1.PaintBackground(e.Graphics, e.Rect, BLUE_MEDIUM, BLUE_MEDIUM, enumFillType.Solid)
    End Sub
    Private Sub dbiSchedule1_UserDrawnListScrollArea(sender As Object, e As UserDrawnListScrollAreaEventArgs) Handles dbiSchedule1.UserDrawnListScrollArea
        dbiSchedule1.PaintBackground(e.Graphics, e.Rect, BLUE_MEDIUM, BLUE_MEDIUM, enumFillType.Solid)
    End Sub

    ' colors and fonts used for drawing
    Private GREEN_DARK As Color = Color.FromArgb(33, 115, 70) ' i.e.  #217346 = RGB(33,115,70)
    Private GREEN_LIGHT As Color = Color.FromArgb(159, 213, 183) ' i.e.  #9FD5B7 = RGB(159,213,183)
    Private GREEN_MEDIUM As Color = Color.FromArgb(96, 192, 126) ' i.e.  #60C07E = RGB(96,192,126)
    ''' <summary>
    ''' BLUE_MEDIUM is plain Color.Blue and BLUE_DARK is Navy. Several handlers share these colours
    ''' for fills and borders.
    ''' </summary>
    Private BLUE_DARK As Color = Color.Navy
    Private BLUE_LIGHT As Color = Color.LightBlue
    Private BLUE_MEDIUM As Color = Color.Blue
    ''' <summary>
    ''' These names describe weight, not size: FONT_SMALL and FONT_MEDIUM are both 11-point, bold
    ''' and regular. The fonts are created once per form and reused by every paint handler.
    ''' </summary>
    Private FONT_SMALL As New Font("Calibri", 11, FontStyle.Bold)
    Private FONT_MEDIUM As New Font("Calibri", 11, FontStyle.Regular)
    Private FONT_LARGE As New Font("Calibri", 14, FontStyle.Bold)
End Class
