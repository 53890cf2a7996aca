Option Strict On
Option Explicit On

Namespace My.Resources
    ''' <summary>
    ''' The program's images, read from My Project\Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("dbicScheduleGanttDemo.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property edit_button_blue32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit_button_blue32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GDPhaseTrans48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GDPhaseTrans48", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GDProjectTrans48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GDProjectTrans48", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GDTask48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GDTask48", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LoadFileIconBlue32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LoadFileIconBlue32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MilestoneJust48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MilestoneJust48", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NotesIconBlue32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NotesIconBlue32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property print_icon_blue32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("print_icon_blue32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property reset_icon_blue32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("reset_icon_blue32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourcesBlue32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ResourcesBlue32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SaveIconBlue32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SaveIconBlue32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
