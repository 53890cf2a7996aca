' Stand-in for the schedule control library: the schedule control, its layout and its plain
' painting, with the paint events raised where the programs expect them.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports Dbi.WinControl

Namespace Dbi.WinControl.Schedule
    ''' <summary>
    ''' A list of rows on the left and, right of it, the schedules laid side by side. From the top:
    ''' title band, header line, ruler (a title row and a value row per schedule), the rows, the
    ''' footer line and the scroll areas of the list and the timeline; the vertical scroll area
    ''' runs down the right edge beside the rows.
    ''' </summary>
    Partial Public Class dbiSchedule
        Inherits Control

        Friend Const ScrollSize As Integer = 17
        Friend Const RulerTitleHeight As Integer = 22
        Friend Const RulerValueHeight As Integer = 24

        Public Event FirstDraw As EventHandler(Of FirstDrawEventArgs)
        Public Event UserDrawnHeader As EventHandler(Of UserDrawnHeaderEventArgs)
        Public Event UserDrawnFooter As EventHandler(Of UserDrawnFooterEventArgs)
        Public Event UserDrawnLine As EventHandler(Of UserDrawnLineEventArgs)
        Public Event UserDrawnRuler As EventHandler(Of UserDrawnRulerEventArgs)
        Public Event UserDrawnRulerTitle As EventHandler(Of UserDrawnRulerTitleEventArgs)
        Public Event ValuePoint As EventHandler(Of ValuePointEventArgs)
        Public Event UserDrawnBar As EventHandler(Of UserDrawnBarEventArgs)
        Public Event UserDrawnBarAfter As EventHandler(Of UserDrawnBarAfterEventArgs)
        Public Event UserDrawnCustomArea As EventHandler(Of UserDrawnCustomAreaEventArgs)
        Public Event UserDrawnListScrollArea As EventHandler(Of UserDrawnListScrollAreaEventArgs)
        Public Event UserDrawnSchedScrollArea As EventHandler(Of UserDrawnSchedScrollAreaEventArgs)
        Public Event UserDrawnVerticalScrollArea As EventHandler(Of UserDrawnVerticalScrollAreaEventArgs)
        Public Event ScheduleScrollBarsOffsetArea As EventHandler(Of ScheduleScrollBarsOffsetAreaEventArgs)

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Items As NodeItemCollection
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Schedules As ScheduleObjectCollection
        Public ReadOnly Property Links As New LinkItemCollection
        Public ReadOnly Property WeekendDays As New List(Of DayOfWeek)
        Public ReadOnly Property TimeBarStyles As New List(Of dbiTimeBarStyle)

        Private _timeDistance As Integer = 30
        Private _itemHeightOffset As Integer = 16
        Private _listWidth As Integer = 200
        Private _titleText As String = ""
        Private _horzOffset, _vertOffset As Integer
        Private _headerLine, _footerLine As Boolean
        Private _listScrollViewType As enumListScrollViewType
        Private _schedScrollViewType As enumSchedScrollViewType
        Private _vertScrollViewType As enumVertScrollViewType

        Private ReadOnly _hScroll As New HScrollBar With {.Visible = False}
        Private ReadOnly _vScroll As New VScrollBar With {.Visible = False}
        Private ReadOnly _listScroll As New HScrollBar With {.Visible = False, .Maximum = 100}
        Private _firstDrawDone As Boolean
        Private _scrollX, _scrollRow, _listScrollX As Integer
        Private _lastHorzArea, _lastVertArea As Rectangle?
        Private _lastHorzLength, _lastVertLength As Integer

        ' Laid out by LayoutAreas.
        Friend RowsTop, RowsBottom, HeaderTop, RulerTop, FooterTop, TimelineRight As Integer
        Friend ListScrollRect, SchedScrollRect, VertScrollRect As Rectangle

        Public Sub New()
            Items = New NodeItemCollection(Me, Nothing)
            Schedules = New ScheduleObjectCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            Controls.Add(_hScroll)
            Controls.Add(_vScroll)
            Controls.Add(_listScroll)
            AddHandler _hScroll.ValueChanged, Sub() SetAndRedraw(_scrollX, _hScroll.Value)
            AddHandler _vScroll.ValueChanged, Sub() SetAndRedraw(_scrollRow, _vScroll.Value)
            AddHandler _listScroll.ValueChanged, Sub() SetAndRedraw(_listScrollX, _listScroll.Value)
        End Sub

        Private Sub SetAndRedraw(Of T)(ByRef field As T, value As T)
            field = value
            Invalidate()
        End Sub

        ''' <summary>Width in pixels of one unit of time (an hour, or a day for Day schedules).</summary>
        Public Property TimeDistance As Integer
            Get
                Return _timeDistance
            End Get
            Set(value As Integer)
                SetAndRedraw(_timeDistance, value)
            End Set
        End Property

        ''' <summary>Added to the list font's height to give the height of a row.</summary>
        Public Property ItemHeightOffset As Integer
            Get
                Return _itemHeightOffset
            End Get
            Set(value As Integer)
                SetAndRedraw(_itemHeightOffset, value)
            End Set
        End Property

        Public Property ListWidth As Integer
            Get
                Return _listWidth
            End Get
            Set(value As Integer)
                SetAndRedraw(_listWidth, value)
            End Set
        End Property

        Public Property TitleText As String
            Get
                Return _titleText
            End Get
            Set(value As String)
                SetAndRedraw(_titleText, value)
            End Set
        End Property

        ''' <summary>Pixels kept free at the end of the timeline's scroll area.</summary>
        Public Property HorzScheduleScrollOffset As Integer
            Get
                Return _horzOffset
            End Get
            Set(value As Integer)
                SetAndRedraw(_horzOffset, value)
            End Set
        End Property

        ''' <summary>Pixels kept free at the end of the vertical scroll area.</summary>
        Public Property VertScrollOffset As Integer
            Get
                Return _vertOffset
            End Get
            Set(value As Integer)
                SetAndRedraw(_vertOffset, value)
            End Set
        End Property

        Public Property HeaderLine As Boolean
            Get
                Return _headerLine
            End Get
            Set(value As Boolean)
                SetAndRedraw(_headerLine, value)
            End Set
        End Property

        Public Property FooterLine As Boolean
            Get
                Return _footerLine
            End Get
            Set(value As Boolean)
                SetAndRedraw(_footerLine, value)
            End Set
        End Property

        Public Property ListScrollViewType As enumListScrollViewType
            Get
                Return _listScrollViewType
            End Get
            Set(value As enumListScrollViewType)
                SetAndRedraw(_listScrollViewType, value)
            End Set
        End Property

        Public Property SchedScrollViewType As enumSchedScrollViewType
            Get
                Return _schedScrollViewType
            End Get
            Set(value As enumSchedScrollViewType)
                SetAndRedraw(_schedScrollViewType, value)
            End Set
        End Property

        Public Property VertScrollViewType As enumVertScrollViewType
            Get
                Return _vertScrollViewType
            End Get
            Set(value As enumVertScrollViewType)
                SetAndRedraw(_vertScrollViewType, value)
            End Set
        End Property

        ' Settings the painting reads.
        Public Property DisplayTitle As Boolean = True
        Public Property TitleHeight As Integer = 30
        Public Property TitleFont As Font
        Public Property TitleAlign As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property TitleBackColor As Color = Color.SteelBlue
        Public Property TitleBackColorTo As Color
        Public Property TitleForeColor As Color = Color.White
        Public Property HeaderLineHeight As Integer = 30
        Public Property FooterLineHeight As Integer = 24
        Public Property HeaderBackColor As Color = Color.White
        Public Property ListFont As Font
        Public Property ListBackColor As Color = Color.White
        Public Property ListForeColor As Color = Color.Black
        Public Property AlternateColor As Boolean
        Public Property AltColorEven As Color = Color.White
        Public Property AltColorOdd As Color = Color.WhiteSmoke
        Public Property ItemHeaderBackColor As Color = Color.LightSteelBlue
        Public Property ItemHeaderForeColor As Color = Color.Black
        Public Property SelectedBackColor As Color = Color.SteelBlue
        Public Property SelectedForeColor As Color = Color.White
        Public Property ScheduleBackColor As Color = Color.White
        Public Property CornerColor As Color
        Public Property RulerFont As Font
        Public Property RulerBackColor As Color = Color.SteelBlue
        Public Property RulerBackColorTo As Color
        Public Property RulerFillType As Dbi.enumFillType
        Public Property RulerForeColor As Color = Color.White
        Public Property RulerLineColor As Color = Color.White
        Public Property RulerTitleFont As Font
        Public Property RulerTitleBackColor As Color = Color.Empty
        Public Property RulerTitleBackColorTo As Color
        Public Property RulerTitleForeColor As Color = Color.White
        Public Property HorzGridLines As Boolean = True
        Public Property HorzGridColor As Color = Color.LightGray
        Public Property TimeBarFont As Font
        Public Property TimeBarBackColor As Color = Color.CornflowerBlue
        Public Property TimeBarForeColor As Color = Color.White
        Public Property TimeBarBorderColor As Color = Color.Black
        Public Property TimeBarWordWrap As Boolean
        Public Property BarSelectBackColor As Color = Color.Empty
        Public Property BarSelectBorderColor As Color = Color.Black
        Public Property BarSelectForeColor As Color = Color.Empty
        Public Property PercentColor As Color = Color.Green
        Public Property LinkLineColor As Color = Color.Black
        Public Property ListScrollBackColor As Color = SystemColors.Control
        Public Property SchedScrollBackColor As Color = SystemColors.Control
        Public Property VertScrollBackColor As Color = SystemColors.Control
        Public Property SplitterBarColor As Color = Color.Gray

        ' Settings kept for the designer and the property grid; the stand-in does not paint them.
        Public Property AlignmentLineColor As Color
        Public Property AllowVertMoves As Boolean
        Public Property BarSelectBackColorTo As Color
        Public Property BarSelectFillType As Dbi.enumFillType
        Public Property BodyFont As Font
        Public Property BodyForeColor As Color
        Public Property BorderColor As Color
        Public Property BorderType As Dbi.enumBorderType
        Public Property Culture As Globalization.CultureInfo
        Public Property CurrentTimeColor As Color
        Public Property CurrentTimeColorTo As Color
        Public Property DateFormat As String
        Public Property DisplayHeader As Boolean
        Public Property DragLineColor As Color
        Public Property EditAutoSize As Boolean
        Public Property FillList As Boolean
        Public Property FocusColor As Color
        Public Property GuideLineColor As Color
        Public Property GuideSelectColor As Color
        Public Property HeaderBackColorTo As Color
        Public Property HeaderBorder As Dbi.enumBorderType
        Public Property HeaderColor As Color
        Public Property HeaderFont As Font
        Public Property HeaderForeColor As Color
        Public Property HeaderTextImageRelation As TextImageRelation
        Public Property InactiveBackColor As Color
        Public Property InactiveForeColor As Color
        Public Property ItemBorder As Dbi.enumBorderType
        Public Property ItemDragColor As Color
        Public Property LineArrowColor As Color
        Public Property LineArrowDisplay As enumLineArrowDisplay
        Public Property LineArrowPosition As enumLineArrowPosition
        Public Property LineColor As Color
        Public Property MapBorder As Dbi.enumBorderType
        Public Property MapLineColor As Color
        Public Property MaskColor As Color
        Public Property PreColumnBackColor As Color
        Public Property PreColumnBackColorTo As Color
        Public Property PreColumnBorder As Dbi.enumBorderType
        Public Property PreColumnFont As Font
        Public Property PreColumnForeColor As Color
        Public Property PreSelectBackColor As Color
        Public Property PreSelectBorder As Dbi.enumBorderType
        Public Property PreSelectForeColor As Color
        Public Property PrintFont As Font
        Public Property PrintFooterAlign As ContentAlignment
        Public Property PrintHeaderBackColor As Color
        Public Property PrintHeaderForeColor As Color
        Public Property PrintItemBackColor As Color
        Public Property PrintItemForeColor As Color
        Public Property PrintTitleBackColor As Color
        Public Property PrintTitleForeColor As Color
        Public Property RulerSelectColor As Color
        Public Property RulerSelectOffset As Integer
        Public Property SchedAltColorEven As Color
        Public Property SchedAltColorOdd As Color
        Public Property ScheduleLineColor As Color
        Public Property SelectedFont As Font
        Public Property SplitterBarWidth As Integer
        Public Property TextAntiAlias As Boolean
        Public Property TimeBarBackColorTo As Color
        Public Property TimeBarBorderType As Dbi.enumBorderType
        Public Property TimeBarFillType As Dbi.enumFillType
        Public Property TimeLineColor As Color
        Public Property TipsBackColor As Color
        Public Property TipsBackColorTo As Color
        Public Property TipsBorderType As Dbi.enumBorderType
        Public Property TipsFont As Font
        Public Property TipsForeColor As Color
        Public Property TitleBorder As Dbi.enumBorderType
        Public Property ToolbarBackColor As Color
        Public Property VertGridColor As Color
        Public Property VertThumbTrack As Boolean

        Friend ReadOnly Property RowHeight As Integer
            Get
                Return Math.Max(8, If(ListFont, Font).Height + ItemHeightOffset)
            End Get
        End Property

        ''' <summary>Forces a full repaint.</summary>
        Public Sub InvalidateControl()
            Invalidate()
        End Sub

        ''' <summary>Fills a rectangle solid or, for the gradient fill types, from one colour to the other.</summary>
        Public Sub PaintBackground(g As Graphics, rect As Rectangle, color1 As Color, color2 As Color, fillType As Dbi.enumFillType)
            If rect.Width <= 0 OrElse rect.Height <= 0 OrElse color1.IsEmpty Then Return
            If fillType = Dbi.enumFillType.Solid OrElse fillType = Dbi.enumFillType.FillSolid OrElse color2.IsEmpty Then
                Using b As New SolidBrush(color1)
                    g.FillRectangle(b, rect)
                End Using
            Else
                Using b As New LinearGradientBrush(rect, color2, color1, LinearGradientMode.Vertical)
                    g.FillRectangle(b, rect)
                End Using
            End If
        End Sub

        ' ---- time and place ----

        Friend Shared Function Unit(s As dbiScheduleObject) As TimeSpan
            If s.TimeType = enumTimeType.Day OrElse s.TimeType = enumTimeType.dbiMonth Then Return TimeSpan.FromDays(1)
            Return TimeSpan.FromHours(1)
        End Function

        Friend Function Distance(s As dbiScheduleObject) As Integer
            Return If(s.TimeDistance > 0, s.TimeDistance, TimeDistance)
        End Function

        Friend Function ScheduleWidth(s As dbiScheduleObject) As Integer
            Return Math.Max(0, CInt((s.End - s.Start).Ticks / Unit(s).Ticks * Distance(s)))
        End Function

        Friend Function TimeToX(s As dbiScheduleObject, sx As Integer, t As Date) As Integer
            Return sx + CInt((t - s.Start).Ticks / Unit(s).Ticks * Distance(s))
        End Function

        Friend Function XToTime(s As dbiScheduleObject, sx As Integer, x As Integer) As Date
            Return s.Start.AddTicks(CLng((x - sx) / Distance(s) * Unit(s).Ticks))
        End Function

        ''' <summary>The visible schedules with the x where each starts, after scrolling.</summary>
        Friend Function VisibleSchedules() As List(Of KeyValuePair(Of dbiScheduleObject, Integer))
            Dim result As New List(Of KeyValuePair(Of dbiScheduleObject, Integer))
            Dim x = ListWidth - _scrollX
            For Each s In Schedules
                If s.Visible Then
                    result.Add(New KeyValuePair(Of dbiScheduleObject, Integer)(s, x))
                    x += ScheduleWidth(s)
                End If
            Next
            Return result
        End Function

        Friend Function TotalScheduleWidth() As Integer
            Return Schedules.Where(Function(s) s.Visible).Sum(Function(s) ScheduleWidth(s))
        End Function

        ''' <summary>The rows in list order, children under expanded parents included.</summary>
        Friend Function VisibleRows() As List(Of dbiNodeItem)
            Dim rows As New List(Of dbiNodeItem)
            AddRows(Items, rows)
            Return rows
        End Function

        Private Shared Sub AddRows(items As NodeItemCollection, rows As List(Of dbiNodeItem))
            For Each item In items
                rows.Add(item)
                If item.Expanded Then AddRows(item.Items, rows)
            Next
        End Sub

        Friend Function RowTop(index As Integer) As Integer
            Return RowsTop + (index - _scrollRow) * RowHeight
        End Function

        Friend Function BarRect(s As dbiScheduleObject, sx As Integer, rowY As Integer, bar As dbiTimeBarItem) As Rectangle
            Dim x1 = TimeToX(s, sx, bar.Start)
            Dim x2 = TimeToX(s, sx, bar.End)
            Return New Rectangle(x1, rowY + 4, Math.Max(1, x2 - x1), RowHeight - 8)
        End Function

        ' ---- layout ----

        ''' <summary>
        ''' Places the bands and the scroll areas, and reports the free part at the end of the
        ''' timeline and vertical scroll bars whenever it changes.
        ''' </summary>
        Friend Sub LayoutAreas()
            Dim top = If(DisplayTitle, TitleHeight, 0)
            HeaderTop = top
            If HeaderLine Then top += HeaderLineHeight
            RulerTop = top
            RowsTop = top + RulerTitleHeight + RulerValueHeight
            Dim bottomH = If(ListScrollViewType <> enumListScrollViewType.None OrElse SchedScrollViewType <> enumSchedScrollViewType.None, ScrollSize, 0)
            Dim vertW = If(VertScrollViewType <> enumVertScrollViewType.None, ScrollSize, 0)
            FooterTop = Height - bottomH - If(FooterLine, FooterLineHeight, 0)
            RowsBottom = FooterTop
            TimelineRight = Width - vertW
            ListScrollRect = If(ListScrollViewType = enumListScrollViewType.None, Rectangle.Empty, New Rectangle(0, Height - bottomH, ListWidth, bottomH))
            SchedScrollRect = If(SchedScrollViewType = enumSchedScrollViewType.None, Rectangle.Empty, New Rectangle(ListWidth, Height - bottomH, TimelineRight - ListWidth, bottomH))
            VertScrollRect = If(VertScrollViewType = enumVertScrollViewType.None, Rectangle.Empty, New Rectangle(TimelineRight, RowsTop, vertW, Math.Max(0, RowsBottom - RowsTop)))

            Dim rowsShown = Math.Max(1, (RowsBottom - RowsTop) \ RowHeight)
            Dim rowCount = VisibleRows().Count
            Dim viewWidth = Math.Max(1, TimelineRight - ListWidth)
            _hScroll.Maximum = Math.Max(0, TotalScheduleWidth() - viewWidth) + viewWidth \ 2 - 1
            _hScroll.LargeChange = Math.Max(1, viewWidth \ 2)
            _hScroll.SmallChange = Math.Max(1, TimeDistance)
            _vScroll.Maximum = Math.Max(0, rowCount - rowsShown) + rowsShown - 1
            _vScroll.LargeChange = rowsShown
            _scrollX = Math.Min(_scrollX, Math.Max(0, TotalScheduleWidth() - viewWidth))
            _scrollRow = Math.Min(_scrollRow, Math.Max(0, rowCount - rowsShown))

            PlaceBar(_listScroll, ListScrollRect, ListScrollViewType = enumListScrollViewType.Regular, ListScrollViewType = enumListScrollViewType.ThinScrollBar, 0, False)
            Dim horzArea = PlaceBar(_hScroll, SchedScrollRect, SchedScrollViewType = enumSchedScrollViewType.Regular, SchedScrollViewType = enumSchedScrollViewType.ThinScrollBar, HorzScheduleScrollOffset, False)
            Dim vertArea = PlaceBar(_vScroll, VertScrollRect, VertScrollViewType = enumVertScrollViewType.Regular, VertScrollViewType = enumVertScrollViewType.ThinScrollBar, VertScrollOffset, True)
            ReportOffsetArea(enumScrollBarType.Horizontal, horzArea, HorzScheduleScrollOffset, _lastHorzArea, _lastHorzLength)
            ReportOffsetArea(enumScrollBarType.Vertical, vertArea, VertScrollOffset, _lastVertArea, _lastVertLength)
        End Sub

        ''' <summary>
        ''' Shows a scroll bar in its area less the free length at its end, and returns that free
        ''' part; Block and None show no bar and free nothing.
        ''' </summary>
        Private Function PlaceBar(bar As ScrollBar, area As Rectangle, regular As Boolean, thin As Boolean, free As Integer, vertical As Boolean) As Rectangle?
            If Not (regular OrElse thin) OrElse area.IsEmpty Then
                bar.Visible = False
                Return Nothing
            End If
            free = Math.Max(0, Math.Min(free, If(vertical, area.Height, area.Width)))
            Dim r As Rectangle
            Dim freeArea As Rectangle
            If vertical Then
                r = New Rectangle(area.X, area.Y, area.Width, area.Height - free)
                freeArea = New Rectangle(area.X, area.Bottom - free, area.Width, free)
                If thin Then r = New Rectangle(area.X + area.Width \ 4, r.Y, area.Width \ 2, r.Height)
            Else
                r = New Rectangle(area.X, area.Y, area.Width - free, area.Height)
                freeArea = New Rectangle(area.Right - free, area.Y, free, area.Height)
                If thin Then r = New Rectangle(r.X, area.Y + area.Height \ 4, r.Width, area.Height \ 2)
            End If
            bar.Bounds = r
            bar.Visible = True
            Return freeArea
        End Function

        Private Sub ReportOffsetArea(kind As enumScrollBarType, area As Rectangle?, length As Integer, ByRef lastArea As Rectangle?, ByRef lastLength As Integer)
            If Not area.HasValue Then
                lastArea = Nothing
                Return
            End If
            If lastArea.HasValue AndAlso lastArea.Value = area.Value AndAlso lastLength = length Then Return
            lastArea = area
            lastLength = length
            RaiseEvent ScheduleScrollBarsOffsetArea(Me, New ScheduleScrollBarsOffsetAreaEventArgs With {.ScrollBar = kind, .Area = area.Value, .Length = length})
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutAreas()
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            _vScroll.Value = Math.Max(0, Math.Min(_vScroll.Maximum - _vScroll.LargeChange + 1, _vScroll.Value - Math.Sign(e.Delta) * 3))
        End Sub

        ' ---- painting ----

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If Not _firstDrawDone Then
                _firstDrawDone = True
                RaiseEvent FirstDraw(Me, New FirstDrawEventArgs())
            End If
            LayoutAreas()
            PaintChart(e.Graphics)
            MyBase.OnPaint(e)
        End Sub

        ''' <summary>Paints the whole chart as laid out by LayoutAreas.</summary>
        Friend Sub PaintChart(g As Graphics)
            g.TextRenderingHint = If(TextAntiAlias, Drawing.Text.TextRenderingHint.AntiAlias, Drawing.Text.TextRenderingHint.SystemDefault)
            g.Clear(BackColor)
            Dim scheds = VisibleSchedules()
            Dim timeline As New Rectangle(ListWidth, 0, Math.Max(0, TimelineRight - ListWidth), Height)

            If DisplayTitle Then
                Dim r As New Rectangle(0, 0, Width, TitleHeight)
                PaintBackground(g, r, TitleBackColor, TitleBackColorTo, Dbi.enumFillType.Solid)
                DrawText(g, TitleText, If(TitleFont, Font), TitleForeColor, r, TitleAlign)
            End If

            If HeaderLine Then PaintLine(g, scheds, timeline, HeaderTop, HeaderLineHeight, False)

            PaintBackground(g, New Rectangle(0, RulerTop, ListWidth, RowsTop - RulerTop), If(CornerColor.IsEmpty, RulerBackColor, CornerColor), Color.Empty, Dbi.enumFillType.Solid)
            PaintBackground(g, New Rectangle(0, RowsTop, ListWidth, RowsBottom - RowsTop), ListBackColor, Color.Empty, Dbi.enumFillType.Solid)
            PaintBackground(g, New Rectangle(ListWidth, RowsTop, timeline.Width, RowsBottom - RowsTop), ScheduleBackColor, Color.Empty, Dbi.enumFillType.Solid)
            PaintRows(g, scheds, timeline)
            ' The ruler comes after the rows, so a line drawn at its bottom edge stays on top of them.
            g.SetClip(timeline)
            For Each p In scheds
                PaintRuler(g, p.Key, p.Value)
            Next
            g.ResetClip()

            If FooterLine Then PaintLine(g, scheds, timeline, FooterTop, FooterLineHeight, True)

            Using pen As New Pen(SplitterBarColor)
                g.DrawLine(pen, ListWidth - 1, RulerTop, ListWidth - 1, RowsBottom)
            End Using
            PaintScrollAreas(g)
            PaintDragOutline(g)
        End Sub

        ''' <summary>The header or footer line: its list part, then each schedule's part, with their paint events.</summary>
        Private Sub PaintLine(g As Graphics, scheds As List(Of KeyValuePair(Of dbiScheduleObject, Integer)), timeline As Rectangle, top As Integer, height As Integer, footer As Boolean)
            Dim parts = {New KeyValuePair(Of dbiScheduleObject, Integer)(Nothing, 0)}.Concat(scheds)
            For Each p In parts
                Dim r = If(p.Key Is Nothing, New Rectangle(0, top, ListWidth, height), New Rectangle(p.Value, top, ScheduleWidth(p.Key), height))
                If p.Key IsNot Nothing Then g.SetClip(timeline)
                PaintBackground(g, r, HeaderBackColor, Color.Empty, Dbi.enumFillType.Solid)
                Dim e = If(footer, New UserDrawnFooterEventArgs(), New UserDrawnHeaderEventArgs())
                e.Graphics = g
                e.Rect = r
                e.ListArea = p.Key Is Nothing
                e.LineStart = If(p.Key Is Nothing, FirstStart(scheds), p.Key.Start)
                If footer Then
                    RaiseEvent UserDrawnFooter(Me, DirectCast(e, UserDrawnFooterEventArgs))
                Else
                    RaiseEvent UserDrawnHeader(Me, e)
                End If
            Next
            g.ResetClip()
        End Sub

        Private Shared Function FirstStart(scheds As List(Of KeyValuePair(Of dbiScheduleObject, Integer))) As Date
            Return If(scheds.Count > 0, scheds(0).Key.Start, Date.Today)
        End Function

        Private Sub PaintRuler(g As Graphics, s As dbiScheduleObject, sx As Integer)
            Dim width = ScheduleWidth(s)
            Dim rulerRect As New Rectangle(sx, RulerTop, width, RulerTitleHeight + RulerValueHeight)
            PaintBackground(g, rulerRect, If(s.RulerBackColor.IsEmpty, RulerBackColor, s.RulerBackColor), RulerBackColorTo, RulerFillType)
            PaintBackground(g, New Rectangle(sx, RulerTop, width, RulerTitleHeight), RulerTitleBackColor, RulerTitleBackColorTo, Dbi.enumFillType.Solid)
            RaiseEvent UserDrawnRuler(Me, New UserDrawnRulerEventArgs With {.Graphics = g, .Rect = rulerRect, .FirstDraw = True})

            Dim byDay = Unit(s) = TimeSpan.FromHours(1)
            Dim titleStart = s.Start
            While titleStart < s.End
                Dim titleEnd = If(byDay, titleStart.Date.AddDays(1), New Date(titleStart.Year, titleStart.Month, 1).AddMonths(1))
                If titleEnd > s.End Then titleEnd = s.End
                Dim r As New Rectangle(TimeToX(s, sx, titleStart), RulerTop, TimeToX(s, sx, titleEnd) - TimeToX(s, sx, titleStart), RulerTitleHeight)
                Dim te As New UserDrawnRulerTitleEventArgs With {.Graphics = g, .Rect = r, .DateTime = titleStart, .Text = If(byDay, titleStart.ToLongDateString(), titleStart.ToString("MMMM yyyy"))}
                RaiseEvent UserDrawnRulerTitle(Me, te)
                DrawText(g, te.Text, If(RulerTitleFont, Font), RulerTitleForeColor, r, ContentAlignment.MiddleCenter)
                Using pen As New Pen(RulerLineColor)
                    g.DrawLine(pen, r.Right, r.Y, r.Right, r.Bottom)
                End Using
                titleStart = titleEnd
            End While

            Dim valueTop = RulerTop + RulerTitleHeight
            Dim t = s.Start
            While t < s.End
                Dim x = TimeToX(s, sx, t)
                Dim r As New Rectangle(x, valueTop, Distance(s), RulerValueHeight)
                Dim value = If(byDay, t.Hour, t.Day)
                Dim ve As New ValuePointEventArgs With {.Graphics = g, .Rect = r, .Value = value, .Text = value.ToString(), .Font = If(RulerFont, Font), .ForeColor = If(s.RulerForeColor.IsEmpty, RulerForeColor, s.RulerForeColor)}
                RaiseEvent ValuePoint(Me, ve)
                DrawText(g, ve.Text, ve.Font, ve.ForeColor, r, ContentAlignment.MiddleCenter)
                Using pen As New Pen(If(s.RulerLineColor.IsEmpty, RulerLineColor, s.RulerLineColor))
                    g.DrawLine(pen, x, valueTop + RulerValueHeight \ 2, x, valueTop + RulerValueHeight)
                End Using
                t = t.Add(Unit(s))
            End While
            RaiseEvent UserDrawnRuler(Me, New UserDrawnRulerEventArgs With {.Graphics = g, .Rect = rulerRect, .FirstDraw = False})
        End Sub

        Private Sub PaintRows(g As Graphics, scheds As List(Of KeyValuePair(Of dbiScheduleObject, Integer)), timeline As Rectangle)
            Dim rows = VisibleRows()
            Dim rowH = RowHeight
            Dim barRects As New Dictionary(Of dbiTimeBarItem, Rectangle)
            Dim rowsClip As New Rectangle(0, RowsTop, Width, Math.Max(0, RowsBottom - RowsTop))
            For i = _scrollRow To rows.Count - 1
                Dim y = RowTop(i)
                If y >= RowsBottom Then Exit For
                Dim row = rows(i)
                Dim odd = i Mod 2 = 1
                g.SetClip(Rectangle.Intersect(rowsClip, New Rectangle(0, 0, ListWidth - 1, Height)))
                Dim back = If(row.Selected, SelectedBackColor, If(row.Header, ItemHeaderBackColor, If(Not row.BackColor.IsEmpty, row.BackColor, If(AlternateColor AndAlso odd, AltColorOdd, ListBackColor))))
                PaintBackground(g, New Rectangle(0, y, ListWidth, rowH), back, Color.Empty, Dbi.enumFillType.Solid)
                Dim fore = If(row.Selected, SelectedForeColor, If(row.Header, ItemHeaderForeColor, ListForeColor))
                DrawText(g, row.Text, If(row.Font, If(ListFont, Font)), fore, New Rectangle(4 + (row.Level - 1) * 16 - _listScrollX, y, ListWidth * 4, rowH), ContentAlignment.MiddleLeft)
                g.SetClip(Rectangle.Intersect(rowsClip, timeline))
                For Each p In scheds
                    PaintRowPart(g, row, p.Key, p.Value, y, odd, barRects)
                Next
                If HorzGridLines Then
                    g.ResetClip()
                    Using pen As New Pen(HorzGridColor)
                        g.DrawLine(pen, 0, y + rowH - 1, TimelineRight, y + rowH - 1)
                    End Using
                End If
            Next
            g.SetClip(Rectangle.Intersect(rowsClip, timeline))
            Using pen As New Pen(LinkLineColor, 1.5F)
                pen.CustomEndCap = New AdjustableArrowCap(4, 4)
                For Each link In Links
                    Dim a, b As Rectangle
                    If barRects.TryGetValue(link.FromTimeBar, a) AndAlso barRects.TryGetValue(link.ToTimeBar, b) Then
                        Dim ay = a.Y + a.Height \ 2
                        g.DrawLines(pen, {New Point(a.Right, ay), New Point(Math.Max(a.Right + 6, b.X), ay), New Point(Math.Max(a.Right + 6, b.X), If(b.Y > ay, b.Y, b.Bottom))})
                    End If
                Next
            End Using
            g.ResetClip()
        End Sub

        Private Sub PaintRowPart(g As Graphics, row As dbiNodeItem, s As dbiScheduleObject, sx As Integer, y As Integer, odd As Boolean, barRects As Dictionary(Of dbiTimeBarItem, Rectangle))
            Dim rowH = RowHeight
            Dim part As New Rectangle(sx, y, ScheduleWidth(s), rowH)
            Dim back = If(Not row.BackColor.IsEmpty, row.BackColor, If(AlternateColor AndAlso odd, If(s.AltColorOdd.IsEmpty, AltColorOdd, s.AltColorOdd), If(s.BackColor.IsEmpty, ScheduleBackColor, s.BackColor)))
            PaintBackground(g, part, back, Color.Empty, Dbi.enumFillType.Solid)
            If WeekendDays.Count > 0 AndAlso Not s.WeekendColor.IsEmpty Then
                Dim d = s.Start.Date
                While d < s.End
                    If WeekendDays.Contains(d.DayOfWeek) Then
                        Dim x1 = TimeToX(s, sx, If(d < s.Start, s.Start, d))
                        PaintBackground(g, New Rectangle(x1, y, TimeToX(s, sx, d.AddDays(1)) - x1, rowH), s.WeekendColor, Color.Empty, Dbi.enumFillType.Solid)
                    End If
                    d = d.AddDays(1)
                End While
            End If
            For Each area In row.CustomAreas
                If area.End > s.Start AndAlso area.Start < s.End Then
                    Dim x1 = TimeToX(s, sx, area.Start)
                    Dim ce As New UserDrawnCustomAreaEventArgs With {.Graphics = g, .Rect = New Rectangle(x1, y, TimeToX(s, sx, area.End) - x1, rowH - 1)}
                    RaiseEvent UserDrawnCustomArea(Me, ce)
                    If ce.PaintArea Then PaintBackground(g, ce.Rect, area.BackColor, Color.Empty, Dbi.enumFillType.Solid)
                End If
            Next
            If row.UserDrawn Then
                RaiseEvent UserDrawnLine(Me, New UserDrawnLineEventArgs With {.Graphics = g, .Rect = part, .LineStart = s.Start, .ScheduleItem = row})
            End If
            For Each bar In row.TimeBars.ToList()
                If bar.End >= s.Start AndAlso bar.Start <= s.End Then
                    Dim r = BarRect(s, sx, y, bar)
                    If Not barRects.ContainsKey(bar) Then barRects.Add(bar, r)
                    PaintBar(g, row, bar, r)
                End If
            Next
            If s.DisplayOverlap Then
                Dim bars = row.TimeBars.ToList()
                Using b As New SolidBrush(s.OverlapColor)
                    For i = 0 To bars.Count - 1
                        For j = i + 1 To bars.Count - 1
                            Dim oStart = If(bars(i).Start > bars(j).Start, bars(i).Start, bars(j).Start)
                            Dim oEnd = If(bars(i).End < bars(j).End, bars(i).End, bars(j).End)
                            If oStart < oEnd Then
                                Dim x1 = TimeToX(s, sx, oStart)
                                Dim w = Math.Max(1, TimeToX(s, sx, oEnd) - x1)
                                g.FillRectangle(b, x1, y + 1, w, s.OverlapWidth)
                                g.FillRectangle(b, x1, y + rowH - 1 - s.OverlapWidth, w, s.OverlapWidth)
                            End If
                        Next
                    Next
                End Using
            End If
        End Sub

        ''' <summary>Raises UserDrawnBar, paints what it leaves on, then raises UserDrawnBarAfter.</summary>
        Private Sub PaintBar(g As Graphics, row As dbiNodeItem, bar As dbiTimeBarItem, r As Rectangle)
            Dim be As New UserDrawnBarEventArgs With {.Graphics = g, .Rect = r, .TimeBarItem = bar}
            RaiseEvent UserDrawnBar(Me, be)
            Dim fore = If(bar.ForeColor.IsEmpty, TimeBarForeColor, bar.ForeColor)
            ' A Border-style bar is a milestone; a registered milestone style gives its mark and colour.
            Dim milestone = If(bar.Style = dbiTimeBarItem.enumStyle.Border, TimeBarStyles.FirstOrDefault(Function(t) t.Milestone), Nothing)
            Dim borderFore = If(milestone Is Nothing, TimeBarBorderColor, milestone.ForeColor)
            If be.PaintBar Then
                If bar.Style = dbiTimeBarItem.enumStyle.Border Then
                    If milestone IsNot Nothing Then
                        Using b As New SolidBrush(milestone.ForeColor)
                            g.FillRectangle(b, r.X, r.Y + (r.Height - milestone.BarHeight) \ 2, Math.Max(r.Width, 2 * milestone.BarHeight), Math.Max(1, milestone.BarHeight))
                        End Using
                    End If
                    If milestone Is Nothing OrElse bar.IsSelected Then
                        Using pen As New Pen(If(bar.IsSelected, BarSelectBorderColor, TimeBarBorderColor), If(bar.IsSelected, 3, 2))
                            g.DrawRectangle(pen, r)
                        End Using
                    End If
                    fore = If(bar.ForeColor.IsEmpty, borderFore, bar.ForeColor)
                Else
                    Dim back = If(bar.BackColor.IsEmpty, TimeBarBackColor, bar.BackColor)
                    If bar.IsSelected AndAlso Not BarSelectBackColor.IsEmpty Then back = ControlPaint.Light(back)
                    PaintBackground(g, r, back, TimeBarBackColorTo, TimeBarFillType)
                    If bar.PercentValue > 0 Then
                        Using b As New SolidBrush(Color.FromArgb(150, PercentColor))
                            g.FillRectangle(b, r.X, r.Y + Math.Min(bar.PercentVOffset, r.Height - 2), CInt(r.Width * Math.Min(100, bar.PercentValue) / 100), Math.Max(2, Math.Min(bar.PercentHeight, r.Height - bar.PercentVOffset)))
                        End Using
                    End If
                    Using pen As New Pen(If(bar.IsSelected, BarSelectBorderColor, TimeBarBorderColor), If(bar.IsSelected, 3, 1))
                        g.DrawRectangle(pen, r)
                    End Using
                End If
            End If
            If be.PaintText AndAlso Not String.IsNullOrEmpty(bar.Text) Then
                If bar.IsSelected AndAlso Not BarSelectForeColor.IsEmpty Then fore = BarSelectForeColor
                Dim f = If(TimeBarFont, Font)
                Dim textRect = r
                Dim align = ContentAlignment.MiddleLeft
                If bar.TextAlign = dbiTimeBarItem.enumTextAlign.Center AndAlso g.MeasureString(bar.Text, f).Width <= r.Width Then align = ContentAlignment.MiddleCenter
                If bar.TextAlign = dbiTimeBarItem.enumTextAlign.Right Then
                    If g.MeasureString(bar.Text, f).Width > r.Width Then
                        textRect = New Rectangle(r.Right + 2, r.Y, 400, r.Height)
                        If bar.Style = dbiTimeBarItem.enumStyle.Border Then fore = borderFore
                    Else
                        align = ContentAlignment.MiddleRight
                    End If
                End If
                DrawText(g, bar.Text, f, fore, textRect, align, TimeBarWordWrap)
            End If
            RaiseEvent UserDrawnBarAfter(Me, New UserDrawnBarAfterEventArgs With {.Graphics = g, .Rect = r, .TimeBarItem = bar})
        End Sub

        Private Sub PaintScrollAreas(g As Graphics)
            If ListScrollViewType = enumListScrollViewType.Block Then
                PaintBackground(g, ListScrollRect, ListScrollBackColor, Color.Empty, Dbi.enumFillType.Solid)
                RaiseEvent UserDrawnListScrollArea(Me, New UserDrawnListScrollAreaEventArgs With {.Graphics = g, .Rect = ListScrollRect})
            End If
            If SchedScrollViewType = enumSchedScrollViewType.Block Then
                PaintBackground(g, SchedScrollRect, SchedScrollBackColor, Color.Empty, Dbi.enumFillType.Solid)
                RaiseEvent UserDrawnSchedScrollArea(Me, New UserDrawnSchedScrollAreaEventArgs With {.Graphics = g, .Rect = SchedScrollRect})
            End If
            If VertScrollViewType = enumVertScrollViewType.Block Then
                PaintBackground(g, VertScrollRect, VertScrollBackColor, Color.Empty, Dbi.enumFillType.Solid)
                RaiseEvent UserDrawnVerticalScrollArea(Me, New UserDrawnVerticalScrollAreaEventArgs With {.Graphics = g, .Rect = VertScrollRect})
            End If
        End Sub

        Private Shared Sub DrawText(g As Graphics, text As String, f As Font, color As Color, r As Rectangle, align As ContentAlignment, Optional wrap As Boolean = False)
            If String.IsNullOrEmpty(text) OrElse r.Width <= 0 Then Return
            Using sf As New StringFormat()
                Dim a = CInt(align)
                sf.Alignment = If((a And &H444) <> 0, StringAlignment.Far, If((a And &H222) <> 0, StringAlignment.Center, StringAlignment.Near))
                sf.LineAlignment = If(a >= &H100, StringAlignment.Far, If(a >= &H10, StringAlignment.Center, StringAlignment.Near))
                sf.Trimming = StringTrimming.EllipsisCharacter
                If Not wrap Then sf.FormatFlags = StringFormatFlags.NoWrap
                Using b As New SolidBrush(If(color.IsEmpty, Drawing.Color.Black, color))
                    g.DrawString(text, f, b, r, sf)
                End Using
            End Using
        End Sub
    End Class
End Namespace
