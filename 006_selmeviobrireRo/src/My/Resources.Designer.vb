Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to My/Resources.resx: the skin bitmaps (blank placeholders) and the
    ''' PxlPickup request texts that AppFormEx drops on the phone.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("selmevio.brireRo.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property AddNew() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AddNew", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DisSelect() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DisSelect", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Photo_bgr() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Photo_bgr", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Remove() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Remove", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Search() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Search", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SelectAll() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SelectAll", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ShutdownBG() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ShutdownBG", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bgr() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bgr", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bgr_01() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bgr_01", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bgr_left() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bgr_left", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bgr_list() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bgr_list", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bgr_right() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bgr_right", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property button() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("button", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property button_d() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("button_d", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property button_h() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("button_h", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close_d() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close_d", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close_h() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close_h", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property collapse() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("collapse", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property connected() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("connected", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property del() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("del", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete1", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property maximize() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("maximize", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property maximize_d() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("maximize_d", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property maximize_h() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("maximize_h", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property minimize() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("minimize", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property minimize_d() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("minimize_d", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property minimize_h() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("minimize_h", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property normal() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("normal", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property normal_d() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("normal_d", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property normal_h() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("normal_h", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property photo_down() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("photo_down", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property photo_down_d() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("photo_down_d", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property photo_down_h() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("photo_down_h", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property photo_upload() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("photo_upload", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property photo_upload_d() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("photo_upload_d", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property photo_upload_h() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("photo_upload_h", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property reboot() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("reboot", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property reboot_d() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("reboot_d", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property restart() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("restart", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property restart_d() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("restart_d", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property restart_h() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("restart_h", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property shutdown() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("shutdown", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property shutdown_d() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("shutdown_d", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property shutdown_h() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("shutdown_h", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PxlPickup_install() As String
            Get
                Return ResourceManager.GetString("PxlPickup_install", Culture)
            End Get
        End Property

        Friend ReadOnly Property PxlPickup_uninstall() As String
            Get
                Return ResourceManager.GetString("PxlPickup_uninstall", Culture)
            End Get
        End Property
    End Module

End Namespace
