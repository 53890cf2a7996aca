' Stand-in for the schedule control library: the enumerations the programs name.
Namespace Dbi
    Public Enum enumFillType
        Solid
        FillSolid
        Gradient
        GradientPanel
        FillWithGradientUp
        dbiVerticalLinearFill
    End Enum

    Public Enum enumBorderType
        Flat
        Rectangle
        RoundedRectangle
        RoundedSmall
        Small
        GradientOuter
        dbiBorderThin
        dbiList
        dbiRaisedInset
        dbiTitle
    End Enum
End Namespace

Namespace Dbi.WinControl.Schedule
    Public Enum enumTimeType
        Hours
        Range
        Day
        dbiMonth
    End Enum

    Public Enum enumEditMode
        Normal
        None
    End Enum

    Public Enum enumTipsType
        TimeBar
    End Enum

    Public Enum enumScrollBarType
        Horizontal
        Vertical
    End Enum

    Public Enum enumListScrollViewType
        Regular
        ThinScrollBar
        Block
        None
    End Enum

    Public Enum enumSchedScrollViewType
        Regular
        ThinScrollBar
        Block
        None
    End Enum

    Public Enum enumVertScrollViewType
        Regular
        ThinScrollBar
        Block
        None
    End Enum

    Public Enum enumLineArrowDisplay
        None
        Both
        All
    End Enum

    Public Enum enumLineArrowPosition
        Start
        Right
        Both
    End Enum
End Namespace
