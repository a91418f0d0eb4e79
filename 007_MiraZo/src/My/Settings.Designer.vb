Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "12.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1,2301")>  _
        Public Property server() As String
            Get
                Return CType(Me("server"),String)
            End Get
            Set
                Me("server") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("sa")>  _
        Public Property username() As String
            Get
                Return CType(Me("username"),String)
            End Get
            Set
                Me("username") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("YOUR_DB_PASSWORD")>  _
        Public Property password() As String
            Get
                Return CType(Me("password"),String)
            End Get
            Set
                Me("password") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("melratra")>  _
        Public Property database() As String
            Get
                Return CType(Me("database"),String)
            End Get
            Set
                Me("database") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property terminal() As String
            Get
                Return CType(Me("terminal"),String)
            End Get
            Set
                Me("terminal") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Receipt 0001")>  _
        Public Property station_printer() As String
            Get
                Return CType(Me("station_printer"),String)
            End Get
            Set
                Me("station_printer") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property station_delivery() As Boolean
            Get
                Return CType(Me("station_delivery"),Boolean)
            End Get
            Set
                Me("station_delivery") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property station_takeout() As Boolean
            Get
                Return CType(Me("station_takeout"),Boolean)
            End Get
            Set
                Me("station_takeout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property station_dinein() As Boolean
            Get
                Return CType(Me("station_dinein"),Boolean)
            End Get
            Set
                Me("station_dinein") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property station_tables() As Boolean
            Get
                Return CType(Me("station_tables"),Boolean)
            End Get
            Set
                Me("station_tables") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property station_bartab() As Boolean
            Get
                Return CType(Me("station_bartab"),Boolean)
            End Get
            Set
                Me("station_bartab") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property has_till() As Boolean
            Get
                Return CType(Me("has_till"),Boolean)
            End Get
            Set
                Me("has_till") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("320")>  _
        Public Property time_out() As Integer
            Get
                Return CType(Me("time_out"),Integer)
            End Get
            Set
                Me("time_out") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("PCCharge")>  _
        Public Property credit_processor() As String
            Get
                Return CType(Me("credit_processor"),String)
            End Get
            Set
                Me("credit_processor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\Program Files\active-charge\")>  _
        Public Property pccharge_path() As String
            Get
                Return CType(Me("pccharge_path"),String)
            End Get
            Set
                Me("pccharge_path") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User1")>  _
        Public Property pccharge_user() As String
            Get
                Return CType(Me("pccharge_user"),String)
            End Get
            Set
                Me("pccharge_user") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("VISA")>  _
        Public Property pccharge_proc() As String
            Get
                Return CType(Me("pccharge_proc"),String)
            End Get
            Set
                Me("pccharge_proc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("999999999911")>  _
        Public Property pccharge_merchant() As String
            Get
                Return CType(Me("pccharge_merchant"),String)
            End Get
            Set
                Me("pccharge_merchant") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property pccharge_lastvaliddate() As String
            Get
                Return CType(Me("pccharge_lastvaliddate"),String)
            End Get
            Set
                Me("pccharge_lastvaliddate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property pccharge_multi() As String
            Get
                Return CType(Me("pccharge_multi"),String)
            End Get
            Set
                Me("pccharge_multi") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("60")>  _
        Public Property pccharge_timeout() As Integer
            Get
                Return CType(Me("pccharge_timeout"),Integer)
            End Get
            Set
                Me("pccharge_timeout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("600")>  _
        Public Property pccharge_timeout_batch() As String
            Get
                Return CType(Me("pccharge_timeout_batch"),String)
            End Get
            Set
                Me("pccharge_timeout_batch") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Y")>  _
        Public Property kitchen_selection() As String
            Get
                Return CType(Me("kitchen_selection"),String)
            End Get
            Set
                Me("kitchen_selection") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property card_login() As Boolean
            Get
                Return CType(Me("card_login"),Boolean)
            End Get
            Set
                Me("card_login") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property back_cat() As Boolean
            Get
                Return CType(Me("back_cat"),Boolean)
            End Get
            Set
                Me("back_cat") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property onscreen_keyboard() As Boolean
            Get
                Return CType(Me("onscreen_keyboard"),Boolean)
            End Get
            Set
                Me("onscreen_keyboard") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property drawer2() As String
            Get
                Return CType(Me("drawer2"),String)
            End Get
            Set
                Me("drawer2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property remove_override() As Boolean
            Get
                Return CType(Me("remove_override"),Boolean)
            End Get
            Set
                Me("remove_override") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property first_cat() As Integer
            Get
                Return CType(Me("first_cat"),Integer)
            End Get
            Set
                Me("first_cat") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property first_section() As Integer
            Get
                Return CType(Me("first_section"),Integer)
            End Get
            Set
                Me("first_section") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property always_till() As Boolean
            Get
                Return CType(Me("always_till"),Boolean)
            End Get
            Set
                Me("always_till") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property dual_till() As Boolean
            Get
                Return CType(Me("dual_till"),Boolean)
            End Get
            Set
                Me("dual_till") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property station_forhere() As Boolean
            Get
                Return CType(Me("station_forhere"),Boolean)
            End Get
            Set
                Me("station_forhere") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property station_togo() As Boolean
            Get
                Return CType(Me("station_togo"),Boolean)
            End Get
            Set
                Me("station_togo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property run_pccharge() As Boolean
            Get
                Return CType(Me("run_pccharge"),Boolean)
            End Get
            Set
                Me("run_pccharge") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property run_online() As Boolean
            Get
                Return CType(Me("run_online"),Boolean)
            End Get
            Set
                Me("run_online") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property start_order() As String
            Get
                Return CType(Me("start_order"),String)
            End Get
            Set
                Me("start_order") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("YOUR_MERCHANT_ID")>  _
        Public Property valutec_mid() As String
            Get
                Return CType(Me("valutec_mid"),String)
            End Get
            Set
                Me("valutec_mid") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("VTEC")>  _
        Public Property valutec_proc() As String
            Get
                Return CType(Me("valutec_proc"),String)
            End Get
            Set
                Me("valutec_proc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property sign_off_after_order() As Boolean
            Get
                Return CType(Me("sign_off_after_order"),Boolean)
            End Get
            Set
                Me("sign_off_after_order") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property pole_display() As Boolean
            Get
                Return CType(Me("pole_display"),Boolean)
            End Get
            Set
                Me("pole_display") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property pole_display_name() As String
            Get
                Return CType(Me("pole_display_name"),String)
            End Get
            Set
                Me("pole_display_name") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property pole_display_line1() As String
            Get
                Return CType(Me("pole_display_line1"),String)
            End Get
            Set
                Me("pole_display_line1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property pole_display_line2() As String
            Get
                Return CType(Me("pole_display_line2"),String)
            End Get
            Set
                Me("pole_display_line2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property pole_display_blink() As Boolean
            Get
                Return CType(Me("pole_display_blink"),Boolean)
            End Get
            Set
                Me("pole_display_blink") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property external_display() As Boolean
            Get
                Return CType(Me("external_display"),Boolean)
            End Get
            Set
                Me("external_display") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property external_display_monitor() As Integer
            Get
                Return CType(Me("external_display_monitor"),Integer)
            End Get
            Set
                Me("external_display_monitor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property run_notifications() As Boolean
            Get
                Return CType(Me("run_notifications"),Boolean)
            End Get
            Set
                Me("run_notifications") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property run_backup() As Boolean
            Get
                Return CType(Me("run_backup"),Boolean)
            End Get
            Set
                Me("run_backup") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property scheduled_order_last() As String
            Get
                Return CType(Me("scheduled_order_last"),String)
            End Get
            Set
                Me("scheduled_order_last") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer1_dinein() As String
            Get
                Return CType(Me("printer1_dinein"),String)
            End Get
            Set
                Me("printer1_dinein") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer1_takeout() As String
            Get
                Return CType(Me("printer1_takeout"),String)
            End Get
            Set
                Me("printer1_takeout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer1_delivery() As String
            Get
                Return CType(Me("printer1_delivery"),String)
            End Get
            Set
                Me("printer1_delivery") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer1_table() As String
            Get
                Return CType(Me("printer1_table"),String)
            End Get
            Set
                Me("printer1_table") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer1_bar() As String
            Get
                Return CType(Me("printer1_bar"),String)
            End Get
            Set
                Me("printer1_bar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer1_forhere() As String
            Get
                Return CType(Me("printer1_forhere"),String)
            End Get
            Set
                Me("printer1_forhere") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer1_togo() As String
            Get
                Return CType(Me("printer1_togo"),String)
            End Get
            Set
                Me("printer1_togo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer1_drivethru() As String
            Get
                Return CType(Me("printer1_drivethru"),String)
            End Get
            Set
                Me("printer1_drivethru") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer2_dinein() As String
            Get
                Return CType(Me("printer2_dinein"),String)
            End Get
            Set
                Me("printer2_dinein") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer2_takeout() As String
            Get
                Return CType(Me("printer2_takeout"),String)
            End Get
            Set
                Me("printer2_takeout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer2_delivery() As String
            Get
                Return CType(Me("printer2_delivery"),String)
            End Get
            Set
                Me("printer2_delivery") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer2_table() As String
            Get
                Return CType(Me("printer2_table"),String)
            End Get
            Set
                Me("printer2_table") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer2_bar() As String
            Get
                Return CType(Me("printer2_bar"),String)
            End Get
            Set
                Me("printer2_bar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer2_forhere() As String
            Get
                Return CType(Me("printer2_forhere"),String)
            End Get
            Set
                Me("printer2_forhere") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer2_togo() As String
            Get
                Return CType(Me("printer2_togo"),String)
            End Get
            Set
                Me("printer2_togo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer2_drivethru() As String
            Get
                Return CType(Me("printer2_drivethru"),String)
            End Get
            Set
                Me("printer2_drivethru") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer3_dinein() As String
            Get
                Return CType(Me("printer3_dinein"),String)
            End Get
            Set
                Me("printer3_dinein") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer3_takeout() As String
            Get
                Return CType(Me("printer3_takeout"),String)
            End Get
            Set
                Me("printer3_takeout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer3_delivery() As String
            Get
                Return CType(Me("printer3_delivery"),String)
            End Get
            Set
                Me("printer3_delivery") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer3_table() As String
            Get
                Return CType(Me("printer3_table"),String)
            End Get
            Set
                Me("printer3_table") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer3_bar() As String
            Get
                Return CType(Me("printer3_bar"),String)
            End Get
            Set
                Me("printer3_bar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer3_forhere() As String
            Get
                Return CType(Me("printer3_forhere"),String)
            End Get
            Set
                Me("printer3_forhere") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer3_togo() As String
            Get
                Return CType(Me("printer3_togo"),String)
            End Get
            Set
                Me("printer3_togo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer3_drivethru() As String
            Get
                Return CType(Me("printer3_drivethru"),String)
            End Get
            Set
                Me("printer3_drivethru") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer4_dinein() As String
            Get
                Return CType(Me("printer4_dinein"),String)
            End Get
            Set
                Me("printer4_dinein") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer4_takeout() As String
            Get
                Return CType(Me("printer4_takeout"),String)
            End Get
            Set
                Me("printer4_takeout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer4_delivery() As String
            Get
                Return CType(Me("printer4_delivery"),String)
            End Get
            Set
                Me("printer4_delivery") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer4_table() As String
            Get
                Return CType(Me("printer4_table"),String)
            End Get
            Set
                Me("printer4_table") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer4_bar() As String
            Get
                Return CType(Me("printer4_bar"),String)
            End Get
            Set
                Me("printer4_bar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer4_forhere() As String
            Get
                Return CType(Me("printer4_forhere"),String)
            End Get
            Set
                Me("printer4_forhere") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer4_togo() As String
            Get
                Return CType(Me("printer4_togo"),String)
            End Get
            Set
                Me("printer4_togo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer4_drivethru() As String
            Get
                Return CType(Me("printer4_drivethru"),String)
            End Get
            Set
                Me("printer4_drivethru") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer5_dinein() As String
            Get
                Return CType(Me("printer5_dinein"),String)
            End Get
            Set
                Me("printer5_dinein") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer5_takeout() As String
            Get
                Return CType(Me("printer5_takeout"),String)
            End Get
            Set
                Me("printer5_takeout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer5_delivery() As String
            Get
                Return CType(Me("printer5_delivery"),String)
            End Get
            Set
                Me("printer5_delivery") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer5_table() As String
            Get
                Return CType(Me("printer5_table"),String)
            End Get
            Set
                Me("printer5_table") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer5_bar() As String
            Get
                Return CType(Me("printer5_bar"),String)
            End Get
            Set
                Me("printer5_bar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer5_forhere() As String
            Get
                Return CType(Me("printer5_forhere"),String)
            End Get
            Set
                Me("printer5_forhere") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer5_togo() As String
            Get
                Return CType(Me("printer5_togo"),String)
            End Get
            Set
                Me("printer5_togo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer5_drivethru() As String
            Get
                Return CType(Me("printer5_drivethru"),String)
            End Get
            Set
                Me("printer5_drivethru") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer6_dinein() As String
            Get
                Return CType(Me("printer6_dinein"),String)
            End Get
            Set
                Me("printer6_dinein") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer6_takeout() As String
            Get
                Return CType(Me("printer6_takeout"),String)
            End Get
            Set
                Me("printer6_takeout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer6_delivery() As String
            Get
                Return CType(Me("printer6_delivery"),String)
            End Get
            Set
                Me("printer6_delivery") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer6_table() As String
            Get
                Return CType(Me("printer6_table"),String)
            End Get
            Set
                Me("printer6_table") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer6_bar() As String
            Get
                Return CType(Me("printer6_bar"),String)
            End Get
            Set
                Me("printer6_bar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer6_forhere() As String
            Get
                Return CType(Me("printer6_forhere"),String)
            End Get
            Set
                Me("printer6_forhere") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer6_togo() As String
            Get
                Return CType(Me("printer6_togo"),String)
            End Get
            Set
                Me("printer6_togo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer6_drivethru() As String
            Get
                Return CType(Me("printer6_drivethru"),String)
            End Get
            Set
                Me("printer6_drivethru") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property pccharge_commmethod() As Integer
            Get
                Return CType(Me("pccharge_commmethod"),Integer)
            End Get
            Set
                Me("pccharge_commmethod") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")>  _
        Public Property pccharge_ip() As String
            Get
                Return CType(Me("pccharge_ip"),String)
            End Get
            Set
                Me("pccharge_ip") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("31419")>  _
        Public Property pccharge_port() As String
            Get
                Return CType(Me("pccharge_port"),String)
            End Get
            Set
                Me("pccharge_port") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property dot_matix() As Boolean
            Get
                Return CType(Me("dot_matix"),Boolean)
            End Get
            Set
                Me("dot_matix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property online_gc() As Boolean
            Get
                Return CType(Me("online_gc"),Boolean)
            End Get
            Set
                Me("online_gc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property online_gc_server() As String
            Get
                Return CType(Me("online_gc_server"),String)
            End Get
            Set
                Me("online_gc_server") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property online_gc_username() As String
            Get
                Return CType(Me("online_gc_username"),String)
            End Get
            Set
                Me("online_gc_username") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property online_gc_password() As String
            Get
                Return CType(Me("online_gc_password"),String)
            End Get
            Set
                Me("online_gc_password") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property online_gc_database() As String
            Get
                Return CType(Me("online_gc_database"),String)
            End Get
            Set
                Me("online_gc_database") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property tip_line_always() As Boolean
            Get
                Return CType(Me("tip_line_always"),Boolean)
            End Get
            Set
                Me("tip_line_always") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property kds() As Boolean
            Get
                Return CType(Me("kds"),Boolean)
            End Get
            Set
                Me("kds") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property run_kds() As Boolean
            Get
                Return CType(Me("run_kds"),Boolean)
            End Get
            Set
                Me("run_kds") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property scale() As Boolean
            Get
                Return CType(Me("scale"),Boolean)
            End Get
            Set
                Me("scale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property scaleName() As String
            Get
                Return CType(Me("scaleName"),String)
            End Get
            Set
                Me("scaleName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property seatMethod() As Boolean
            Get
                Return CType(Me("seatMethod"),Boolean)
            End Get
            Set
                Me("seatMethod") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property dual_drive_thru() As Boolean
            Get
                Return CType(Me("dual_drive_thru"),Boolean)
            End Get
            Set
                Me("dual_drive_thru") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property dual_drive_thru_separate() As Boolean
            Get
                Return CType(Me("dual_drive_thru_separate"),Boolean)
            End Get
            Set
                Me("dual_drive_thru_separate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer7_dinein() As String
            Get
                Return CType(Me("printer7_dinein"),String)
            End Get
            Set
                Me("printer7_dinein") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer7_takeout() As String
            Get
                Return CType(Me("printer7_takeout"),String)
            End Get
            Set
                Me("printer7_takeout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer7_delivery() As String
            Get
                Return CType(Me("printer7_delivery"),String)
            End Get
            Set
                Me("printer7_delivery") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer7_table() As String
            Get
                Return CType(Me("printer7_table"),String)
            End Get
            Set
                Me("printer7_table") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer7_bar() As String
            Get
                Return CType(Me("printer7_bar"),String)
            End Get
            Set
                Me("printer7_bar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer7_forhere() As String
            Get
                Return CType(Me("printer7_forhere"),String)
            End Get
            Set
                Me("printer7_forhere") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer7_togo() As String
            Get
                Return CType(Me("printer7_togo"),String)
            End Get
            Set
                Me("printer7_togo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer7_drivethru() As String
            Get
                Return CType(Me("printer7_drivethru"),String)
            End Get
            Set
                Me("printer7_drivethru") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer8_dinein() As String
            Get
                Return CType(Me("printer8_dinein"),String)
            End Get
            Set
                Me("printer8_dinein") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer8_takeout() As String
            Get
                Return CType(Me("printer8_takeout"),String)
            End Get
            Set
                Me("printer8_takeout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer8_delivery() As String
            Get
                Return CType(Me("printer8_delivery"),String)
            End Get
            Set
                Me("printer8_delivery") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer8_table() As String
            Get
                Return CType(Me("printer8_table"),String)
            End Get
            Set
                Me("printer8_table") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer8_bar() As String
            Get
                Return CType(Me("printer8_bar"),String)
            End Get
            Set
                Me("printer8_bar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer8_forhere() As String
            Get
                Return CType(Me("printer8_forhere"),String)
            End Get
            Set
                Me("printer8_forhere") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer8_togo() As String
            Get
                Return CType(Me("printer8_togo"),String)
            End Get
            Set
                Me("printer8_togo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer8_drivethru() As String
            Get
                Return CType(Me("printer8_drivethru"),String)
            End Get
            Set
                Me("printer8_drivethru") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer9_dinein() As String
            Get
                Return CType(Me("printer9_dinein"),String)
            End Get
            Set
                Me("printer9_dinein") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer9_takeout() As String
            Get
                Return CType(Me("printer9_takeout"),String)
            End Get
            Set
                Me("printer9_takeout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer9_delivery() As String
            Get
                Return CType(Me("printer9_delivery"),String)
            End Get
            Set
                Me("printer9_delivery") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer9_table() As String
            Get
                Return CType(Me("printer9_table"),String)
            End Get
            Set
                Me("printer9_table") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer9_bar() As String
            Get
                Return CType(Me("printer9_bar"),String)
            End Get
            Set
                Me("printer9_bar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer9_forhere() As String
            Get
                Return CType(Me("printer9_forhere"),String)
            End Get
            Set
                Me("printer9_forhere") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer9_togo() As String
            Get
                Return CType(Me("printer9_togo"),String)
            End Get
            Set
                Me("printer9_togo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer9_drivethru() As String
            Get
                Return CType(Me("printer9_drivethru"),String)
            End Get
            Set
                Me("printer9_drivethru") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer10_dinein() As String
            Get
                Return CType(Me("printer10_dinein"),String)
            End Get
            Set
                Me("printer10_dinein") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer10_takeout() As String
            Get
                Return CType(Me("printer10_takeout"),String)
            End Get
            Set
                Me("printer10_takeout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer10_delivery() As String
            Get
                Return CType(Me("printer10_delivery"),String)
            End Get
            Set
                Me("printer10_delivery") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer10_table() As String
            Get
                Return CType(Me("printer10_table"),String)
            End Get
            Set
                Me("printer10_table") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer10_bar() As String
            Get
                Return CType(Me("printer10_bar"),String)
            End Get
            Set
                Me("printer10_bar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer10_forhere() As String
            Get
                Return CType(Me("printer10_forhere"),String)
            End Get
            Set
                Me("printer10_forhere") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer10_togo() As String
            Get
                Return CType(Me("printer10_togo"),String)
            End Get
            Set
                Me("printer10_togo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer10_drivethru() As String
            Get
                Return CType(Me("printer10_drivethru"),String)
            End Get
            Set
                Me("printer10_drivethru") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property display_images() As String
            Get
                Return CType(Me("display_images"),String)
            End Get
            Set
                Me("display_images") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("001")>  _
        Public Property ocps_term() As String
            Get
                Return CType(Me("ocps_term"),String)
            End Get
            Set
                Me("ocps_term") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property run_ocps() As Boolean
            Get
                Return CType(Me("run_ocps"),Boolean)
            End Get
            Set
                Me("run_ocps") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property tabs_only_terminal() As Boolean
            Get
                Return CType(Me("tabs_only_terminal"),Boolean)
            End Get
            Set
                Me("tabs_only_terminal") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property numPrinters() As String
            Get
                Return CType(Me("numPrinters"),String)
            End Get
            Set
                Me("numPrinters") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property drawer1() As String
            Get
                Return CType(Me("drawer1"),String)
            End Get
            Set
                Me("drawer1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property printer0() As String
            Get
                Return CType(Me("printer0"),String)
            End Get
            Set
                Me("printer0") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.MiraZo.My.MySettings
            Get
                Return Global.MiraZo.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
