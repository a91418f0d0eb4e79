' Declares the controls, the Dispose override and the form-level fields that the rest of this
' partial form class shares: an order ID, a running Decimal balance, tender and payment-type
' strings, tip totals per tender, gift-card remainder and card track text. Because these are
' fields, any method of the class can read or change them. Public ones can also be set by other
' code holding the form.
Imports DPFP
Imports MELRATRA
Imports MySql.Data.MySqlClient
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCheckout
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnClearPayment As System.Windows.Forms.Button
    Friend WithEvents txtStarting As System.Windows.Forms.TextBox
    Friend WithEvents txtTip As System.Windows.Forms.TextBox
    Friend WithEvents txtHalf As System.Windows.Forms.TextBox
    Friend WithEvents txtQuarter As System.Windows.Forms.TextBox
    Friend WithEvents txtThird As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnCurrentOrder As System.Windows.Forms.Button
    Friend WithEvents lblEBTTotal As System.Windows.Forms.Label
    Friend WithEvents lblEBT As System.Windows.Forms.Label
    Friend WithEvents btnGiftCertificate As System.Windows.Forms.Button
    Friend WithEvents btnEBT As System.Windows.Forms.Button
    Friend WithEvents tmrCooldown As System.Windows.Forms.Timer
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents btnTables As System.Windows.Forms.Button

    Public formMain As frmMain
    Dim customerID As Integer
    Dim receiptR As String

    ''' <summary>
    ''' This command and reader come from the SQL Server client, not from the imported MySQL
    ''' namespace. Being class-level, one method can leave them for another to use.
    ''' </summary>
    Dim myCommand As SqlClient.SqlCommand
    Dim myReader As SqlClient.SqlDataReader
    Dim SQL As String
    Dim mSQL As String
    Dim VFDDisplay As VFDDisplay
    Dim orderID As Integer
    Public balance As Decimal
    Dim tender, paymentType As String
    Dim terminal As String
    Public authID As Integer
    Public chars, chars1, chars2, chars3, chars4, chars5, chars6 As Integer
    ''' <summary>
    ''' Tips are kept as a total plus one Decimal per tender kind, each defaulting to zero.
    ''' </summary>
    Public tips, cash_tips, credit_tips, check_tips, giftcard_tips As Decimal
    Dim couponID As Integer
    Public tableID As Integer
    Dim gratuityAmt As Decimal
    Dim depositRedeemed As Decimal
    Public newRedeemed As Decimal
    Public unappliedCreditID As Integer
    Public mAccountID As Integer
    Dim startingAmount As Decimal
    Public reason As String
    Public transID As Integer
    Public gc_remaining As Decimal
    Public fundsTo As Integer
    Private feeGroup As Integer

    Private TrackData As String
    Private Manual As String
    Private processing As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False (the finalizer path), the components container is left alone. It
        ' may also be Nothing if nothing was ever added to it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the form's own resources are released either way.
        MyBase.Dispose(disposing)
    End Sub
End Class
