Public Class Form1

    ''' <summary>
    ''' InitializeComponent must run before anything touches the controls; Form1_Load and the draw
    ''' routines all use dbiSchedule1, which exists only after this call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Builds all demo data once: seven rows, a one-day schedule and five bars whose Tag value
    ''' later picks the drawing routine in dbiSchedule1_UserDrawnBar.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) Handles MyBase.Load

        Dim DateToday As Date
        Dim i As Integer

        ' Keeps only today's date at midnight, so every bar below is an hour offset from it; for
        ' example, AddHours(1) is 01:00 today.
        DateToday = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, 0, 0, 0)

        ' Rows are added in order, and the bars below are placed by index into Items; indexes 1,
        ' 2, 3, 4 and 6 get bars, while indexes 0 and 5 get none.
        For i = 1 To 7
            dbiSchedule1.Items.Add(New Dbi.WinControl.Schedule.dbiScheduleItem("Item #" & i.ToString))
        Next

        ' The schedule runs from midnight to the next midnight, and all five bars fall between
        ' 01:00 and 07:30.
        Dim Schedule As New Dbi.WinControl.Schedule.dbiScheduleObject
        Schedule.Start = DateToday
        Schedule.End = DateToday.AddDays(1)
        dbiSchedule1.Schedules.Add(Schedule)

        'Create
        Dim oScheduleBar As New Dbi.WinControl.Schedule.dbiTimeBarItem(DateToday.AddHours(1), DateToday.AddHours(3))
        oScheduleBar.Text = "An Arrow"
        ' Tag is the only link between a bar and its drawing routine; UserDrawnBar reads it with
        ' CInt, so it must hold a whole number from 1 to 5 for a custom shape.
        oScheduleBar.Tag = 1
        dbiSchedule1.Items(1).TimeBars.Add(oScheduleBar)
        'Create
        oScheduleBar = New Dbi.WinControl.Schedule.dbiTimeBarItem(DateToday.AddHours(4), DateToday.AddHours(6))
        oScheduleBar.Text = "A Notched Bar"
        ' Tag 2 turns off only PaintBar, so this alignment and black fore colour still apply to
        ' the text drawn over the notched shape.
        oScheduleBar.TextAlign = Dbi.WinControl.Schedule.dbiTimeBarItem.enumTextAlign.Center
        oScheduleBar.ForeColor = Color.Black
        oScheduleBar.Tag = 2
        dbiSchedule1.Items(2).TimeBars.Add(oScheduleBar)
        'Create
        oScheduleBar = New Dbi.WinControl.Schedule.dbiTimeBarItem(DateToday.AddHours(7), DateToday.AddHours(9))
        ' Tag 3 turns off both bar and text, so PaintEllipse draws this Text itself as rotated
        ' text.
        oScheduleBar.Tag = 3
        oScheduleBar.Text = "Oval"
        dbiSchedule1.Items(3).TimeBars.Add(oScheduleBar)
        'Create
        oScheduleBar = New Dbi.WinControl.Schedule.dbiTimeBarItem(DateToday.AddHours(3).AddMinutes(30), DateToday.AddHours(7).AddMinutes(30))
        ' At 03:30 to 07:30 this bar is wide, which leaves room on either side for the dots and
        ' text that PaintExtraText adds.
        oScheduleBar.Tag = 4  'This time bar draws normally, but allows us to add extra objects around the borders of the bar.
        oScheduleBar.TextAlign = Dbi.WinControl.Schedule.dbiTimeBarItem.enumTextAlign.Center
        oScheduleBar.Text = "This time bar draws normally. But the event allows us to add extra items before and after the bar."
        dbiSchedule1.Items(4).TimeBars.Add(oScheduleBar)
        'Create
        oScheduleBar = New Dbi.WinControl.Schedule.dbiTimeBarItem(DateToday.AddHours(2).AddMinutes(30), DateToday.AddHours(6).AddMinutes(30))
        ' No Text is set; tag 5 turns off both PaintBar and PaintText, so only the stitched images
        ' show.
        oScheduleBar.Tag = 5  'This time bar is drawn from images stored as resources.
        dbiSchedule1.Items(6).TimeBars.Add(oScheduleBar)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles Button1.Click

        Me.Close()

    End Sub

    'This event allows you to override how a bar draws itself which is nice because drawing a bar
    'is just a matter of programming intuition.
    '
    'Remember that the first screen that you'll want to look at is a flow-chart of your objects and data 
    'and business rules.  After that, the user interface is just a junk screen with some buttons on it!  
    Private Sub dbiSchedule1_UserDrawnBar(ByVal sender As Object, ByVal e As Dbi.WinControl.Schedule.UserDrawnBarEventArgs) Handles dbiSchedule1.UserDrawnBar

        ' Bars without a Tag skip every branch and are drawn the normal way; the Nothing check
        ' also keeps CInt from running on a missing value. The Ifs are separate, but a tag equals
        ' only one number, so at most one routine runs per bar. Tag 4 clears nothing, so the bar
        ' and its text still appear, with extras drawn around them.
        If Not e.TimeBarItem.Tag Is Nothing Then
            If CInt(e.TimeBarItem.Tag) = 1 Then
                e.PaintBar = False
                PaintArrow(e)
            End If
            If CInt(e.TimeBarItem.Tag) = 2 Then
                e.PaintBar = False
                PaintNotchedBar(e)
            End If
            If CInt(e.TimeBarItem.Tag) = 3 Then
                e.PaintBar = False
                e.PaintText = False
                PaintEllipse(e)
            End If
            If CInt(e.TimeBarItem.Tag) = 4 Then
                PaintExtraText(e)
            End If
            If CInt(e.TimeBarItem.Tag) = 5 Then
                e.PaintBar = False
                e.PaintText = False
                PaintImageBar(e)
            End If
        End If

    End Sub

    'And that is just what this Sub is all about.
    ' 
    'Paint an arrow.  It looks quite exposed just sitting there. Ahh, but this is not OK Corral, this is visual basic.  
    '
    Private Sub PaintArrow(ByVal e As Dbi.WinControl.Schedule.UserDrawnBarEventArgs)

        ' Routines here run on every paint of the bar, so each brush and pen is disposed right
        ' after use.
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        'Figure out what size arrow to paint.
        Dim NumPix As Integer = CInt(((e.Rect.Height - 8) / 2)) + 3
        'Arrays of points can be tricky.  
        Dim pointsOutline(5) As Point
        ' NumPix is half the height less 8, plus 3; for a 28-pixel bar this is 10 + 3 = 13. The
        ' shaft is inset 4 pixels top and bottom, its shoulders sit NumPix left of Right, and the
        ' tip touches Right at Y + 13, near the middle. Math.Max keeps the shoulders from crossing
        ' left of Rect.X when the bar is narrower than NumPix. Point 5 repeats point 0 to close
        ' the outline.
        pointsOutline(0).X = e.Rect.X
        pointsOutline(0).Y = e.Rect.Y + 4
        pointsOutline(1).X = Math.Max(e.Rect.X, e.Rect.Right - NumPix)
        pointsOutline(1).Y = e.Rect.Y + 4
        pointsOutline(2).X = e.Rect.Right
        pointsOutline(2).Y = e.Rect.Y + NumPix
        pointsOutline(3).X = Math.Max(e.Rect.X, e.Rect.Right - NumPix)
        pointsOutline(3).Y = e.Rect.Bottom - 4
        pointsOutline(4).X = e.Rect.X
        pointsOutline(4).Y = e.Rect.Bottom - 4
        pointsOutline(5).X = e.Rect.X
        pointsOutline(5).Y = e.Rect.Y + 4

        ' A selected arrow gets a flat fill and a thin cyan outline. Otherwise a vertical gradient
        ' and a 2-pixel outline are used. The gradient is laid out over the whole Rect, not the
        ' inset polygon, so the polygon shows only the middle of its colour range.
        If e.TimeBarItem.IsSelected Then
            Dim brushBack As New SolidBrush(Color.FromArgb(124, 186, 237))
            e.Graphics.FillPolygon(brushBack, pointsOutline)
            brushBack.Dispose()

            Dim penOutline As New Pen(Color.Cyan, 1)
            e.Graphics.DrawPolygon(penOutline, pointsOutline)
            penOutline.Dispose()
        Else
            Dim brushBack As New Drawing2D.LinearGradientBrush(e.Rect, Color.FromArgb(124, 186, 237), Color.FromArgb(29, 124, 208), Drawing2D.LinearGradientMode.Vertical)
            e.Graphics.FillPolygon(brushBack, pointsOutline)
            brushBack.Dispose()

            Dim penOutline As New Pen(Color.FromArgb(20, 49, 83), 2)
            e.Graphics.DrawPolygon(penOutline, pointsOutline)
            penOutline.Dispose()
        End If
    End Sub

    'Clever these shape methods, eh?  What is really being illustrated here is NOT how to create shapes.  
    'I just wanted so simple things that I understood to pass to people.  If you do something clever, 
    'like . . . say five images stitched together that draw a really cool bar that gets compressed and 
    'expanded horizontally, pass it on to someone.
    Private Sub PaintNotchedBar(ByVal e As Dbi.WinControl.Schedule.UserDrawnBarEventArgs)

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        Dim NotchWidth As Integer
        ' The notch is at most 10 pixels and shrinks to the bar width, so p(2) never passes Right;
        ' on a 6-pixel bar, p(2).X equals Right.
        NotchWidth = Math.Min(e.Rect.Width, 10)

        'Paint the offset notch shape.
        'Yhis is a neat shape to steal.
        Dim p(5) As Point
        ' The outline cuts the top-left corner on a diagonal from (X, Top + notch) to (X + notch,
        ' Top); the bottom edge uses Bottom - 1 so the outline stays inside Rect.
        p(0).X = e.Rect.X : p(0).Y = e.Rect.Bottom - 1
        p(1).X = e.Rect.X : p(1).Y = e.Rect.Top + NotchWidth
        p(2).X = e.Rect.X + NotchWidth : p(2).Y = e.Rect.Y
        p(3).X = e.Rect.Right : p(3).Y = e.Rect.Y
        p(4).X = e.Rect.Right : p(4).Y = e.Rect.Bottom - 1
        p(5).X = e.Rect.X : p(5).Y = e.Rect.Bottom - 1

        Dim aBrush As New Drawing2D.LinearGradientBrush(e.Rect, Color.FromArgb(255, 218, 111), Color.FromArgb(238, 186, 45), Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillPolygon(aBrush, p)
        aBrush.Dispose()

        ' The fill is the same in both states; only the outline changes.
        If e.TimeBarItem.IsSelected = True Then
            Dim aPen As New Pen(Color.LightGray, 2)
            e.Graphics.DrawPolygon(aPen, p)
            aPen.Dispose()

            ' The red frame sits 3 pixels outside the left, top and right edges, and ends 2 pixels
            ' below Bottom. For Y = 100 and height 20, it runs from 97 to 122, so it draws over
            ' space outside the bar's own rectangle.
            Dim RedRect As New Rectangle()
            RedRect.X = e.Rect.Left - 3
            RedRect.Y = e.Rect.Top - 3
            RedRect.Width = e.Rect.Width + 6
            RedRect.Height = e.Rect.Height + 5
            Dim redPen As New Pen(Color.Red, 1)
            e.Graphics.DrawRectangle(redPen, RedRect)

            redPen.Dispose()
        Else
            Dim aPen As New Pen(Color.DarkGray, 1)
            e.Graphics.DrawPolygon(aPen, p)
            aPen.Dispose()

        End If
    End Sub

    'You have to be careful not to get carried away with this kind of code.  
    'But the rule of thumb is that if you regularly create the same image over 
    'and over, you might want to cache it.  Most of the GDI objects have fast 
    'clone methods that allow you to do some quick work.
    Private Sub PaintEllipse(ByVal e As Dbi.WinControl.Schedule.UserDrawnBarEventArgs)
        'Paint the bar
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' Selection swaps the fill to a vertical gradient with an orange outline; the unselected
        ' oval uses a diagonal gradient with a black outline. Both fill the full Rect.
        If e.TimeBarItem.IsSelected Then
            Dim aBrush As New Drawing2D.LinearGradientBrush(e.Rect, Color.Yellow, Color.FromArgb(238, 86, 45), Drawing2D.LinearGradientMode.Vertical)
            e.Graphics.FillEllipse(aBrush, e.Rect)
            aBrush.Dispose()
            Dim aPen As New Pen(Color.Orange, 1)
            e.Graphics.DrawEllipse(aPen, e.Rect)
            aPen.Dispose()
        Else
            Dim aBrush As New Drawing2D.LinearGradientBrush(e.Rect, Color.FromArgb(155, 218, 111), Color.FromArgb(238, 86, 45), Drawing2D.LinearGradientMode.BackwardDiagonal)
            e.Graphics.FillEllipse(aBrush, e.Rect)
            aBrush.Dispose()
            Dim aPen As New Pen(Color.Black, 1)
            e.Graphics.DrawEllipse(aPen, e.Rect)
            aPen.Dispose()
        End If


        Dim blackBrush As New SolidBrush(Color.Black)
        Dim whiteBrush As New SolidBrush(Color.White)
        Dim strText As String
        Dim sizef As SizeF
        Dim textWidth As Integer
        Dim textHeight As Integer
        Dim rectPaint As Rectangle
        Dim bmpText As Bitmap
        Dim gText As Graphics

        ' The text is measured in the schedule's Font, not TimeBarFont.
        strText = e.TimeBarItem.Text
        sizef = e.Graphics.MeasureString(strText, Me.dbiSchedule1.Font)
        textWidth = CInt(Int(sizef.Width))
        textHeight = CInt(Int(sizef.Height))

        ' The larger measured side becomes the width, so wide text keeps its size; the bitmap is
        ' exactly big enough for the string.
        rectPaint = New Rectangle(0, 0, Math.Max(textWidth, textHeight), Math.Min(textWidth, textHeight))
        'Create a bitmap and the image on it
        bmpText = New Bitmap(rectPaint.Width, rectPaint.Height)
        gText = Graphics.FromImage(bmpText)
        ' White is painted first and then made transparent, so only the glyph pixels survive on
        ' the bar.
        gText.FillRectangle(whiteBrush, rectPaint)
        ' After drawing, the bitmap is turned a quarter turn so the text reads bottom to top.
        ' Placement uses the unrotated rectPaint sizes plus fixed 7, 5 and 9 pixel shifts. For
        ' Rect (100, 50, 200, 30) and 40 × 18 text, X = 107 + 100 - 20 = 187 and Y = 55 + 15 - 18
        ' = 52.
        gText.DrawString(strText, Me.dbiSchedule1.Font, blackBrush, 0, 0)
        'Make the white transparent
        bmpText.MakeTransparent(Color.White)
        'Rotate the text image
        bmpText.RotateFlip(RotateFlipType.Rotate270FlipNone)
        'Draw it moving things over 7 pixels
        '-- and centered vertically
        e.Graphics.DrawImage(bmpText, _
                CInt(Int((e.Rect.X + 7) + (e.Rect.Width / 2) - (rectPaint.Width / 2))), _
                e.Rect.Y + 5 + CInt(Int(e.Rect.Height / 2)) - CInt(Int(rectPaint.Height / 2 + 9)))
        'Clean up
        bmpText.Dispose()
        ' Both bitmaps and brushes are created on every paint, so all four are released here.
        gText.Dispose()
        whiteBrush.Dispose()
        blackBrush.Dispose()

    End Sub

    'I put this shape code in the routine to remind you that THERE ARE NO
    'RULES.  Draw side.  Draw on the other side.  Draw half-way in the second-to-last
    'row.  IT DOES NOT MATTER.'
    Private Sub PaintExtraText(ByVal e As Dbi.WinControl.Schedule.UserDrawnBarEventArgs)
        'Paint the bar 
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        'paint the back
        'ok this is call my laziness. 
        Dim BeforeText As String = "User Drawn Text Before Bar"
        ' The text and cyan dots are drawn outside Rect, in the empty time area to either side of
        ' the bar.
        Dim AfterText As String = "User Drawn Text After Bar"
        Dim whiteBrush As New SolidBrush(Color.White)
        Dim sizef As SizeF = e.Graphics.MeasureString(BeforeText, Me.dbiSchedule1.Font)
        Dim x As Integer
        Dim y As Integer
        Dim bBrush As New SolidBrush(Color.Cyan)
        ' Each 6-pixel dot is centred on the bar's middle row. The left dot spans X - 13 to X - 7,
        ' and the right dot spans Right + 7 to Right + 13. For Y = 100 and height 30, the dots
        ' start at row 112.
        x = e.Rect.X - 13
        y = CInt(e.Rect.Y + e.Rect.Height / 2 - 3)
        e.Graphics.FillEllipse(bBrush, x, y, 6, 6)
        x = e.Rect.Right + 7
        e.Graphics.FillEllipse(bBrush, x, y, 6, 6)
        bBrush.Dispose()


        ' The before-text is right-aligned to end at X - 16, 3 pixels left of the left dot. Both
        ' strings share this vertical position, taken from BeforeText's height, since they use the
        ' same font.
        x = e.Rect.X - CInt(Int(sizef.Width)) - 16
        y = CInt(e.Rect.Y + e.Rect.Height / 2 - Int(sizef.Height / 2))
        e.Graphics.DrawString(BeforeText, Me.dbiSchedule1.Font, whiteBrush, x, y)

        ' Only the after-text's left edge matters, Right + 17, which is 4 pixels past the right
        ' dot, so its width is never measured.
        e.Graphics.DrawString(AfterText, Me.dbiSchedule1.Font, whiteBrush, e.Rect.Right + 17, y)
    End Sub

    ' This method is similare to PaintNotchedBar() except it takes the shape (invented for this
    ' and other demos) that is drawn by PaintNotchedBar and stores it in a image resource.  When 
    ' we want to draw the bar, the method reads the image and draws it left to right as we need
    ' to fill the bar.  The end nodes are images too.  The complete end image is not drawn, but is
    ' clipped smaller if necessary.  This image, by the way, looks like a filled in baseball home
    ' plate dragging a long tail line behind it.  As we draw over bars as we draw the center stretciable
    ' portion of the bar, we clip off the 1 pixel overdraw for every subsequesnt image to compensate.
    Private Sub PaintImageBar(ByVal e As Dbi.WinControl.Schedule.UserDrawnBarEventArgs)
        ' Builds the bar from three embedded PNGs in this order: a front piece cropped to the bar
        ' width, middle tiles repeated across it, then an end piece aligned to Right. Each piece
        ' is drawn 4 pixels (VertOffset) below the top of Rect. The end piece is drawn last, so it
        ' lies on top of any middle tile it overlaps.
        Dim ImageIndex As Integer
        Dim X As Integer = e.Rect.X
        Dim ImageWidth As Integer = 0
        Dim Usable As Integer
        Dim Numtimes As Integer = 0
        Dim VertOffset As Integer = 4

        Dim dataStream As System.IO.Stream = Nothing
        Dim bImage As Bitmap
        Dim bImage1 As Bitmap

        Dim MyBar As Rectangle = e.Rect

        'Look up how to access and load images stored as resources.
        Dim assembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        If MyBar.Width > 0 Then

            ' Resource names are the namespace plus the file name; if a name does not match, the
            ' stream is Nothing and that piece is skipped without error.
            dataStream = assembly.GetManifestResourceStream("dbicScheduleUserDrawnBarShapes.Front.png")
            If Not dataStream Is Nothing Then
                'Load the image from a stream and get the image dimentions
                bImage = New Bitmap(dataStream)
                ' The front is cropped to the bar width so a short bar never shows more of it than
                ' fits, and X then advances by the width actually drawn.
                ImageWidth = Math.Min(bImage.Width, e.Rect.Width)
                'Create an image of just the part you want to draw.
                bImage1 = bImage.Clone(New Rectangle(0, 0, ImageWidth, bImage.Height), bImage.PixelFormat)
                'Make it transparent and draw it.
                bImage1.MakeTransparent(Color.White)
                e.Graphics.DrawImage(bImage1, X, MyBar.Y + VertOffset)
                'Fix things for the rest of the draw.
                X = X + bImage1.Width
                'Free up some memory
                bImage.Dispose()
                bImage1.Dispose()
            End If
        End If
        ' The middle tiles are not made transparent, unlike the front and end pieces.
        dataStream = assembly.GetManifestResourceStream("dbicScheduleUserDrawnBarShapes.Mid.png")
        If Not dataStream Is Nothing Then
            'Variables that we'll use to draw the middle image over and over.
            Dim CurrentSpace As Integer = 0
            Dim FarRight As Integer
            bImage = New Bitmap(dataStream)
            ImageWidth = Math.Min(e.Rect.Width, bImage.Width)
            ' Usable leaves 28 pixels for the end pieces. For a 200-pixel bar with 10-pixel tiles,
            ' 172 / 10 = 17.2, which CInt rounds to 17, and the loop runs 18 times. An exact
            ' multiple adds one more pass. Bars under 28 pixels give a negative count, so the loop
            ' does not run.
            Usable = e.Rect.Width - 28
            Numtimes = CInt((Usable) / bImage.Width)
            If Usable Mod bImage.Width = 0 Then
                Numtimes = Numtimes + 1
            End If
            'Go through a loop and draw all of the middle images.
            For ImageIndex = 0 To Numtimes
                'Make sure that it is OK to draw the shape.  
                'Check to see if there is room.
                FarRight = X + bImage.Width - 1
                ImageWidth = bImage.Width
                ' A tile is drawn only if its last column stays left of Right - 9, so extra passes
                ' do nothing. Each drawn tile is moved back 1 pixel to overlap the one before it.
                ' X advances by a full tile on every pass, drawn or not.
                If ImageWidth > 0 And FarRight < e.Rect.Right - 9 Then
                    CurrentSpace = CurrentSpace + 1
                    X = X - 1
                    bImage1 = bImage.Clone(New Rectangle(0, 0, ImageWidth, bImage.Height), bImage.PixelFormat)
                    e.Graphics.DrawImage(bImage1, X, MyBar.Y + VertOffset)
                    bImage1.Dispose()
                End If
                X = X + bImage.Width
            Next
            'This routine draws over portions of the right hand cap 
            'of this bar.  This can be annoying.
            'Code a quickfix.
            X = e.Rect.X + 19 + (CurrentSpace * bImage.Width) - CurrentSpace
            ' X restarts at Rect.X + 19 plus each drawn tile's width less its 1-pixel overlap. One
            ' partial tile then fills the gap up to 7 pixels before Right, cropped from the tile's
            ' left side.
            If X < e.Rect.Right - 9 Then
                ImageWidth = Math.Min(e.Rect.Right - X - 7, bImage.Width)
                If ImageWidth > 0 Then
                    bImage1 = bImage.Clone(New Rectangle(0, 0, ImageWidth, bImage.Height), bImage.PixelFormat)
                    e.Graphics.DrawImage(bImage1, X - 1, MyBar.Y + VertOffset)
                    bImage1.Dispose()
                End If
            End If
            'Clean up.
            bImage.Dispose()
        End If
        'Draw the end image, but just enough so you see the draw
        'rather than a bunch of images.
        If MyBar.Width > 0 Then
            dataStream = assembly.GetManifestResourceStream("dbicScheduleUserDrawnBarShapes.End.png")
            If Not dataStream Is Nothing Then
                'Load up the end image.
                bImage = New Bitmap(dataStream)
                'This is the width.  
                ImageWidth = Math.Min(e.Rect.Width, bImage.Width)
                ' When the bar is narrower than the end image, the clone keeps its rightmost
                ' columns; for a 40-pixel image on a 25-pixel bar, it keeps columns 15 to 39.
                If e.Rect.Width < bImage.Width Then
                    'We don;'t have room to draw the entire end image.
                    'Mark only part of it to be drawn.
                    bImage1 = bImage.Clone(New Rectangle(bImage.Width - ImageWidth, 0, ImageWidth, bImage.Height), bImage.PixelFormat)
                Else
                    'There is room to draw the entire image, so keep the whole thing.
                    bImage1 = bImage.Clone(New Rectangle(0, 0, bImage.Width, bImage.Height), bImage.PixelFormat)
                End If
                'Make it transparent and draw it.
                bImage1.MakeTransparent(Color.White)
                ' The left edge is Right minus the width kept, so a cropped piece still ends at
                ' Right.
                e.Graphics.DrawImage(bImage1, e.Rect.Right - ImageWidth, MyBar.Y + VertOffset)
                'Clean up.
                bImage.Dispose()
                bImage1.Dispose()
                'This thing seems to draw over the part of the bar.
                'just smash the rect down some.
                MyBar.Width = MyBar.Width - ImageWidth
            End If
        End If
    End Sub

End Class
