' Stand-in for the schedule control library: the event arguments the programs read and set.
Imports Dbi.WinControl.Schedule

Namespace Dbi.WinControl
    Public Class NodeClickEventArgs
        Inherits EventArgs
        Public Property NodeItem As dbiNodeItem
        Public Property Button As MouseButtons
    End Class

    Public Class ListMouseOverEventArgs
        Inherits EventArgs
    End Class
End Namespace

Namespace Dbi.WinControl.Schedule
    Public Class FirstDrawEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>A row and a bar of it, the base of the editing events.</summary>
    Public Class TimeBarEventArgs
        Inherits EventArgs
        Public Property TimeBarItem As dbiTimeBarItem
        Public Property ScheduleItem As dbiNodeItem
    End Class

    Public Class BeforeTimeBarInsertEventArgs
        Inherits TimeBarEventArgs
        Public Property AllowInsert As Boolean = True
    End Class

    Public Class AfterTimeBarInsertedEventArgs
        Inherits TimeBarEventArgs
    End Class

    Public Class BeforeTimeBarSizeEventArgs
        Inherits TimeBarEventArgs
        Public Property Start As Date
        Public Property [End] As Date
        Public Property AllowSize As Boolean = True
    End Class

    Public Class AfterTimeBarSizedEventArgs
        Inherits TimeBarEventArgs
    End Class

    Public Class AfterTimeBarRemovedEventArgs
        Inherits TimeBarEventArgs
    End Class

    Public Class TimeBarClickEventArgs
        Inherits TimeBarEventArgs
        Public Property Button As MouseButtons
    End Class

    Public Class AfterTimeBarMovedEventArgs
        Inherits EventArgs
        Public Property TimeBarItem As dbiTimeBarItem
        Public Property ScheduleItemFrom As dbiNodeItem
        Public Property ScheduleItemTo As dbiNodeItem
        Public Property Vertical As Boolean
    End Class

    Public Class BeforeTimeBarDropEventArgs
        Inherits TimeBarEventArgs
        Public Property drgevent As DragEventArgs
    End Class

    Public Class ListDropEventArgs
        Inherits EventArgs
        Public Property ScheduleItem As dbiNodeItem
        Public Property drgevent As DragEventArgs
    End Class

    Public Class ScheduleClickEventArgs
        Inherits EventArgs
        Public Property X As Integer
        Public Property Y As Integer
        Public Property Button As MouseButtons
        Public Property RulerClick As Boolean
    End Class

    Public Class BeforeToolTipsEventArgs
        Inherits EventArgs
        Public Property TipsType As enumTipsType
        Public Property BarIndex As Integer = -1
        Public Property ScheduleItem As dbiNodeItem
        Public Property Text As String = ""
    End Class

    Public Class ItemMouseOverEventArgs
        Inherits EventArgs
        Public Property ScheduleItem As dbiNodeItem
    End Class

    Public Class ScheduleScrollBarsOffsetAreaEventArgs
        Inherits EventArgs
        Public Property ScrollBar As enumScrollBarType
        Public Property Area As Rectangle
        Public Property Length As Integer
    End Class

    ''' <summary>Where and on what a paint event draws.</summary>
    Public Class PaintAreaEventArgs
        Inherits EventArgs
        Public Property Graphics As Graphics
        Public Property Rect As Rectangle
    End Class

    Public Class UserDrawnHeaderEventArgs
        Inherits PaintAreaEventArgs
        Public Property ListArea As Boolean
        Public Property LineStart As Date
    End Class

    Public Class UserDrawnFooterEventArgs
        Inherits UserDrawnHeaderEventArgs
    End Class

    Public Class UserDrawnLineEventArgs
        Inherits PaintAreaEventArgs
        Public Property LineStart As Date
        Public Property ScheduleItem As dbiNodeItem
    End Class

    Public Class UserDrawnBarEventArgs
        Inherits PaintAreaEventArgs
        Public Property TimeBarItem As dbiTimeBarItem
        Public Property PaintBar As Boolean = True
        Public Property PaintText As Boolean = True
    End Class

    Public Class UserDrawnBarAfterEventArgs
        Inherits PaintAreaEventArgs
        Public Property TimeBarItem As dbiTimeBarItem
    End Class

    Public Class UserDrawnRulerEventArgs
        Inherits PaintAreaEventArgs
        Public Property FirstDraw As Boolean
    End Class

    Public Class UserDrawnRulerTitleEventArgs
        Inherits PaintAreaEventArgs
        Public Property DateTime As Date
        Public Property Text As String
    End Class

    Public Class ValuePointEventArgs
        Inherits PaintAreaEventArgs
        Public Property Value As Integer
        Public Property Text As String
        Public Property Font As Font
        Public Property ForeColor As Color
    End Class

    Public Class UserDrawnCustomAreaEventArgs
        Inherits PaintAreaEventArgs
        Public Property PaintArea As Boolean = True
    End Class

    Public Class UserDrawnListScrollAreaEventArgs
        Inherits PaintAreaEventArgs
    End Class

    Public Class UserDrawnSchedScrollAreaEventArgs
        Inherits PaintAreaEventArgs
    End Class

    Public Class UserDrawnVerticalScrollAreaEventArgs
        Inherits PaintAreaEventArgs
    End Class
End Namespace
