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
End Class
