' Stand-in for the schedule control library: what the schedule control does with the mouse, the
' keys and drops, and the look-ups the programs call.
Imports Dbi.WinControl

Namespace Dbi.WinControl.Schedule
    Partial Public Class dbiSchedule
        Public Event NodeClick As EventHandler(Of NodeClickEventArgs)
        Public Event ListMouseOver As EventHandler(Of ListMouseOverEventArgs)
        Public Event ItemMouseOver As EventHandler(Of ItemMouseOverEventArgs)
        Public Event ScheduleClick As EventHandler(Of ScheduleClickEventArgs)
        Public Event TimeBarClick As EventHandler(Of TimeBarClickEventArgs)
        Public Event BeforeTimeBarInsert As EventHandler(Of BeforeTimeBarInsertEventArgs)
        Public Event AfterTimeBarInserted As EventHandler(Of AfterTimeBarInsertedEventArgs)
        Public Event AfterTimeBarMoved As EventHandler(Of AfterTimeBarMovedEventArgs)
        Public Event BeforeTimeBarSize As EventHandler(Of BeforeTimeBarSizeEventArgs)
        Public Event AfterTimeBarSized As EventHandler(Of AfterTimeBarSizedEventArgs)
        Public Event AfterTimeBarRemoved As EventHandler(Of AfterTimeBarRemovedEventArgs)
        Public Event BeforeToolTips As EventHandler(Of BeforeToolTipsEventArgs)
        Public Event ListDrop As EventHandler(Of ListDropEventArgs)
        Public Event BeforeTimeBarDrop As EventHandler(Of BeforeTimeBarDropEventArgs)

        ''' <summary>None stops drawing, moving, sizing and deleting bars.</summary>
        Public Property EditMode As enumEditMode = enumEditMode.Normal
        ''' <summary>Bar ends snap to every GridFrequency pixels from a schedule's start.</summary>
        Public Property SnapToGrid As Boolean
        Public Property GridFrequency As Integer = 10
        Public Property TipsOnOverBar As Boolean

        Private Enum DragKind
            None
            Insert
            Move
            SizeStart
            SizeEnd
        End Enum

        Private _drag As DragKind
        Private _dragStart As Point
        Private _dragRow As dbiNodeItem
        Private _dragBar As dbiTimeBarItem
        Private _dragSchedule As KeyValuePair(Of dbiScheduleObject, Integer)
        Private _dragNow As Point
        Private _undo As Action
        Private ReadOnly _tip As New ToolTip()
        Private _tipBar As dbiTimeBarItem
        Private _hoverRow As dbiNodeItem
        Private _editBox As TextBox
        Private _editItem As dbiNodeItem
        Friend Toolbar As ContextMenuStrip

        ' ---- look-ups ----

        ''' <summary>The index among the visible rows of the row at y, or -1.</summary>
        Private Function RowIndexAt(y As Integer, rows As List(Of dbiNodeItem)) As Integer
            If y < RowsTop OrElse y >= RowsBottom Then Return -1
            Dim i = _scrollRow + (y - RowsTop) \ RowHeight
            Return If(i < rows.Count, i, -1)
        End Function

        ''' <summary>The row at a point of the control, or Nothing.</summary>
        Public Function ItemAt(x As Integer, y As Integer) As dbiNodeItem
            Dim rows = VisibleRows()
            Dim i = RowIndexAt(y, rows)
            Return If(i < 0, Nothing, rows(i))
        End Function

        Public Function ItemAt(p As Point) As dbiNodeItem
            Return ItemAt(p.X, p.Y)
        End Function

        Private Function ScheduleAt(x As Integer) As KeyValuePair(Of dbiScheduleObject, Integer)?
            If x < ListWidth OrElse x >= TimelineRight Then Return Nothing
            For Each p In VisibleSchedules()
                If x >= p.Value AndAlso x < p.Value + ScheduleWidth(p.Key) Then Return p
            Next
            Return Nothing
        End Function

        ''' <summary>The bars of the row at a point whose drawn rectangle holds the point.</summary>
        Public Function TimeBarsAt(x As Integer, y As Integer) As TimeBarItemCollection
            Dim result As New TimeBarItemCollection(Nothing)
            Dim rows = VisibleRows()
            Dim i = RowIndexAt(y, rows)
            Dim s = ScheduleAt(x)
            If i < 0 OrElse Not s.HasValue Then Return result
            For Each bar In rows(i).TimeBars
                Dim r = BarRect(s.Value.Key, s.Value.Value, RowTop(i), bar)
                r.Inflate(2, 0)
                If r.Contains(x, y) Then result.Add(bar)
            Next
            Return result
        End Function

        ''' <summary>The row that holds a bar, looked for through the whole tree.</summary>
        Public Function NodeFromTimeBar(bar As dbiTimeBarItem) As dbiNodeItem
            Return FindRow(Items, bar)
        End Function

        Private Shared Function FindRow(items As NodeItemCollection, bar As dbiTimeBarItem) As dbiNodeItem
            For Each item In items
                If item.TimeBars.Contains(bar) Then Return item
                Dim found = FindRow(item.Items, bar)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

        ''' <summary>The other bars of the row that overlap the bar's time.</summary>
        Public Function TimeBarConflicts(bar As dbiTimeBarItem, row As dbiNodeItem) As TimeBarItemCollection
            Dim result As New TimeBarItemCollection(Nothing)
            If row Is Nothing Then Return result
            For Each other In row.TimeBars
                If other IsNot bar AndAlso other.Start < bar.End AndAlso other.End > bar.Start Then result.Add(other)
            Next
            Return result
        End Function

        Public Function IsMilestone(bar As dbiTimeBarItem) As Boolean
            Return bar IsNot Nothing AndAlso bar.Style = dbiTimeBarItem.enumStyle.Border
        End Function

        ''' <summary>Reverts the last bar drawn, moved or sized.</summary>
        Public Sub Undo()
            If _undo Is Nothing Then Return
            _undo()
            _undo = Nothing
            Invalidate()
        End Sub

        Private Function CanEdit(row As dbiNodeItem) As Boolean
            Return row IsNot Nothing AndAlso EditMode <> enumEditMode.None AndAlso Not row.ReadOnly AndAlso Not row.Header
        End Function

        Private Shared Function TakesBars(row As dbiNodeItem) As Boolean
            Return row.MaxTimeBars < 0 OrElse row.TimeBars.Count < row.MaxTimeBars
        End Function

        Private Function Snap(s As KeyValuePair(Of dbiScheduleObject, Integer), x As Integer) As Integer
            If Not SnapToGrid OrElse GridFrequency <= 0 Then Return x
            Return s.Value + CInt(Math.Round((x - s.Value) / GridFrequency)) * GridFrequency
        End Function

        Private Sub SelectOnly(bar As dbiTimeBarItem, items As NodeItemCollection)
            For Each item In items
                For Each b In item.TimeBars
                    b.IsSelected = b Is bar
                Next
                SelectOnly(bar, item.Items)
            Next
        End Sub

        ' ---- mouse ----

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            EndEdit(True)
            LayoutAreas()
            If e.Y >= RulerTop AndAlso e.Y < RowsTop AndAlso e.X >= ListWidth Then
                RaiseEvent ScheduleClick(Me, New ScheduleClickEventArgs With {.X = e.X, .Y = e.Y, .Button = e.Button, .RulerClick = True})
                Return
            End If
            Dim row = ItemAt(e.X, e.Y)
            If row Is Nothing Then Return
            If e.X < ListWidth Then
                row.Selected = True
                SelectOnly(Nothing, Items)
                Invalidate()
                RaiseEvent NodeClick(Me, New NodeClickEventArgs With {.NodeItem = row, .Button = e.Button})
                Return
            End If
            Dim s = ScheduleAt(e.X)
            If Not s.HasValue Then Return
            Dim bars = TimeBarsAt(e.X, e.Y)
            If bars.Count > 0 Then
                Dim bar = bars(bars.Count - 1)
                SelectOnly(bar, Items)
                Invalidate()
                RaiseEvent TimeBarClick(Me, New TimeBarClickEventArgs With {.Button = e.Button, .TimeBarItem = bar, .ScheduleItem = row})
                If e.Button = MouseButtons.Left AndAlso CanEdit(row) AndAlso Not bar.ReadOnly Then
                    Dim r = BarRect(s.Value.Key, s.Value.Value, RowTop(VisibleRows().IndexOf(row)), bar)
                    _drag = If(r.Width < 12, DragKind.Move, If(e.X >= r.Right - 4, DragKind.SizeEnd, If(e.X <= r.X + 4, DragKind.SizeStart, DragKind.Move)))
                    BeginDrag(e.Location, row, bar, s.Value)
                End If
            Else
                SelectOnly(Nothing, Items)
                Invalidate()
                RaiseEvent ScheduleClick(Me, New ScheduleClickEventArgs With {.X = e.X, .Y = e.Y, .Button = e.Button})
                If e.Button = MouseButtons.Left AndAlso CanEdit(row) AndAlso TakesBars(row) Then
                    _drag = DragKind.Insert
                    BeginDrag(e.Location, row, Nothing, s.Value)
                End If
            End If
        End Sub

        Private Sub BeginDrag(p As Point, row As dbiNodeItem, bar As dbiTimeBarItem, s As KeyValuePair(Of dbiScheduleObject, Integer))
            _dragStart = p
            _dragNow = p
            _dragRow = row
            _dragBar = bar
            _dragSchedule = s
            Capture = True
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _drag <> DragKind.None Then
                _dragNow = e.Location
                Invalidate()
                Return
            End If
            Dim row = ItemAt(e.X, e.Y)
            If e.X < ListWidth AndAlso row IsNot Nothing Then
                RaiseEvent ListMouseOver(Me, New ListMouseOverEventArgs())
            End If
            If row IsNot _hoverRow Then
                _hoverRow = row
                RaiseEvent ItemMouseOver(Me, New ItemMouseOverEventArgs With {.ScheduleItem = row})
            End If
            Dim bars = If(row Is Nothing, Nothing, TimeBarsAt(e.X, e.Y))
            Dim bar = If(bars IsNot Nothing AndAlso bars.Count > 0, bars(bars.Count - 1), Nothing)
            If bar IsNot Nothing AndAlso bar IsNot _tipBar Then
                _tipBar = bar
                Dim te As New BeforeToolTipsEventArgs With {.TipsType = enumTipsType.TimeBar, .BarIndex = row.TimeBars.IndexOf(bar), .ScheduleItem = row, .Text = bar.Text}
                RaiseEvent BeforeToolTips(Me, te)
                If TipsOnOverBar AndAlso Not String.IsNullOrEmpty(te.Text) Then _tip.Show(te.Text, Me, e.X + 12, e.Y + 16)
            ElseIf bar Is Nothing AndAlso _tipBar IsNot Nothing Then
                _tipBar = Nothing
                _tip.Hide(Me)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim kind = _drag
            _drag = DragKind.None
            Capture = False
            If kind = DragKind.None Then Return
            Invalidate()
            Dim s = _dragSchedule
            Dim row = _dragRow
            Dim bar = _dragBar
            Dim dx = e.X - _dragStart.X
            Select Case kind
                Case DragKind.Insert
                    If Math.Abs(dx) < 3 Then Return
                    Dim t1 = XToTime(s.Key, s.Value, Snap(s, Math.Min(e.X, _dragStart.X)))
                    Dim t2 = XToTime(s.Key, s.Value, Snap(s, Math.Max(e.X, _dragStart.X)))
                    If t2 <= t1 Then Return
                    bar = New dbiTimeBarItem(t1, t2)
                    Dim be As New BeforeTimeBarInsertEventArgs With {.TimeBarItem = bar, .ScheduleItem = row}
                    RaiseEvent BeforeTimeBarInsert(Me, be)
                    If Not be.AllowInsert Then Return
                    row.TimeBars.Add(bar)
                    _undo = Sub() row.TimeBars.Remove(bar)
                    RaiseEvent AfterTimeBarInserted(Me, New AfterTimeBarInsertedEventArgs With {.TimeBarItem = bar, .ScheduleItem = row})
                Case DragKind.Move
                    Dim target = row
                    If AllowVertMoves Then
                        Dim over = ItemAt(e.X, e.Y)
                        If over IsNot Nothing AndAlso over IsNot row AndAlso CanEdit(over) AndAlso TakesBars(over) Then target = over
                    End If
                    Dim x1 = TimeToX(s.Key, s.Value, bar.Start)
                    Dim delta = XToTime(s.Key, s.Value, Snap(s, x1 + dx)) - XToTime(s.Key, s.Value, x1)
                    If delta = TimeSpan.Zero AndAlso target Is row Then Return
                    Dim oldStart = bar.Start, oldEnd = bar.End
                    bar.Start = bar.Start.Add(delta)
                    bar.End = bar.End.Add(delta)
                    If target IsNot row Then
                        row.TimeBars.Remove(bar)
                        target.TimeBars.Add(bar)
                    End If
                    _undo = Sub()
                                bar.Start = oldStart
                                bar.End = oldEnd
                                If target IsNot row Then
                                    target.TimeBars.Remove(bar)
                                    row.TimeBars.Add(bar)
                                End If
                            End Sub
                    RaiseEvent AfterTimeBarMoved(Me, New AfterTimeBarMovedEventArgs With {.TimeBarItem = bar, .ScheduleItemFrom = row, .ScheduleItemTo = target, .Vertical = target IsNot row})
                Case Else
                    Dim newStart = bar.Start, newEnd = bar.End
                    If kind = DragKind.SizeEnd Then
                        newEnd = XToTime(s.Key, s.Value, Snap(s, TimeToX(s.Key, s.Value, bar.End) + dx))
                    Else
                        newStart = XToTime(s.Key, s.Value, Snap(s, TimeToX(s.Key, s.Value, bar.Start) + dx))
                    End If
                    If newEnd <= newStart OrElse (newStart = bar.Start AndAlso newEnd = bar.End) Then Return
                    Dim se As New BeforeTimeBarSizeEventArgs With {.TimeBarItem = bar, .ScheduleItem = row, .Start = newStart, .End = newEnd}
                    RaiseEvent BeforeTimeBarSize(Me, se)
                    If Not se.AllowSize Then Return
                    Dim oldStart = bar.Start, oldEnd = bar.End
                    bar.Start = se.Start
                    bar.End = se.End
                    _undo = Sub()
                                bar.Start = oldStart
                                bar.End = oldEnd
                            End Sub
                    RaiseEvent AfterTimeBarSized(Me, New AfterTimeBarSizedEventArgs With {.TimeBarItem = bar, .ScheduleItem = row})
            End Select
            Invalidate()
        End Sub

        ''' <summary>Outlines where the bar being drawn, moved or sized would go.</summary>
        Private Sub PaintDragOutline(g As Graphics)
            If _drag = DragKind.None Then Return
            Dim i = VisibleRows().IndexOf(_dragRow)
            Dim r As New Rectangle(Math.Min(_dragStart.X, _dragNow.X), RowTop(i) + 4, Math.Abs(_dragNow.X - _dragStart.X), RowHeight - 8)
            If _dragBar IsNot Nothing Then
                r = BarRect(_dragSchedule.Key, _dragSchedule.Value, RowTop(i), _dragBar)
                Dim dx = _dragNow.X - _dragStart.X
                If _drag = DragKind.Move Then r.Offset(dx, If(AllowVertMoves, _dragNow.Y - _dragStart.Y, 0))
                If _drag = DragKind.SizeEnd Then r.Width = Math.Max(1, r.Width + dx)
                If _drag = DragKind.SizeStart Then r = Rectangle.FromLTRB(Math.Min(r.Right - 1, r.X + dx), r.Y, r.Right, r.Bottom)
            End If
            Using pen As New Pen(Color.Black) With {.DashStyle = Drawing2D.DashStyle.Dash}
                g.DrawRectangle(pen, r)
            End Using
        End Sub

        ' ---- keys and drops ----

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode <> Keys.Delete OrElse EditMode = enumEditMode.None Then Return
            For Each row In VisibleRows()
                Dim bar = row.TimeBars.FirstOrDefault(Function(b) b.IsSelected)
                If bar IsNot Nothing AndAlso Not bar.ReadOnly AndAlso CanEdit(row) Then
                    row.TimeBars.Remove(bar)
                    RaiseEvent AfterTimeBarRemoved(Me, New AfterTimeBarRemovedEventArgs With {.TimeBarItem = bar, .ScheduleItem = row})
                    Return
                End If
            Next
        End Sub

        Protected Overrides Sub OnDragOver(e As DragEventArgs)
            MyBase.OnDragOver(e)
            If e.Effect = DragDropEffects.None Then e.Effect = e.AllowedEffect
        End Sub

        ''' <summary>
        ''' A drop on the list raises ListDrop with the row under the pointer, or Nothing; a drop on
        ''' a row's timeline raises BeforeTimeBarDrop with a bar starting at the drop time.
        ''' </summary>
        Protected Overrides Sub OnDragDrop(e As DragEventArgs)
            MyBase.OnDragDrop(e)
            LayoutAreas()
            Dim p = PointToClient(New Point(e.X, e.Y))
            Dim row = ItemAt(p.X, p.Y)
            If p.X < ListWidth Then
                RaiseEvent ListDrop(Me, New ListDropEventArgs With {.ScheduleItem = row, .drgevent = e})
            Else
                Dim s = ScheduleAt(p.X)
                If row Is Nothing OrElse Not s.HasValue Then Return
                Dim t = XToTime(s.Value.Key, s.Value.Value, Snap(s.Value, p.X))
                RaiseEvent BeforeTimeBarDrop(Me, New BeforeTimeBarDropEventArgs With {.drgevent = e, .ScheduleItem = row, .TimeBarItem = New dbiTimeBarItem(t, t.Add(Unit(s.Value.Key)))})
            End If
            Invalidate()
        End Sub

        ' ---- in-place text and the toolbar ----

        ''' <summary>Opens a text box over the row's text; Enter or leaving it renames the row, Escape keeps the name.</summary>
        Public Sub EditCell(item As dbiNodeItem)
            EndEdit(True)
            LayoutAreas()
            Dim i = VisibleRows().IndexOf(item)
            If i < 0 Then Return
            If i < _scrollRow OrElse RowTop(i) + RowHeight > RowsBottom Then _vScroll.Value = Math.Min(i, _vScroll.Maximum)
            _editItem = item
            Dim indent = 2 + (item.Level - 1) * 16
            Dim box As New TextBox With {.Text = item.Text, .Font = If(ListFont, Font)}
            box.Bounds = New Rectangle(indent, RowTop(i) + (RowHeight - box.Height) \ 2, Math.Max(40, ListWidth - indent - 4), box.Height)
            AddHandler box.KeyDown, Sub(sender, e)
                                        If e.KeyCode = Keys.Enter Then EndEdit(True)
                                        If e.KeyCode = Keys.Escape Then EndEdit(False)
                                    End Sub
            AddHandler box.LostFocus, Sub() EndEdit(True)
            _editBox = box
            Controls.Add(box)
            box.Focus()
            box.SelectAll()
        End Sub

        Private Sub EndEdit(commit As Boolean)
            If _editBox Is Nothing Then Return
            Dim box = _editBox
            _editBox = Nothing
            If commit Then _editItem.Text = box.Text
            Controls.Remove(box)
            box.Dispose()
            Invalidate()
        End Sub

        ''' <summary>A small popup at the point that sets EditMode.</summary>
        Public Sub DisplayToolbar(x As Integer, y As Integer)
            Dim menu As New ContextMenuStrip()
            Toolbar = menu
            For Each mode As enumEditMode In [Enum].GetValues(GetType(enumEditMode))
                Dim item = New ToolStripMenuItem("Edit mode: " & mode.ToString()) With {.Checked = mode = EditMode}
                AddHandler item.Click, Sub() EditMode = mode
                menu.Items.Add(item)
            Next
            menu.Show(Me, x, y)
        End Sub
    End Class
End Namespace
