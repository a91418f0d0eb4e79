' Builds the item section of a receipt by appending lines to receiptStr. It writes an ESC-coded
' column header, then one line per open pending_order row of the order, optionally limited to one
' ticket. Rows are grouped under special headers and followed by their options and, for comped
' items, a negative comp line. The outer reader walks the rows on mConn, per-row lookups go
' through mQuery, and the option list opens a second connection. Both catch blocks log the error
' and append an incomplete-receipt marker instead of throwing.
Imports MySql.Data.MySqlClient
Imports System.Text
Imports OposLineDisplay_CCO

Partial Public Class Orders

    ''' <summary>
    ''' receiptStr and cnt are ByRef and are only appended to or added to, so the caller can build
    ''' other receipt sections around this one; chars is the line width passed to every
    ''' MakePrintString call.
    ''' </summary>
    Private Sub ShowReceiptItems(ByVal orderID As Integer, ByVal ticketID As Integer, ByRef receiptStr As String, ByRef cnt As Integer, ByVal chars As Integer)
        Dim ESC As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        Dim price As Decimal
        Dim qty As Double
        Dim qtyspace As String
        Dim tempOptionName As String
        Dim optionPriceStr As String
        Dim catComped As Integer
        Dim catName As String

        Dim tempMySqlConn As MySqlConnection
        Dim tempCmd As MySqlCommand
        Dim tempReader As MySqlDataReader

        Dim tempStr As String
        Dim originalPrice As Decimal

        Dim ex As MySqlException

        Dim showOptions As String
        ' With "Y", options print with prices. With "N", none print. Any other value prints them
        ' without prices. Only under "Y" are printed options left out of the item price.
        showOptions = mQuery.GetSetting("show_options")

        ESC.Value = Chr(27)
        receiptStr &= ESC.Value & "|uC" & ESC.Value & "|bC" & MakePrintString(chars, "QTY  ITEM", "PRICE") & ESC.Value & "|N" & vbNewLine

        catComped = 0
        Dim tickstr As String = ""
        ' A ticketID of 0 means the whole order; any other value restricts the rows to that
        ' ticket.
        If ticketID <> 0 Then
            tickstr = " AND ticket = " & ticketID & ""
        End If
        ' Ordering by special_id keeps rows of one special together, which the group-header check
        ' below depends on.
        mSQL = "SELECT unique_id, quantity, item_name, price, itemID, isComped, special_id FROM pending_order WHERE id = '" & orderID & "' AND status = 'O' " & tickstr & " ORDER BY special_id"

        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            While mReader.Read()
                qty = mReader.GetValue(1)
                ' Two-digit quantities get one space fewer so names line up: "2    Fries" and "12
                ' Fries" both start the name at the sixth character.
                If mReader.GetValue(1) > 9 Then
                    qtyspace = "   "
                Else
                    qtyspace = "    "
                End If
                tempStr = mReader.GetValue(1) & qtyspace & mReader.GetString(2)
                If tempStr.Length > 35 Then
                    tempStr = tempStr.Substring(0, 35)
                End If
                price = mReader.GetDecimal(3)

                ' For a comped row the stored price is replaced by the menu price, so the item
                ' line shows the full value that the comp line later credits back.
                If mReader.GetValue(5) = "Y" Then
                    mSQL = "SELECT item_price FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"
                    price = mQuery.SelectDecimal(mSQL, 0)
                End If

                If showOptions <> "Y" Then
                    mSQL = "SELECT SUM(price) AS price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "'"
                    price += mQuery.SelectDecimal(mSQL, 0)
                Else
                    mSQL = "SELECT SUM(price) AS price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id IN (SELECT optionset_id FROM menu_optionsets WHERE print = 'N'))"
                    price += mQuery.SelectDecimal(mSQL, 0)
                End If

                ' A special header prints when a nonzero special_id differs from the previous
                ' row's. catComped holds that previous id, and its starting value of 0 suppresses
                ' the blank separator before the first header. The header total sums price over
                ' pending_order rows with that special_id.
                If mReader.GetValue(6) <> 0 And mReader.GetValue(6) <> catComped Then
                    If catComped <> 0 Then
                        receiptStr &= vbNewLine
                    End If
                    mSQL = "SELECT special_id FROM orders_special_id WHERE special_uid = '" & mReader.GetValue(6) & "'"
                    Dim catId As Integer = mQuery.SelectInteger(mSQL, 0)
                    mSQL = "SELECT menu_name FROM menu_menus WHERE menu_id = '" & catId & "'"
                    catName = mQuery.SelectString(mSQL, 0)
                    mSQL = "SELECT SUM(price) FROM pending_order WHERE special_id = '" & mReader.GetValue(6) & "'"
                    receiptStr &= ESC.Value & "|bC" & MakePrintString(chars, catName, String.Format("{0:c}", mQuery.SelectDecimal(mSQL, 0))) & vbNewLine & ESC.Value & "|N"
                End If
                catComped = mReader.GetValue(6)

                ' Items inside a special print without a price because the header carries the
                ' group total; others show quantity times unit price, e.g. 2 at 4.50 prints $9.00
                ' in a US culture.
                If mReader.GetValue(6) <> 0 Then
                    receiptStr &= MakePrintString(chars, tempStr, "") & vbNewLine
                Else
                    receiptStr &= MakePrintString(chars, tempStr, String.Format("{0:c}", qty * price)) & vbNewLine
                End If

                ' cnt is Integer and qty is Double, so each addition is rounded to an integer.
                cnt += qty

                If showOptions <> "N" Then
                    ' A second connection is needed because mReader still occupies mConn, and a
                    ' MySQL connection serves one open reader at a time.
                    tempMySqlConn = New MySqlConnection(mConnString)
                    mSQL = "SELECT option_name, modifier, price, optionID, qty_mod FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "' ORDER BY modifier DESC"
                    Try
                        tempMySqlConn.Open()
                        tempCmd = New MySqlCommand(mSQL, tempMySqlConn)
                        tempReader = tempCmd.ExecuteReader()
                        While tempReader.Read()
                            mSQL = "SELECT null FROM menu_options WHERE option_id = " & tempReader.GetValue(3) & " AND (optionset_id IN (SELECT optionset_id FROM menu_optionsets WHERE print = 'Y') OR optionset_id = 0)"
                            ' An option prints when its option set is marked print = 'Y' or has
                            ' set id 0, or when the option's own id is 0.
                            If mQuery.NumRows(mSQL) > 0 Or tempReader.GetValue(3) = 0 Then
                                tempOptionName = tempReader.GetString(1)
                                ' A non-empty modifier is wrapped in dashes and a nonzero qty_mod
                                ' is appended, e.g. modifier "NO" with qty_mod 2 gives "-NO-2 ".
                                If tempOptionName <> "" Then tempOptionName = "-" & tempOptionName & "-"
                                If tempReader.GetValue(4) <> 0 Then tempOptionName &= tempReader.GetValue(4) & " "
                                If showOptions <> "Y" Then
                                    optionPriceStr = ""
                                Else
                                    ' Option prices are per unit, so they are multiplied by the
                                    ' item quantity.
                                    optionPriceStr = String.Format("{0:c}", qty * tempReader.GetDecimal(2))
                                End If
                                receiptStr &= MakePrintString(chars, "        " & tempOptionName & " " & tempReader.GetString(0), optionPriceStr) & vbNewLine
                            End If
                        End While
                        tempReader.Close()
                        tempMySqlConn.Close()
                        tempMySqlConn.Dispose()
                    Catch tempEx As MySqlException
                        tempMySqlConn.Dispose()
                        AppEventLog(tempEx, "")
                        receiptStr &= "*** RECEIPT INCOMPLETE ***" & vbNewLine
                    End Try

                End If

                If mReader.GetValue(5) = "Y" Then
                    mSQL = "SELECT item_price FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"
                    ' Comped amount is the menu price minus the stored price, times the quantity. For example, a menu
                    ' price of 10.00 and a stored price of 0.00 print as -$10.00.
                    originalPrice = CDec(qty) * (mQuery.SelectDecimal(mSQL, 0) - mReader.GetDecimal(3))
                    receiptStr &= MakePrintString(chars, "***** COMPED ITEM *****", String.Format("{0:c}", -originalPrice)) & vbNewLine
                End If

            End While

            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex
            mConn.Dispose()
            AppEventLog(ex, "")
            receiptStr &= "*** RECEIPT INCOMPLETE ***" & vbNewLine
        End Try


    End Sub
End Class
