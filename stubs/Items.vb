' Stand-in for the schedule control library: rows, bars, schedule objects, links, custom areas,
' notes and bar styles, holding only what the programs use.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports Dbi.WinControl.Schedule

Namespace Dbi.PIM
    ''' <summary>
    ''' A span of time with a text; the schedule's bars build on it.
    ''' </summary>
    Public Class dbiAppointmentItem
        Public Property Start As Date
        Public Property [End] As Date
        Public Property Text As String = ""
        Public Property Tag As Object
    End Class
End Namespace

Namespace Dbi.WinControl
    ''' <summary>
    ''' A row of the list: its text, its child rows and the bars it holds. Level counts from 1 at
    ''' the root.
    ''' </summary>
    Public Class dbiNodeItem
        Public Property Text As String = ""
        Public Property BackColor As Color = Color.Empty
        Public Property Font As Font
        ''' <summary>0 forbids drawing bars on the row; a negative value sets no limit.</summary>
        Public Property MaxTimeBars As Integer = -1
        Public Property [ReadOnly] As Boolean
        Public Property Header As Boolean
        Public Property UserDrawn As Boolean
        Private _selected As Boolean
        ''' <summary>Selecting a row leaves no other row of its control selected, as in a list.</summary>
        Public Property Selected As Boolean
            Get
                Return _selected
            End Get
            Set(value As Boolean)
                If value AndAlso Control IsNot Nothing Then Unselect(Control.Items)
                _selected = value
                Changed()
            End Set
        End Property
        Public Property Expanded As Boolean = True
        Public ReadOnly Property Items As NodeItemCollection
        Public ReadOnly Property TimeBars As TimeBarItemCollection
        Public ReadOnly Property CustomAreas As New List(Of CustomArea)
        Friend Property Owner As NodeItemCollection

        Public Sub New()
            Items = New NodeItemCollection(Nothing, Me)
            TimeBars = New TimeBarItemCollection(Me)
        End Sub

        Public Sub New(text As String)
            Me.New()
            Me.Text = text
        End Sub

        Public ReadOnly Property Parent As dbiScheduleItem
            Get
                If Owner Is Nothing Then Return Nothing
                Return TryCast(Owner.ParentNode, dbiScheduleItem)
            End Get
        End Property

        Public ReadOnly Property Level As Integer
            Get
                If Owner Is Nothing OrElse Owner.ParentNode Is Nothing Then Return 1
                Return Owner.ParentNode.Level + 1
            End Get
        End Property

        Public Sub ExpandAll()
            Expanded = True
            For Each child As dbiNodeItem In Items
                child.ExpandAll()
            Next
            Changed()
        End Sub

        Friend ReadOnly Property Control As dbiSchedule
            Get
                If Owner Is Nothing Then Return Nothing
                If Owner.ParentNode Is Nothing Then Return Owner.Control
                Return Owner.ParentNode.Control
            End Get
        End Property

        Private Shared Sub Unselect(items As NodeItemCollection)
            For Each item In items
                item._selected = False
                Unselect(item.Items)
            Next
        End Sub

        Friend Sub Changed()
            Dim c = Control
            If c IsNot Nothing Then c.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' Rows under the control or under a parent row; adding a row sets its Parent.
    ''' </summary>
    Public Class NodeItemCollection
        Inherits Collection(Of dbiNodeItem)
        Friend ReadOnly Control As dbiSchedule
        Friend ReadOnly ParentNode As dbiNodeItem

        Friend Sub New(control As dbiSchedule, parentNode As dbiNodeItem)
            Me.Control = control
            Me.ParentNode = parentNode
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, node As dbiNodeItem)
            If node.Owner IsNot Nothing AndAlso node.Owner IsNot Me Then node.Owner.Remove(node)
            node.Owner = Me
            MyBase.InsertItem(index, node)
            node.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim node = Me(index)
            node.Changed()
            MyBase.RemoveItem(index)
            node.Owner = Nothing
        End Sub

        Protected Overrides Sub ClearItems()
            Dim c = If(ParentNode Is Nothing, Control, ParentNode.Control)
            For Each node In Me
                node.Owner = Nothing
            Next
            MyBase.ClearItems()
            If c IsNot Nothing Then c.Invalidate()
        End Sub
    End Class
End Namespace

Namespace Dbi.WinControl.Schedule
    Public Class dbiScheduleItem
        Inherits dbiNodeItem

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(text As String)
            MyBase.New(text)
        End Sub
    End Class

    ''' <summary>
    ''' A bar of a row. Style Border draws only its outline and marks a milestone.
    ''' </summary>
    Public Class dbiTimeBarItem
        Inherits Dbi.PIM.dbiAppointmentItem

        Public Enum enumTextAlign
            Left
            Center
            Right
        End Enum

        Public Enum enumStyle
            Normal
            Border
        End Enum

        Public Property Cargo As Object
        Public Property PercentValue As Integer
        Public Property PercentHeight As Integer = 6
        Public Property PercentVOffset As Integer
        Public Property Style As enumStyle = enumStyle.Normal
        Public Property TextAlign As enumTextAlign = enumTextAlign.Left
        Public Property [ReadOnly] As Boolean
        Public Property IsSelected As Boolean
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty

        Public Sub New()
        End Sub

        Public Sub New(start As Date, [end] As Date)
            Me.Start = start
            Me.End = [end]
        End Sub
    End Class

    Public Class TimeBarItemCollection
        Inherits Collection(Of dbiTimeBarItem)
        Friend ReadOnly Row As dbiNodeItem

        Friend Sub New(row As dbiNodeItem)
            Me.Row = row
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, bar As dbiTimeBarItem)
            MyBase.InsertItem(index, bar)
            If Row IsNot Nothing Then Row.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            If Row IsNot Nothing Then Row.Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Row IsNot Nothing Then Row.Changed()
        End Sub
    End Class

    ''' <summary>
    ''' Joins one bar to the next; the control draws it as a line from the end of the first to
    ''' the start of the second.
    ''' </summary>
    Public Class dbiLinkItem
        Public Property FromTimeBar As dbiTimeBarItem
        Public Property ToTimeBar As dbiTimeBarItem

        Public Sub New(fromTimeBar As dbiTimeBarItem, toTimeBar As dbiTimeBarItem)
            Me.FromTimeBar = fromTimeBar
            Me.ToTimeBar = toTimeBar
        End Sub
    End Class

    Public Class LinkItemCollection
        Inherits Collection(Of dbiLinkItem)

        ''' <summary>The number of links that start at the bar.</summary>
        Public Function LinksToCount(timeBar As dbiTimeBarItem) As Integer
            Return Enumerable.Count(Me, Function(l) l.FromTimeBar Is timeBar)
        End Function

        ''' <summary>The bar at the other end of the bar's index-th outgoing link.</summary>
        Public Function LinksTo(timeBar As dbiTimeBarItem, index As Integer) As dbiTimeBarItem
            Return Enumerable.Where(Me, Function(l) l.FromTimeBar Is timeBar).ElementAt(index).ToTimeBar
        End Function
    End Class

    ''' <summary>
    ''' A stretch of time painted on every row that holds it.
    ''' </summary>
    Public Class CustomArea
        Public Property Start As Date
        Public Property [End] As Date
        Public Property BackColor As Color = Color.LightGray
        Public Property DeadZone As Boolean
    End Class

    Public Class dbiTimeBarStyle
        Public Property StartImage As Integer
        Public Property BarHeight As Integer
        Public Property Milestone As Boolean
        Public Property ForeColor As Color
    End Class

    ''' <summary>
    ''' A note at a point in time, for one schedule or, with Schedule Nothing, for all of them.
    ''' </summary>
    Public Class dbiScheduleNote
        Public Property NoteTime As Date
        Public Property Text As String = ""
        Public Property Locked As Boolean
        Public Property Schedule As dbiScheduleObject
        Public Property ImageIndex As Integer = -1
        Public Property ImageAlignment As ContentAlignment = ContentAlignment.MiddleLeft
    End Class

    ''' <summary>
    ''' One schedule laid beside the others in the control, with its own range, unit and width
    ''' of a unit (the control's TimeDistance when left at 0).
    ''' </summary>
    <ToolboxItem(False)>
    Public Class dbiScheduleObject
        Inherits Component

        Public Enum enumRulerAlign
            Left
            Center
            Right
        End Enum

        Public Enum enumFirstDayOfWeek
            dbiSunday
            dbiMonday
        End Enum

        Private _start As Date = Date.Today
        Private _end As Date = Date.Today.AddDays(1)
        Private _timeType As enumTimeType = enumTimeType.Hours
        Private _timeDistance As Integer
        Private _visible As Boolean = True
        Friend Property Control As dbiSchedule

        Public Sub New()
        End Sub

        Public Sub New(start As Date, [end] As Date)
            _start = start
            _end = [end]
        End Sub

        Public Property Start As Date
            Get
                Return _start
            End Get
            Set(value As Date)
                _start = value
                Changed()
            End Set
        End Property

        Public Property [End] As Date
            Get
                Return _end
            End Get
            Set(value As Date)
                _end = value
                Changed()
            End Set
        End Property

        Public Property TimeType As enumTimeType
            Get
                Return _timeType
            End Get
            Set(value As enumTimeType)
                _timeType = value
                Changed()
            End Set
        End Property

        Public Property TimeDistance As Integer
            Get
                Return _timeDistance
            End Get
            Set(value As Integer)
                _timeDistance = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property

        Public Property WeekendColor As Color = Color.Empty
        Public Property DisplayOverlap As Boolean
        Public Property OverlapColor As Color = Color.Red
        Public Property OverlapWidth As Integer = 2
        Public Property RulerDivisions As Integer
        Public Property RulerAlign As enumRulerAlign
        Public Property FirstDayOfWeek As enumFirstDayOfWeek
        Public Property RulerFillType As Dbi.enumFillType
        Public Property AlternateColor As Boolean
        Public Property Location As Point
        Public Property Size As Size
        Public Property TabIndex As Integer
        Public Property Text As String
        Public Property Name As String
        Public Property AltColorEven As Color
        Public Property AltColorOdd As Color
        Public Property BackColor As Color
        Public Property BarSelectBackColor As Color
        Public Property BarSelectBackColorTo As Color
        Public Property BarSelectBorderColor As Color
        Public Property BarSelectForeColor As Color
        Public Property HeaderColor As Color
        Public Property RulerBackColor As Color
        Public Property RulerBackColorTo As Color
        Public Property RulerForeColor As Color
        Public Property RulerLineColor As Color
        Public Property RulerSelectColor As Color
        Public Property RulerTitleBackColor As Color
        Public Property RulerTitleBackColorTo As Color
        Public Property RulerTitleForeColor As Color
        Public Property ScheduleLineColor As Color
        Public Property SelectedBackColor As Color
        Public Property TimeBarBackColor As Color
        Public Property TimeBarBackColorTo As Color
        Public Property TimeBarBorderColor As Color
        Public Property TimeBarDateColor As Color
        Public Property TimeBarForeColor As Color
        Public Property TimeLineColor As Color

        Private Sub Changed()
            If Control IsNot Nothing Then Control.Invalidate()
        End Sub
    End Class

    Public Class ScheduleObjectCollection
        Inherits Collection(Of dbiScheduleObject)
        Private ReadOnly _control As dbiSchedule

        Friend Sub New(control As dbiSchedule)
            _control = control
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, schedule As dbiScheduleObject)
            schedule.Control = _control
            MyBase.InsertItem(index, schedule)
            _control.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _control.Invalidate()
        End Sub
    End Class
End Namespace
