' Both functions build text for a kitchen printer from ESC-prefixed UnifiedPOS-style control
' sequences and return it as a string. Each reads receipt_size from settings_pos to pick a
' character-size sequence. Each finishes with either a paper-cut sequence or plain line feeds,
' depending on My.Settings.kitchen_cut. CreateKitchenFire produces a pick-up ticket header for an
' order ID. CreateKitchenReceiptEnd produces a closing block that shows an order number.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Math
Imports System.Web.Script.Serialization
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class Orders

#Region "PRINTER"

#Region "kitchen fire"

    Public Function CreateKitchenFire(ByVal orderID As Integer)

        Dim esc As New VB6.FixedLengthString(1)
        Dim PrintString, currentReceipt, sqlString, strSabre As String
        Dim nowDate As String = Format(Now, "g")
        currentReceipt = ""
        Dim rsize As String
        Dim intPrintCtr As Integer
        Dim mOrderIDHolder As String = ""

        strSabre = ""
        intPrintCtr = 0

        sqlString = "SELECT receipt_size FROM settings_pos"

        ' Each branch runs the query again, so it can run up to four times. A value outside 1 to 4
        ' leaves rsize as Nothing, which concatenates as an empty string.
        If mQuery.SelectInteger(sqlString, 0) = 1 Then
            rsize = "|1C"
        ElseIf mQuery.SelectInteger(sqlString, 0) = 2 Then
            rsize = "|2C"
        ElseIf mQuery.SelectInteger(sqlString, 0) = 3 Then
            rsize = "|3C"
        ElseIf mQuery.SelectInteger(sqlString, 0) = 4 Then
            rsize = "|4C"
        End If


        ' Chr(27) is ESC, and it prefixes every control sequence below.
        esc.Value = Chr(27)

        ' Five blank lines come first, then a centered title at the chosen size, then the order ID
        ' from DisplayOrderID at normal size.
        PrintString = vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & rsize & esc.Value & "|cA" & "PICK UP TICKET" & vbCrLf & esc.Value & "|N" & "Order ID: " & DisplayOrderID(orderID) & vbCrLf

        ' With kitchen_cut set, seven line feeds move the text past the cutter before the cut
        ' sequence. Otherwise ten feeds are added and no cut is sent.
        If My.Settings.kitchen_cut Then
            PrintString = PrintString & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & "|fP"
        Else
            PrintString = PrintString & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        End If

        Return PrintString

    End Function

    Public Function CreateKitchenReceiptEnd(ByVal orderNum As String)

        Dim mRemarks As String
        Dim esc As New VB6.FixedLengthString(1)
        Dim PrintString, currentReceipt, sqlString, strSabre As String
        Dim nowDate As String = Format(Now, "g")
        currentReceipt = ""
        Dim rsize As String
        Dim intPrintCtr As Integer
        Dim mOrderIDHolder As String = ""

        strSabre = ""
        intPrintCtr = 0

        sqlString = "SELECT receipt_size FROM settings_pos"

        If mQuery.SelectInteger(sqlString, 0) = 1 Then
            rsize = "|1C"
        ElseIf mQuery.SelectInteger(sqlString, 0) = 2 Then
            rsize = "|2C"
        ElseIf mQuery.SelectInteger(sqlString, 0) = 3 Then
            rsize = "|3C"
        ElseIf mQuery.SelectInteger(sqlString, 0) = 4 Then
            rsize = "|4C"
        End If


        esc.Value = Chr(27)

        sqlString = "SELECT kitchen_red FROM settings_pos"
        ' Only "Y" sets the red-colour sequence, and it is stored in the class-level red field
        ' that other code can read.
        If mQuery.SelectString(sqlString, 0) = "Y" Then
            red = esc.Value & "|rC"
        Else
            red = ""
        End If

        Dim orderDesc As String = ""
        mRemarks = ""
        ' The order number prints at the largest size, then "|N" restores normal text.
        Dim productSummary As String = "Order Number: " & esc.Value & "|4C" & orderNum & esc.Value & "|N" & vbCrLf
        If mRemarks <> "" Then
            productSummary = productSummary & esc.Value & "|bC" & esc.Value & "|2C" & mRemarks & vbCrLf
        End If

        ' Since currentReceipt is empty here, the output is a centered bold start, two blank
        ' lines, and the summary.
        PrintString = esc.Value & "|cA" & esc.Value & "|bC" & vbCrLf & vbCrLf & esc.Value & "|N" & productSummary & currentReceipt & vbCrLf

        If My.Settings.kitchen_cut Then
            PrintString = PrintString & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & "|fP"
        Else
            PrintString = PrintString & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        End If

        Return PrintString

    End Function
#End Region

#End Region

End Class
