Imports DPFP
Imports DPFP.Capture
Imports DPFP.Processing
Imports DPFP.Verification
Imports MELRATRA
Imports System.Data.SqlClient
Imports System.Drawing.Text

Partial Public Class frmLogin
    Implements DPFP.Capture.EventHandler

    Public chars As Integer 'numpad vars
    Public chars1 As Integer
    Public chars2 As Integer
    Public chars3 As Integer
    Public chars4 As Integer
    Public chars5 As Integer
    Public chars6 As Integer

    'Splash form:
    Public formSplash As frmSplash
    Private connStr As String 'global connection string
    Private connStrQk As String
    Private Till As MELRATRA.Tills 'global Till object
    Private conn As SqlConnection 'global connection object
    Private Printers As MELRATRA.Printer
    Private qry As MELRATRA.Query
    Private qryQk As MELRATRA.Query
    Private cmd As SqlCommand
    Private userID As Integer
    Private tillID As Integer
    Private okToClose As Boolean
    Private Order As MELRATRA.Orders 'global order object
    Private slaveStopped As Boolean
    Public mainForm As frmMain
    ''' <summary>
    ''' A SqlConnection allows only one open data reader at a time unless MARS is enabled, so close
    ''' this shared reader before another command reads on the same connection.
    ''' </summary>
    Private rdr As SqlDataReader 'global data reader
    Public VFDDisplay As MELRATRA.VFDDisplay
    Public formDisplay As frmDisplay
    Public formCallerID As frmCallerID
    Private Time As MELRATRA.Time
    Private control As Boolean
    Private alt As Boolean
    Private started As Integer
    Public mainForm2 As frmMain
    Private clocking As Boolean
    Public okToEnable As Boolean
    ' The spooler this terminal started; under Mono a started .exe is named after the runtime, not found by name.
    Private printSpooler As Process
    Friend Theme As MELRATRA.Theme
    Private fonts As PrivateFontCollection
    ''' <summary>
    ''' This form implements DPFP.Capture.EventHandler, so reader events reach its handler methods
    ''' only once this capturer is given the form as its event handler.
    ''' </summary>
    Public Capturer As DPFP.Capture.Capture
    Public Verificator As DPFP.Verification.Verification
    Private fingerSample As DPFP.Sample
    Private contEnd As String
    Public mainLoaded As Boolean

    Public Sub New()
        InitializeComponent()
        connStr = Security.returnConnStr("")
        ' The quick connection gives up soon, so the connection check does not hang the screen.
        connStrQk = Security.returnConnStr("Connect Timeout=3;")
        qry = New Query(connStr)
        qryQk = New Query(connStrQk)
        Till = New Tills(connStr)
        Printers = New Printer(connStr)
        Order = New Orders(connStr)
        Time = New MELRATRA.Time()
        Theme = New MELRATRA.Theme("default")
        fonts = New PrivateFontCollection()
        setFormBackground(Me, False)
        applyTheme(Me.Controls)
    End Sub

    ''' <summary>
    ''' Gives a form the theme's background: the popup one for dialogs, else the main one.
    ''' </summary>
    Public Sub setFormBackground(ByVal frm As Form, ByVal popup As Boolean)
        Dim image As Image = ThemeImage(Theme.getBackground(If(popup, "popup", "main")))
        If image IsNot Nothing Then
            frm.BackgroundImage = image
            frm.BackgroundImageLayout = ImageLayout.Stretch
        End If
    End Sub

    ''' <summary>
    ''' Themes every control below the given ones: buttons by their tag, and controls tagged with
    ''' a background name (panelBG, boxBG, diagramBG) by that background.
    ''' </summary>
    Public Sub applyTheme(ByVal controls As Control.ControlCollection)
        For Each c As Control In controls
            If TypeOf c Is Button Then
                applyButtonTheme(CType(c, Button))
            ElseIf c.Tag IsNot Nothing AndAlso c.Tag.ToString.EndsWith("BG") Then
                Dim image As Image = ThemeImage(Theme.getBackground(c.Tag.ToString))
                If image IsNot Nothing Then c.BackgroundImage = image
            End If
            If c.HasChildren Then applyTheme(c.Controls)
        Next
    End Sub

    ''' <summary>
    ''' A button's tag (a string or a ButtonTag) names its look in the theme: its image and its
    ''' text colour. A look named by a plain string (btn...) becomes a ButtonTag whose value is the
    ''' button's text; a ButtonTag's background value goes on the background image's Tag, where
    ''' the option and set handlers keep their state.
    ''' </summary>
    Public Sub applyButtonTheme(ByVal btn As Button)
        If btn.Tag Is Nothing Then Exit Sub
        Dim name As String = btn.Tag.ToString
        If TypeOf btn.Tag Is String AndAlso name.StartsWith("btn") Then btn.Tag = New ButtonTag(name, btn.Text)
        Dim image As Image = ThemeImage(Theme.getButton(name))
        If image IsNot Nothing Then
            btn.BackgroundImage = image
            btn.BackgroundImageLayout = ImageLayout.Stretch
        End If
        Dim tag As ButtonTag = TryCast(btn.Tag, ButtonTag)
        If tag IsNot Nothing AndAlso tag.bgTagValue <> "" AndAlso btn.BackgroundImage IsNot Nothing Then btn.BackgroundImage.Tag = tag.bgTagValue
        Dim color As String = Theme.getButtonText(name)
        If color <> "" Then btn.ForeColor = ColorTranslator.FromHtml("#" & color)
    End Sub

    ''' <summary>
    ''' Fills the reason list of removed, comped and repriced items.
    ''' </summary>
    Public Sub PopulateReasons(ByVal list As ComboBox)
        list.Items.AddRange(New Object() {"Customer Request", "Wrong Item", "Quality", "Wait Time", "Manager Decision", "Other"})
    End Sub

    Private Function ThemeImage(ByVal file As String) As Image
        Dim path As String = (Theme.themePath & file).Replace("\", IO.Path.DirectorySeparatorChar)
        If file = "" OrElse Not IO.File.Exists(path) Then Return Nothing
        Return Image.FromFile(path)
    End Function
End Class
