' Declares, for the partial Windows Forms class frmMain, the child controls the form holds and the
' fields that hold its state. Controls are declared Friend WithEvents, so any member of frmMain
' can bind handlers to them with a Handles clause, and other code in the same assembly can reach
' them. No field has an initializer: Integer and Decimal fields start at 0, and String, DataTable
' and other object fields start at Nothing, so each must be assigned before its value is relied
' on. Two user32 functions are declared for reading the cursor position and the state of a key.
Imports MELRATRA
Imports GalleTia
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these buttons are WithEvents, assigning a new instance to one of these fields in
    ''' code detaches Handles-bound handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Button90 As System.Windows.Forms.Button
    Friend WithEvents btnShowCredit As System.Windows.Forms.Button
    Friend WithEvents btnShowGift As System.Windows.Forms.Button
    Friend WithEvents btnVoidCredit As System.Windows.Forms.Button
    Friend WithEvents btnReprint As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button144 As System.Windows.Forms.Button
    Friend WithEvents Button173 As System.Windows.Forms.Button
    Friend WithEvents btnSumbitTip As System.Windows.Forms.Button
    Friend WithEvents Button191 As System.Windows.Forms.Button
    Friend WithEvents Button192 As System.Windows.Forms.Button
    Friend WithEvents Button193 As System.Windows.Forms.Button
    Friend WithEvents Button194 As System.Windows.Forms.Button
    Friend WithEvents Button195 As System.Windows.Forms.Button
    Friend WithEvents Button196 As System.Windows.Forms.Button
    Friend WithEvents Button197 As System.Windows.Forms.Button
    Friend WithEvents Button198 As System.Windows.Forms.Button
    Friend WithEvents Button199 As System.Windows.Forms.Button
    Friend WithEvents Button200 As System.Windows.Forms.Button
    Friend WithEvents Button201 As System.Windows.Forms.Button
    Friend WithEvents Button202 As System.Windows.Forms.Button
    Friend WithEvents btnAddTip As System.Windows.Forms.Button
    Friend WithEvents pnlRefund As System.Windows.Forms.Panel
    ''' <summary>
    ''' Despite its txt prefix this is a ComboBox, so its value is read through Text or SelectedItem
    ''' rather than as TextBox input.
    ''' </summary>
    Friend WithEvents txtTaxRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents txtReason As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A FlowLayoutPanel places its children in the order they are added and wraps them, so
    ''' reordering the Controls collection moves the buttons on screen.
    ''' </summary>
    Friend WithEvents FlowLayoutPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents Button53 As System.Windows.Forms.Button
    Friend WithEvents Button54 As System.Windows.Forms.Button
    Friend WithEvents Button55 As System.Windows.Forms.Button
    Friend WithEvents Button56 As System.Windows.Forms.Button
    Friend WithEvents Button57 As System.Windows.Forms.Button
    Friend WithEvents Button58 As System.Windows.Forms.Button
    Friend WithEvents Button59 As System.Windows.Forms.Button
    Friend WithEvents Button60 As System.Windows.Forms.Button
    Friend WithEvents Button61 As System.Windows.Forms.Button
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents btnRefund As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Button222 As System.Windows.Forms.Button
    Friend WithEvents Button220 As System.Windows.Forms.Button
    Friend WithEvents Button221 As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnSearchTransactions As System.Windows.Forms.Button
    Friend WithEvents btnViewTransaction As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents btnCancelDelivery As System.Windows.Forms.Button
    Friend WithEvents Button65 As System.Windows.Forms.Button
    Friend WithEvents Button66 As System.Windows.Forms.Button
    Friend WithEvents btnFailed As System.Windows.Forms.Button
    Friend WithEvents btnComplete As System.Windows.Forms.Button
    Friend WithEvents btnDriveThruOrders As System.Windows.Forms.Button
    Friend WithEvents btnOrderScreen As System.Windows.Forms.Button
    Friend WithEvents Button105 As System.Windows.Forms.Button
    Friend WithEvents Button111 As System.Windows.Forms.Button
    Friend WithEvents btnDriveEdit As System.Windows.Forms.Button
    Friend WithEvents btnDriveCancel As System.Windows.Forms.Button
    Friend WithEvents btnDrivePayout As System.Windows.Forms.Button
    Friend WithEvents Button115 As System.Windows.Forms.Button
    Friend WithEvents Button116 As System.Windows.Forms.Button
    Friend WithEvents btnEditDriveThru As System.Windows.Forms.Button
    Friend WithEvents btnDriveThruCancel As System.Windows.Forms.Button
    Friend WithEvents btnDriveThruPayout As System.Windows.Forms.Button
    Friend WithEvents btnPendingDrive As System.Windows.Forms.Button
    Friend WithEvents btnTables As System.Windows.Forms.Button
    Friend WithEvents btnOrder As System.Windows.Forms.Button
    Friend WithEvents Button112 As System.Windows.Forms.Button
    Friend WithEvents btnManage As System.Windows.Forms.Button
    Friend WithEvents btnCurrentOrder As System.Windows.Forms.Button
    Friend WithEvents btnSendKit As System.Windows.Forms.Button
    Friend WithEvents btnPendingOrder As System.Windows.Forms.Button
    ''' <summary>
    ''' Typed from the AxEvveTia namespace rather than System.Windows.Forms, but declared WithEvents
    ''' like the other controls so its events can also be handled with Handles clauses.
    ''' </summary>
    Friend WithEvents PCCharge As AxEvveTia.AxOCXEvveTia
    Friend WithEvents btnMenu39 As System.Windows.Forms.Button
    Friend WithEvents btnMenu40 As System.Windows.Forms.Button
    Friend WithEvents btnMenu38 As System.Windows.Forms.Button
    Friend WithEvents btnMenu37 As System.Windows.Forms.Button
    Friend WithEvents btnMenu36 As System.Windows.Forms.Button
    Friend WithEvents btnCat15 As System.Windows.Forms.Button
    Friend WithEvents btnCat16 As System.Windows.Forms.Button
    Friend WithEvents btnCallerID As System.Windows.Forms.Button
    Friend WithEvents btnPrintTakeout As System.Windows.Forms.Button
    Friend WithEvents btnReprintDelivery As System.Windows.Forms.Button
    Friend WithEvents btnKitchenCancel As System.Windows.Forms.Button
    Friend WithEvents Button75 As System.Windows.Forms.Button
    Friend WithEvents btnReassign As System.Windows.Forms.Button
    Friend WithEvents btnPrintDelivery As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button250 As System.Windows.Forms.Button
    Friend WithEvents btnSeat As System.Windows.Forms.Button
    Friend WithEvents Button251 As System.Windows.Forms.Button
    Friend WithEvents Button252 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Button253 As System.Windows.Forms.Button
    Friend WithEvents btnTIcket As System.Windows.Forms.Button
    Friend WithEvents Button254 As System.Windows.Forms.Button
    Friend WithEvents Button255 As System.Windows.Forms.Button
    Friend WithEvents txtLine As System.Windows.Forms.TextBox
    Friend WithEvents txtPrices As System.Windows.Forms.TextBox
    Friend WithEvents btnDeliveryDetails As System.Windows.Forms.Button
    ''' <summary>
    ''' Children added to this FlowLayoutPanel at run time are positioned by add order, so no
    ''' coordinates need to be set on them.
    ''' </summary>
    Friend WithEvents pnlPendingButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblTicket As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblOrderID As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnGratAll As System.Windows.Forms.Button
    Friend WithEvents btnNoTaxAll As System.Windows.Forms.Button
    Friend WithEvents btnBarSelectTable As System.Windows.Forms.Button

#Region "---- Declarations ----"
    '----------------------
    '- Instance Variables -
    '----------------------

    'SQL Connection String
    'Declare myCommand object for the SQL
    Private myCommand As SqlCommand
    'Declare myReader object for the SQL
    Private myReader As SqlDataReader

    'Declare myAdapter object for the SQL

    'SQL Statement
    Dim SQL As String


    'Shortcut for míQuery

    'Shortcut for í_Cart
    'Shortcut for í_Credit
    'Shortcut for í_Till
    'Shortcut for í_Order
    Public VFDDisplay As VFDDisplay

    ''' <summary>
    ''' Each Integer ID in this block reads 0 until assigned, so 0 is what a read before assignment
    ''' sees.
    ''' </summary>
    Private userID As Integer
    Public customerID As Integer
    Private menuState As String
    ''' <summary>
    ''' Nothing until a DataTable is created and assigned, so code that adds rows must create the
    ''' table first.
    ''' </summary>
    Private cartTable As DataTable
    Public uniqueID As Integer
    Private method As String
    Private addressID As Integer
    Private modifierPizza As String
    Private mode As String
    Public managerID As Integer
    ''' <summary>
    ''' chars through chars6 are seven separate Public Integer fields, not an array, so each is read
    ''' and written by name and starts at 0.
    ''' </summary>
    Public chars As Integer
    Public chars1 As Integer
    Public chars2 As Integer
    Public chars3 As Integer
    Public chars4 As Integer
    Public chars5 As Integer
    Public chars6 As Integer
    ''' <summary>
    ''' Holds a reference to a frmLogin instance; it is Nothing until assigned, so calls through it
    ''' need that assignment first.
    ''' </summary>
    Public formLogin As frmLogin
    Public tillID As Integer
    Public section As Integer
    Public ticketID As Integer
    Public tableID As Integer
    Private ticketItem As Integer
    Private moving As Boolean
    Private accountID As Integer
    Public transferFrom As Integer
    Public transferTo As Integer
    Private kitchenUniqueID As Integer
    Private lastCatID As Integer
    ''' <summary>
    ''' Kept as a String rather than a Date, so any comparison or sorting on it depends on the text
    ''' format chosen by the code that assigns it.
    ''' </summary>
    Public readyDate As String
    Public troutID As Integer
    Public reason As String
    Public reasonNote As String
    Public repeatOrderID As Integer
    Public repeatTicket As Integer

    Public driverID As Integer

    Public feeGroup As Integer


    Public lastUnique As Integer
    Private mMenuID As Integer
    Private populatedOptionType As Integer
    Private populatedUniqueID As Integer
    ''' <summary>
    ''' Friend makes these tables visible to other classes in the same assembly but not outside it;
    ''' both are Nothing until assigned.
    ''' </summary>
    Friend cartItems As DataTable
    Friend cartOptions As DataTable

    Private itemSelectionMethod As String

    Private deliveryID As Integer
    Private deliveryInvoiceID As Integer


    ''' <summary>
    ''' Decimal keeps base-10 amounts exact, so sums such as 0.10 + 0.20 give exactly 0.30, which
    ''' Double would not.
    ''' </summary>
    Private refundAmt As Decimal
    Private taxAmt As Decimal

    ''' <summary>
    ''' Starts at 0 like the other Decimal fields, so a total built by adding to it needs no
    ''' separate reset before its first use.
    ''' </summary>
    Private refundTotal As Decimal

    Private transInvoiceID As Integer
    Private transOrderID As Integer
    Public reringAssign As Integer
    Private begin_num As Integer
    Private end_num As Integer

    Private type As String

    Public receiptR As String

    ''' <summary>
    ''' Class-level Dim is Private in Visual Basic; this POINTAPI value is the structure
    ''' GetCursorPos fills by reference.
    ''' </summary>
    Dim MousePos As POINTAPI
    ''' <summary>
    ''' Until assigned this holds Date.MinValue, so measuring the time since it before the first
    ''' assignment yields a span of roughly two thousand years.
    ''' </summary>
    Dim mdtLastKBorMouseEvent As Date
    ''' <summary>
    ''' A Boolean field starts as False.
    ''' </summary>
    Dim mbIsIdle As Boolean
    Dim TrackData As String
    Dim Manual As String
#End Region


    ''' <summary>
    ''' Reads 0 until assigned, like the other Integer IDs.
    ''' </summary>
    Public giftcardID As Integer


    ''' <summary>
    ''' Nothing until a VIPCard is assigned, so members must not be read through it before then.
    ''' </summary>
    Public mVIPCard As VIPCard

    ''' <summary>
    ''' These strings start as Nothing rather than an empty string, so string methods called on them
    ''' before assignment throw.
    ''' </summary>
    Public last4 As String
    Public cardholder_name As String

    ''' <summary>
    ''' Private Integer that starts at 0.
    ''' </summary>
    Private page As Integer

    ''' <summary>
    ''' Like readyDate, these dates are Strings, so their meaning in queries or comparisons depends
    ''' on the format the assigning code uses.
    ''' </summary>
    Public startDate As String

    Public endDate As String

    ''' <summary>
    ''' Binds to user32 GetCursorPos, which writes the cursor's screen coordinates into lpPoint and
    ''' returns nonzero on success, so POINTAPI must lay out as two 32-bit integers, X then Y.
    ''' </summary>
    Private Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As POINTAPI) As Integer
    ''' <summary>
    ''' GetAsyncKeyState returns a Short whose most significant bit is set while the key is down, so
    ''' a pressed key reads as a negative value, and testing And &amp;H8000 detects it.
    ''' </summary>
    Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Short

End Class
