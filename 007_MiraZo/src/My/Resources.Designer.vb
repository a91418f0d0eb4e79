'------------------------------------------------------------------------------
' My.Resources: the images of My/Resources.resx, read through the manifest resource
' "MiraZo.Resources" (My/Resources.resx; every entry is a blank placeholder image).
'------------------------------------------------------------------------------
Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiraZo.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property _14top() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_14top", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ajax_loader() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ajax_loader", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ajaxloader() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ajaxloader", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property back() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("back", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property back_green1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("back_green1", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property background() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("background", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property background_1024x768() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("background_1024x768", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property background_420x390() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("background_420x390", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property background_450x300() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("background_450x300", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property background_600x700() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("background_600x700", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property background_640x480() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("background_640x480", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property background_800x400() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("background_800x400", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property background_800x600() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("background_800x600", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property backup_system() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("backup_system", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ball_green() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ball_green", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ball_red() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ball_red", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bar_tab() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bar_tab", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property big_button() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("big_button", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bottom_arrow() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bottom_arrow", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bth4h() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bth4h", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bth4v() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bth4v", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bth6h() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bth6h", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bth6v() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bth6v", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property button_vip() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button_vip", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cancel", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cha1h() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cha1h", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cha1hh() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cha1hh", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cha1v() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cha1v", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cha1vv() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cha1vv", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cha_num_down() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cha_num_down", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cha_num_left() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cha_num_left", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cha_num_right() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cha_num_right", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cha_num_up() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cha_num_up", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cir2h() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cir2h", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cir2v() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cir2v", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cir4() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cir4", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cir6() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cir6", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delivery() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("delivery", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dia2h() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dia2h", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dia2v() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dia2v", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dia4() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dia4", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dia8() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dia8", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dialog() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dialog", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dine_in() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dine_in", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_bg_change1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_bg_change1", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_bg_change_mansion() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_bg_change_mansion", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_bg_mansion() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_bg_mansion", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_bg_order() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_bg_order", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_bg_order_mansion() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_bg_order_mansion", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_britenix_bg() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_britenix_bg", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_britenix_change() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_britenix_change", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_britenix_claw_bg() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_britenix_claw_bg", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_britenix_claw_change() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_britenix_claw_change", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_britenix_order() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_britenix_order", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_calsanix_bg() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_calsanix_bg", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_calsanix_change() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_calsanix_change", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_calsanix_order() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_calsanix_order", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_davidsbbq_bg() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_davidsbbq_bg", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_davidsbbq_change() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_davidsbbq_change", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_davidsbbq_order() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_davidsbbq_order", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_fendelix_bg() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_fendelix_bg", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_fendelix_change() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_fendelix_change", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_fendelix_order() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_fendelix_order", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_norrora_bg() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_norrora_bg", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_norrora_change() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_norrora_change", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_norrora_order() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_norrora_order", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_solnero_bg() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_solnero_bg", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_solnero_change() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_solnero_change", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property display_solnero_order() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("display_solnero_order", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property doorh() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("doorh", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property doorhh() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("doorhh", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property doorv() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("doorv", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property doorvv() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("doorvv", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property down_arrow1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("down_arrow1", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property down_arrow2() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("down_arrow2", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property drive_thru() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("drive_thru", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property employee_control() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("employee_control", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fast_cash() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fast_cash", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fast_credit() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fast_credit", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property foo_display_cantfake() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("foo_display_cantfake", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property foo_display_mardi_gras_2014() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("foo_display_mardi_gras_2014", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property foo_display_xmas_2013() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("foo_display_xmas_2013", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Garvidor_display_bg() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Garvidor_display_bg", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property garvidor_display_bg_airbus() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("garvidor_display_bg_airbus", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Garvidor_display_bg_change() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Garvidor_display_bg_change", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property garvidor_display_bg_football_2012() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("garvidor_display_bg_football_2012", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Garvidor_display_bg_order() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Garvidor_display_bg_order", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property garvidor_display_bg_summer() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("garvidor_display_bg_summer", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hibiachi_H() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hibiachi_H", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hibiachi_long_H() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hibiachi_long_H", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hibiachi_long_V() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hibiachi_long_V", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hibiachi_V() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hibiachi_V", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property inventory_transfer() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("inventory_transfer", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property kitchen_tickets() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kitchen_tickets", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property login_keypad_login() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("login_keypad_login", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_blue() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menu_blue", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_brown() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menu_brown", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_button() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menu_button", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_button_blue() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menu_button_blue", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_button_blue_checked() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menu_button_blue_checked", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_button_green() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menu_button_green", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_button_green2() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menu_button_green2", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_button_red() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menu_button_red", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_dblue() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menu_dblue", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_dblue_checked() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menu_dblue_checked", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_green() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menu_green", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_orange() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menu_orange", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_pink() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menu_pink", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_red() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menu_red", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property method1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("method1", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property method2() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("method2", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property method3() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("method3", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mod_blu() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mod_blu", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mod_orange() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mod_orange", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property new_check_small() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("new_check_small", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property new_ebt() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("new_ebt", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property new_giftcard_small() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("new_giftcard_small", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property new_giftcert() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("new_giftcert", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property next_tickets() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("next_tickets", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property oc_logo_sq() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("oc_logo_sq", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property options_blue_03() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("options_blue_03", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property paid_stamp() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("paid_stamp", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property password2() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("password2", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pickedup_stamp() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pickedup_stamp", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property prev_tickets() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("prev_tickets", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property qs_fh_red() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qs_fh_red", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property qs_to_red() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qs_to_red", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quick_report() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quick_report", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property recipe_minus() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("recipe_minus", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property recipe_plus() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("recipe_plus", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property red_small() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("red_small", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property red_small1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("red_small1", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property red_x() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("red_x", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property reprint2() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("reprint2", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save_order_print() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("save_order_print", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property send_kitchen_new() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("send_kitchen_new", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property specials_bg1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("specials_bg1", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property splash_v21() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("splash_v21", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property split() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("split", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sqr2h() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sqr2h", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sqr2v() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sqr2v", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sqr4() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sqr4", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sqr4h() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sqr4h", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sqr4v() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sqr4v", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sqr6h() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sqr6h", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sqr6v() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sqr6v", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sqr8() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sqr8", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property submit() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("submit", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property table_order() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("table_order", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tablet_connections() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tablet_connections", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property takeout() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("takeout", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ticket_top() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ticket_top", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property top_arrow() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("top_arrow", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property unsplit() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("unsplit", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property up_arrow1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("up_arrow1", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property up_arrow2() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("up_arrow2", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
