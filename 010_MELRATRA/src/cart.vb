Imports System.Data.SqlClient

''' <summary>
''' Holds the rows of one point-of-sale order in pending_order (lines) and pending_options (options
''' on a line), and works out the order's money figures. The write methods build SQL from their
''' arguments and change those rows directly. The total methods read the rows back, either from the
''' DataTables that LoadCart fills or straight from the database. GetSubTotal, GetTaxTotal and
''' getDiscount store their result in a public field as well as returning it, and getTotals fills
''' all five total fields for one ticket in one call.
''' </summary>
Public Class Cart
    ''' <summary>
    ''' Query helper built from the constructor's connection string. The single-value reads and many
    ''' of the writes go through it. The loops that walk rows open their own SqlConnection with the
    ''' same string, because a connection with an open reader cannot run a second command.
    ''' </summary>
    Private mQuery As Query
    ''' <summary>
    ''' Kept so methods can open extra connections. Nested reads need a second connection while the
    ''' outer reader still holds the first.
    ''' </summary>
    Private mConnString As String
    ''' <summary>
    ''' Holds the message of the last SqlException caught by the few catch blocks that record it.
    ''' Other failures are only written to ErrorLog, so a value that is unset or left over from an
    ''' earlier call says nothing about the latest one.
    ''' </summary>
    Private mError As String
    ''' <summary>
    ''' Cached totals. subTotal is set by GetSubTotal and GetSubTotalNoFee, taxTotal by GetTaxTotal
    ''' and discountTotal by getDiscount. gratTotal and grandTotal are set only by getTotals. The
    ''' values reflect whichever order and ticket was computed last, so read them right after the
    ''' call that set them.
    ''' </summary>
    Public subTotal As Decimal, taxTotal As Decimal, gratTotal As Decimal, discountTotal As Decimal, grandTotal As Decimal

    ''' <summary>
    ''' Supplies returnTimeStamp(Now) for the timestamp column of each row this class inserts into
    ''' pending_order or pending_options, and for the rewrite AddItem does on an existing line.
    ''' </summary>
    Private Time As New Time()

    ''' <summary>
    ''' Exposes mError, typed as Object. Read it right after a call to see whether one of the catch
    ''' blocks that record a message fired.
    ''' </summary>
    Public ReadOnly Property _Error As Object
        Get
            Return mError
        End Get
    End Property

    ''' <summary>
    ''' Every later query in the instance uses this connection string, except LoadCart, which builds
    ''' its own Query from Security.returnConnStr.
    ''' </summary>
    Public Sub New(ByVal myConnString As String)
        mConnString = myConnString
        mQuery = New Query(mConnString)
    End Sub

    ''' <summary>
    ''' Adds or rewrites the order line keyed by uniqueID and then settles its options. The steps
    ''' run in this order: take one off the item's stock counter; read print priority, name,
    ''' printers and tax code from the menu; possibly swap in a coupon price; insert or update the
    ''' pending_order row; add the options of auto-add option sets; and finally re-map options
    ''' already on uniqueID onto this item's options by name. quantity is only stored on the row and
    ''' plays no part in the counter or the pricing.
    ''' </summary>
    Public Sub AddItem(ByVal orderID As Integer, ByVal itemID As Integer, ByVal price As Decimal, ByVal quantity As Double, ByVal uniqueID As Integer, ByVal terminal As String, Optional ByVal seat As Integer = 1, Optional ByVal ticket As Integer = 1, Optional ByVal isApp As String = "N", Optional ByVal userID As Integer = 0, Optional ByVal taxcodeOvr As Integer = 9999, Optional ByVal overridePrice As Boolean = False)
        ' A 0 from the caller for ticket or seat ends up stored as 1, so no line is ever saved on
        ' ticket 0 or seat 0 through this method.
        If ticket = 0 Then ticket = 1
        If seat = 0 Then seat = 1
        Dim query As String
        Dim mConn As SqlConnection
        Dim mConn02 As SqlConnection
        ' When the item is linked to a stock counter, that counter drops by exactly one per call
        ' whatever quantity is. Rewriting an existing line through this method therefore also
        ' takes one off. RemoveItem puts one back only for lines whose printed flag is 'Y'.
        query = "SELECT counter_id FROM menu_item2counter WHERE item_id = '" & itemID & "'"
        If mQuery.SelectInteger(query, 0) <> 0 Then
            Dim counterid As Integer = mQuery.SelectInteger(query, 0)
            query = "UPDATE menu_counters SET quantity = quantity - 1 WHERE id = '" & counterid & "'"
            mQuery.NonQuery(query)
        End If
        ' Print priority comes from the menu that contains the item, found through the subquery on
        ' menu_items.
        query = "SELECT print_priority FROM menu_menus WHERE menu_id IN (SELECT menu_id FROM menu_items WHERE item_id = '" & itemID & "')"
        Dim priority As Integer = mQuery.SelectInteger(query, 0)
        ' One query feeds five reads by column index: 0 is the name, 1, 2 and 4 are the three
        ' printers, and 3 is the item's taxable column, which is stored on the line as its tax
        ' code.
        query = "SELECT item_name, printer, printer2, taxable, printer3 FROM menu_items WHERE item_id = '" & itemID & "'"
        Dim itemName As String = mQuery.EscapeString(mQuery.SelectString(query, 0))
        Dim printer As Integer = mQuery.SelectInteger(query, 1)
        Dim printer2 As Integer = mQuery.SelectInteger(query, 2)
        Dim taxcode As Integer = mQuery.SelectInteger(query, 3)
        Dim printer3 As Integer = mQuery.SelectInteger(query, 4)

        ' A printer value of 99 is replaced by the closest_bar_printer of the table the order sits
        ' at. An order whose table_id reads 0 gets printer 0. For example, printer 99 on an order
        ' at a table whose closest_bar_printer is 3 is stored as printer 3. The same substitution
        ' follows for printer2 and printer3, each running its own lookups.
        If printer = 99 Then
            query = "SELECT table_id FROM tables_orders WHERE order_id = " & orderID
            Dim tableID As Integer
            If mQuery.SelectInteger(query, 0) = 0 Then
                tableID = 0
            Else
                query = "SELECT closest_bar_printer FROM tables_info WHERE table_id = " & mQuery.SelectInteger(query, 0)
                tableID = mQuery.SelectInteger(query, 0)
            End If
            printer = tableID
        End If
        If printer2 = 99 Then
            query = "SELECT table_id FROM tables_orders WHERE order_id = " & orderID
            Dim tableID As Integer
            If mQuery.SelectInteger(query, 0) = 0 Then
                tableID = 0
            Else
                query = "SELECT closest_bar_printer FROM tables_info WHERE table_id = " & mQuery.SelectInteger(query, 0)
                tableID = mQuery.SelectInteger(query, 0)
            End If
            printer2 = tableID
        End If
        If printer3 = 99 Then
            query = "SELECT table_id FROM tables_orders WHERE order_id = " & orderID
            Dim tableID As Integer
            If mQuery.SelectInteger(query, 0) = 0 Then
                tableID = 0
            Else
                query = "SELECT closest_bar_printer FROM tables_info WHERE table_id = " & mQuery.SelectInteger(query, 0)
                tableID = mQuery.SelectInteger(query, 0)
            End If
            printer3 = tableID
        End If

        ' The default 9999 keeps the tax code read from the item. Any other value, including 0,
        ' replaces it.
        If taxcodeOvr <> 9999 Then
            taxcode = taxcodeOvr
        End If

        ' Unless the caller forces its price, the item may be repriced by an automatic coupon.
        ' Only coupons marked vip = 'P' whose date range covers today are considered, highest
        ' coupon_id first, and the first one that CanUseCoupon accepts wins. Coupons that
        ' CanUseCoupon rejects are skipped.
        If Not overridePrice Then
            Dim couponID As Integer = 0
            ' Dates are compared as yyyyMMdd numbers built from Now, and both bounds are
            ' inclusive, so a coupon that starts and expires on the same day is active for that
            ' whole day.
            query = "SELECT coupon_id FROM coupons_receive_items WHERE item_id = " & itemID & " AND coupon_id IN (SELECT coupon_id FROM coupons_advanced WHERE vip = 'P' AND (start_date <= " & Format(Now, "yyyyMMdd") & " AND expiration_date >= " & Format(Now, "yyyyMMdd") & ")) ORDER BY coupon_id DESC"
            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                Dim mComm As New SqlCommand(query, mConn)
                Dim mReader As SqlDataReader
                mReader = mComm.ExecuteReader()
                ' The loop only picks the coupon. The price and pretext lookups run through mQuery
                ' after this connection is closed.
                If mReader.HasRows Then
                    While mReader.Read()
                        Dim cID As Integer = mReader.GetValue(0)
                        ' An empty message from CanUseCoupon means the coupon is accepted. Because
                        ' these coupons are vip 'P', CanUseCoupon returns once the repeat-use,
                        ' other-specials and hours checks pass, and it never runs the purchase
                        ' conditions for them.
                        If Me.CanUseCoupon(cID, orderID, ticket) = "" Then
                            couponID = cID
                            Exit While
                        End If
                    End While
                End If
                mReader.Close()
                mComm.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As SqlException
                Call mConn.Dispose()
                ErrorLog.AppEventLog(ex, "")
            End Try
            ' type_variable of the chosen coupon names a price level from 1 to 10, and the item's
            ' matching priceN column replaces the passed price. For example, level 3 reads price3.
            ' Any other level leaves price as passed but still looks up a pretext below.
            If couponID <> 0 Then
                query = "SELECT type_variable FROM coupons_advanced WHERE coupon_id = " & couponID
                ' type_variable is read as text and converted to Integer on assignment, so it must
                ' hold a whole number for the level match to work.
                Dim level As Integer = mQuery.SelectString(query, 0)
                Select Case level
                    Case 1
                        query = "SELECT price1 FROM menu_items WHERE item_id = " & itemID
                        price = mQuery.SelectDecimal(query, 0)
                    Case 2
                        query = "SELECT price2 FROM menu_items WHERE item_id = " & itemID
                        price = mQuery.SelectDecimal(query, 0)
                    Case 3
                        query = "SELECT price3 FROM menu_items WHERE item_id = " & itemID
                        price = mQuery.SelectDecimal(query, 0)
                    Case 4
                        query = "SELECT price4 FROM menu_items WHERE item_id = " & itemID
                        price = mQuery.SelectDecimal(query, 0)
                    Case 5
                        query = "SELECT price5 FROM menu_items WHERE item_id = " & itemID
                        price = mQuery.SelectDecimal(query, 0)
                    Case 6
                        query = "SELECT price6 FROM menu_items WHERE item_id = " & itemID
                        price = mQuery.SelectDecimal(query, 0)
                    Case 7
                        query = "SELECT price7 FROM menu_items WHERE item_id = " & itemID
                        price = mQuery.SelectDecimal(query, 0)
                    Case 8
                        query = "SELECT price8 FROM menu_items WHERE item_id = " & itemID
                        price = mQuery.SelectDecimal(query, 0)
                    Case 9
                        query = "SELECT price9 FROM menu_items WHERE item_id = " & itemID
                        price = mQuery.SelectDecimal(query, 0)
                    Case 10
                        query = "SELECT price10 FROM menu_items WHERE item_id = " & itemID
                        price = mQuery.SelectDecimal(query, 0)
                End Select
                ' The level's pretext, when it is not empty, goes in front of the item name with a
                ' space. For example, pretext 'HH' and name 'Wings' give 'HH Wings'.
                query = "SELECT pretext FROM menu_price_levels WHERE level_id = " & level
                Dim pretext As String = mQuery.SelectString(query, 0)
                If pretext <> "" Then
                    itemName = pretext & " " & itemName
                End If
            End If
        End If

        ' uniqueID decides between update and insert. An existing row keeps its order id,
        ' terminal, user_id and datetime_inserted and gets every item field rewritten. A new row
        ' gets all of them, with datetime_inserted set by the server. Rewriting a row whose
        ' printed flag is anything but 'N' switches it to 'E', while an 'N' row stays 'N'.
        query = "SELECT itemID, printed FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            Dim mComm As New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            If mReader.HasRows Then
                While mReader.Read()
                    If mReader.GetString(1) = "N" Then
                        query = "UPDATE pending_order SET timestamp = " & Time.returnTimeStamp(Now) & ", itemID = '" & itemID & "', price = '" & price & "', quantity = '" & quantity & "', item_name = '" & mQuery.EscapeString(itemName) & "', print_priority = '" & priority & "', seat = '" & seat & "', ticket = '" & ticket & "', printer1 = '" & printer & "', printer2 = '" & printer2 & "', printer3 = '" & printer3 & "', taxcode = '" & taxcode & "', isApp = '" & mQuery.EscapeString(isApp) & "' WHERE unique_id = '" & uniqueID & "'"
                    Else
                        query = "UPDATE pending_order SET timestamp = " & Time.returnTimeStamp(Now) & ", itemID = '" & itemID & "', price = '" & price & "', quantity = '" & quantity & "', item_name = '" & mQuery.EscapeString(itemName) & "', printed = 'E', print_priority = '" & priority & "', seat = '" & seat & "', ticket = '" & ticket & "', printer1 = '" & printer & "', printer2 = '" & printer2 & "', printer3 = '" & printer3 & "', taxcode = '" & taxcode & "', isApp = '" & mQuery.EscapeString(isApp) & "' WHERE unique_id = '" & uniqueID & "'"
                    End If
                End While
            Else
                query = "INSERT INTO pending_order (unique_id, id, terminal, timestamp, itemID, price, quantity, item_name, print_priority,seat, ticket, printer1, printer2, taxcode, isApp, user_id, datetime_inserted, printer3) VALUES('" & uniqueID & "','" & orderID & "','" & mQuery.EscapeString(terminal) & "'," & Time.returnTimeStamp(Now) & ",'" & itemID & "','" & price & "','" & quantity & "','" & mQuery.EscapeString(itemName) & "','" & priority & "','" & seat & "','" & ticket & "','" & printer & "','" & printer2 & "','" & taxcode & "','" & mQuery.EscapeString(isApp) & "'," & userID & ",CURRENT_TIMESTAMP,'" & printer3 & "')"
            End If
            ' The reader must be closed before the chosen statement runs, because the statement
            ' reuses the same connection.
            mReader.Close()
            mComm = New SqlCommand(query, mConn)
            mComm.ExecuteNonQuery()
            mComm.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlException
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try

        ' Every option of every option set that is linked to the item and has auto_add = 'Y' is
        ' added through AddOptions with no modifier, qtySet 0 and the menu's option_price.
        ' AddOptions toggles when the modifier is empty, so an auto option already on uniqueID is
        ' deleted by that call rather than added a second time.
        query = "SELECT optionset_id FROM menu_optionsets WHERE optionset_id IN (SELECT optionset_id FROM menu_item2optionset WHERE item_id = " & itemID & ") AND auto_add = 'Y'"
        Try
            mConn02 = New SqlConnection(mConnString)
            mConn02.Open()
            Dim mComm As New SqlCommand(query, mConn02)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            While mReader.Read()
                ' Each option set opens its own connection because mReader still keeps mConn02
                ' busy.
                Dim mConnOptions As New SqlConnection(mConnString)
                Dim query02 As String = "SELECT option_id, option_price FROM menu_options WHERE optionset_id = " & mReader.GetValue(0)
                Try
                    mConnOptions.Open()
                    Dim mComm02 As New SqlCommand(query02, mConnOptions)
                    Dim mReader02 As SqlDataReader
                    mReader02 = mComm02.ExecuteReader()
                    While mReader02.Read()
                        AddOptions(orderID, mReader02.GetValue(0), mReader02.GetDecimal(1), uniqueID, "", "", terminal, 0)
                    End While
                    mReader02.Close()
                    mComm02.Dispose()
                    mConnOptions.Close()
                    mConnOptions.Dispose()
                Catch ex As SqlException
                    mError = ex.Message
                    Call mConnOptions.Dispose()
                    Dim st As New StackTrace()
                    ErrorLog.AppEventLog(ex, "")
                End Try
            End While
            mReader.Close()
            mConn02.Close()
            mComm.Dispose()
            mConn02.Dispose()
        Catch ex As SqlException
            Call mConn02.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try

        ' Options already on uniqueID are then matched by option_name against the options in this
        ' item's option sets. When there are matches, the row takes the option id and price of the
        ' last match read; when there are none, the row is deleted. This carries options across
        ' when an existing line is switched to another item. For example, an option named 'Large'
        ' stays if the new item also offers 'Large', now at the new item's price.
        query = "SELECT option_name, optionID FROM pending_options WHERE unique_id = '" & uniqueID & "'"
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            Dim mComm As New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            While mReader.Read()
                mConn02 = New SqlConnection(mConnString)
                Dim optionreplace As Integer
                Dim priceMod As Decimal
                query = "SELECT option_id, option_price FROM menu_options WHERE option_name LIKE '" & mQuery.EscapeString(mReader.GetString(0)) & "' AND optionset_id IN (SELECT optionset_id FROM menu_item2optionset WHERE item_id = '" & itemID & "')"
                Try
                    mConn02.Open()
                    Dim mComm02 As New SqlCommand(query, mConn02)
                    Dim mReader02 As SqlDataReader
                    mReader02 = mComm02.ExecuteReader()
                    If mReader02.HasRows Then
                        While mReader02.Read()
                            ' Several rows can match the same name when more than one of the
                            ' item's option sets uses it; the loop keeps only the last one read.
                            optionreplace = mReader02.GetValue(0)
                            priceMod = mReader02.GetDecimal(1)
                        End While
                    Else
                        optionreplace = 0
                        priceMod = 0
                    End If
                    mReader02.Close()
                    mComm02.Dispose()
                    mConn02.Close()
                    mConn02.Dispose()
                Catch ex As SqlException
                    mError = ex.Message
                    Call mConn.Dispose()
                    Dim st As New StackTrace()
                    ErrorLog.AppEventLog(ex, "")
                End Try
                ' The change runs through mQuery rather than this connection, because mReader
                ' still keeps mConn busy while the options are listed.
                If optionreplace = 0 Then
                    query = "DELETE FROM pending_options WHERE optionID = '" & mReader.GetValue(1) & "' AND unique_id = '" & uniqueID & "'"
                Else
                    query = "UPDATE pending_options SET optionID = '" & optionreplace & "', price = '" & priceMod & "' WHERE unique_id = '" & uniqueID & "' AND optionID = '" & mReader.GetValue(1) & "'"
                End If
                mQuery.NonQuery(query)
            End While
            mReader.Close()
            mConn.Close()
            mComm.Dispose()
            mConn.Dispose()
        Catch ex As SqlException
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the card's balance from scratch as the sum of its status 'C' transactions, floored
    ''' at zero, and marks the card active. For example, transactions of +50, -20 and -40 sum to
    ''' -10, so the balance becomes 0. Status 'O' rows are left out of the sum until their status
    ''' changes.
    ''' </summary>
    Public Sub UpdateGiftcardBalance(ByVal giftcardID As Integer)
        Dim query As String = "SELECT SUM(amount) FROM giftcards_trans WHERE status = 'C' AND giftcard_id = " & giftcardID
        Dim amount As Decimal = mQuery.SelectDecimal(query, 0)
        If amount < 0 Then amount = 0
        query = "UPDATE giftcards SET balance = " & amount & ", active = 'Y' WHERE giftcard_id = " & giftcardID
        mQuery.NonQuery(query)
    End Sub

    ''' <summary>
    ''' Records a transaction of amount and returns the highest trans_id for the card, which is
    ''' taken to be the new row's id. Negative amounts draw the card down through the balance sum.
    ''' With unique_id 0 the row gets status 'C' and counts in the balance at once. A non-zero
    ''' unique_id ties the row to an order line and leaves it 'O', outside the balance. Returns
    ''' Object, since no type is declared.
    ''' </summary>
    Public Function GiftcardAdd(ByVal giftcardID As Integer, ByVal amount As Decimal, ByVal employeeID As Integer, ByVal managerID As Integer, Optional ByVal unique_id As Integer = 0)
        Dim status As String = "O"
        If unique_id = 0 Then
            status = "C"
        End If
        Dim query As String = "INSERT INTO giftcards_trans (giftcard_id, amount, date, employee_id, manager_id, status, unique_id) VALUES (" & giftcardID & "," & amount & ",'" & Format(Now, "yyyyMMddHHmmss") & "'," & employeeID & "," & managerID & ",'" & status & "'," & unique_id & ")"
        mQuery.NonQuery(query)
        query = "SELECT MAX(trans_id) FROM giftcards_trans WHERE giftcard_id = " & giftcardID
        Dim transID As Integer = mQuery.SelectInteger(query, 0)
        Call UpdateGiftcardBalance(giftcardID)
        Return transID
    End Function

    ''' <summary>
    ''' Inserts the card with balance 0, finds its id as the highest giftcard_id, then loads the
    ''' starting amount through GiftcardAdd, which recomputes the balance. The value returned is
    ''' that transaction's id, not the card's id. The card number is stored through SQL Server's
    ''' ENCRYPTBYPASSPHRASE, so reading it back takes DECRYPTBYPASSPHRASE with the same passphrase.
    ''' </summary>
    Public Function GiftcardNew(ByVal giftcardNum As String, ByVal amount As Decimal, ByVal employeeID As Integer, ByVal managerID As Integer, Optional ByVal customerID As Integer = 0, Optional ByVal unique_id As Integer = 0)
        Dim query As String = "INSERT INTO giftcards (giftcard_num, starting_amount, date_activated, employee_id, customer_id, balance, manager_id) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQuery.EscapeString(giftcardNum) & "')," & amount & "," & Format(Now, "yyyyMMddHHmmss") & "," & employeeID & "," & customerID & ",0," & managerID & ")"
        mQuery.NonQuery(query)
        query = "SELECT MAX(giftcard_id) FROM giftcards"
        Dim giftcardID As Integer = mQuery.SelectInteger(query, 0)
        Dim transID As Integer = Me.GiftcardAdd(giftcardID, amount, employeeID, managerID, unique_id)
        Return transID
    End Function

    ''' <summary>
    ''' Divides one line into numItems lines of equal price. The original row stays as one of the
    ''' pieces at price/numItems, with oriPrice set to the old price. numItems - 1 new rows copy its
    ''' fields at the split price, point back through oriUniqueID, and are stored with printed 'Y'
    ''' and count_sales 'N'. Options are then divided the same way and copied onto every split row.
    ''' For example, a 9.00 line split 3 ways becomes three 3.00 lines, and a 1.50 option on it
    ''' becomes 0.50 on each. quantity is copied unchanged.
    ''' </summary>
    Public Sub SplitItem(ByVal uniqueID As Integer, ByVal numItems As Integer, ByVal terminal As String)
        Dim query As String = "SELECT id, itemID, price, quantity, item_name, ticket, seat, taxcode, printer1, printer2, printer3 FROM pending_order WHERE unique_id = " & uniqueID
        Dim origPrice As Decimal = mQuery.SelectDecimal(query, 2)
        ' splitPrice is computed once from the original price before any row changes, so the
        ' repeated UPDATE inside the loop writes the same value each time.
        Dim splitPrice As Decimal = origPrice / numItems

        Dim OrderObj As New Orders(mConnString)

        Dim origQty As Decimal = mQuery.SelectDecimal(query, 3)
        Dim itemName As String = mQuery.SelectString(query, 4)
        Dim ticket As Integer = mQuery.SelectInteger(query, 5)
        Dim seat As Integer = mQuery.SelectInteger(query, 6)
        Dim taxcode As Integer = mQuery.SelectInteger(query, 7)
        Dim printer1 As Integer = mQuery.SelectInteger(query, 8)
        Dim printer2 As Integer = mQuery.SelectInteger(query, 9)
        Dim printer3 As Integer = mQuery.SelectInteger(query, 10)
        Dim orderID As Integer = mQuery.SelectInteger(query, 0)

        query = "SELECT price FROM pending_options WHERE unique_id = " & uniqueID
        ' optionPrice is read once, before the loop, and written as oriPrice on every option row
        ' of the original.
        Dim optionPrice As Decimal = mQuery.SelectDecimal(query, 0)

        ' The loop runs numItems - 1 times because the original row is one of the pieces. With
        ' numItems 1 no copies are made and every price keeps its old value.
        For i As Integer = 1 To numItems - 1
            query = "SELECT id, itemID, price, quantity, item_name, ticket, seat, taxcode, printer1, printer2, printer3 FROM pending_order WHERE unique_id = " & uniqueID
            ' Each copy takes a fresh id from Orders.GetUniqueID for the terminal. Order id, item,
            ' quantity, name, ticket, seat, tax code and printers are read again from the original
            ' row for each copy.
            Dim newUnique As Integer = OrderObj.GetUniqueID(terminal)
            query = "INSERT INTO pending_order (unique_id, id, terminal, timestamp, itemID, price, quantity, item_name, ticket, printed, seat, taxcode, printer1, printer2, count_sales, oriUniqueID, datetime_inserted, printer3) VALUES (" & newUnique & "," & mQuery.SelectInteger(query, 0) & ",'" & mQuery.EscapeString(terminal) & "'," & Time.returnTimeStamp(Now) & "," & mQuery.SelectInteger(query, 1) & "," & splitPrice & "," & mQuery.SelectDecimal(query, 3) & ",'" & mQuery.EscapeString(mQuery.SelectString(query, 4)) & "'," & mQuery.SelectInteger(query, 5) & ",'Y'," & mQuery.SelectInteger(query, 6) & "," & mQuery.SelectInteger(query, 7) & "," & mQuery.SelectInteger(query, 8) & "," & mQuery.SelectInteger(query, 9) & ",'N'," & uniqueID & ",CURRENT_TIMESTAMP," & mQuery.SelectInteger(query, 10) & ")"
            mQuery.NonQuery(query)
            query = "UPDATE pending_order SET price = " & splitPrice & ", oriPrice = " & origPrice & " WHERE unique_id = " & uniqueID
            mQuery.NonQuery(query)
        Next

        Dim mConn As SqlConnection
        Dim mConn02 As SqlConnection
        ' Options are handled only after all copies exist, because the copy step finds the split
        ' rows through oriUniqueID. For each option of the original, its price is divided by
        ' numItems on the original row, and an option row with that divided price is inserted for
        ' every pending_order row whose oriUniqueID is uniqueID.
        query = "SELECT optionID, price, option_name, modifier, qty_mod, id FROM pending_options WHERE unique_id = " & uniqueID
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            Dim mComm As SqlCommand = New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            While mReader.Read()
                ' For example, a 1.50 option over 3 pieces gives 0.50, written to the original and
                ' to each copy.
                Dim splitOptionPrice As Decimal = mReader.GetDecimal(1) / numItems
                query = "UPDATE pending_options SET price = " & splitOptionPrice & ", oriPrice = " & optionPrice & " WHERE unique_id = " & uniqueID & " AND optionID = " & mReader.GetValue(0)
                mQuery.NonQuery(query)
                ' A second connection is needed because mReader keeps mConn busy while the split
                ' rows are listed.
                Dim query02 As String = "SELECT unique_id FROM pending_order WHERE oriUniqueID = '" & uniqueID & "'"
                Try
                    mConn02 = New SqlConnection(mConnString)
                    mConn02.Open()
                    Dim mComm02 As SqlCommand = New SqlCommand(query02, mConn02)
                    Dim mReader02 As SqlDataReader
                    mReader02 = mComm02.ExecuteReader()
                    While mReader02.Read()
                        query = "INSERT INTO pending_options (unique_id, id, terminal, timestamp, optionID, price, option_name, modifier, qty_mod, oriUniqueID, datetime_inserted) VALUES (" & mReader02.GetValue(0) & "," & mReader.GetValue(5) & ",'" & mQuery.EscapeString(terminal) & "'," & Time.returnTimeStamp(Now) & "," & mReader.GetValue(0) & "," & splitOptionPrice & ",'" & mQuery.EscapeString(mReader.GetString(2)) & "','" & mQuery.EscapeString(mReader.GetString(3)) & "'," & mReader.GetValue(4) & "," & uniqueID & ",CURRENT_TIMESTAMP)"
                        mQuery.NonQuery(query)
                    End While
                    mReader02.Close()
                    mComm02.Dispose()
                    mConn02.Close()
                Catch ex As Exception
                    ErrorLog.AppEventLog(ex, query02)
                Finally
                    Call mConn02.Dispose()
                End Try
            End While
            mReader.Close()
            mComm.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, query)
            Call mConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a fee line with quantity 1, named by the type string. 'Takeout Fee' and 'Delivery Fee'
    ''' take their tax code from the takeoutFeeTax or deliveryFeeTax setting in settings_pos. Any
    ''' other type is stored with tax code 0. No itemID, seat, ticket or printers are written, so
    ''' those columns take whatever the table supplies.
    ''' </summary>
    Public Sub AddFee(ByVal orderID As Integer, ByVal price As Decimal, ByVal uniqueID As Integer, ByVal terminal As String, ByVal type As String)
        Dim feeTaxCodeID As Integer = 0
        If type = "Takeout Fee" Then
            feeTaxCodeID = mQuery.GetSetting("takeoutFeeTax", "settings_pos", False, "")
        ElseIf type = "Delivery Fee" Then
            feeTaxCodeID = mQuery.GetSetting("deliveryFeeTax", "settings_pos", False, "")
        End If
        Dim query As String = "INSERT INTO pending_order (unique_id, id, terminal, timestamp, price, quantity, item_name, taxcode, datetime_inserted) VALUES ('" & uniqueID & "','" & orderID & "','" & mQuery.EscapeString(terminal) & "'," & Time.returnTimeStamp(Now) & ",'" & price & "','1','" & mQuery.EscapeString(type) & "','" & feeTaxCodeID & "',CURRENT_TIMESTAMP)"
        mQuery.NonQuery(query)
    End Sub

    ''' <summary>
    ''' Inserts a free-form line with quantity 1 and the caller's name, price, printers, tax code
    ''' and ticket. itemID defaults to -1. AddRoundOffItem passes -10 and later finds its line by
    ''' that value.
    ''' </summary>
    Public Sub AddCustomItem(ByVal orderID As Integer, ByVal price As Decimal, ByVal uniqueID As Integer, ByVal terminal As String, ByVal type As String, ByVal printer1 As Integer, ByVal printer2 As Integer, ByVal printer3 As Integer, ByVal taxcode As Integer, ByVal ticket As Integer, Optional ByVal itemID As Integer = -1)
        Dim query As String = "INSERT INTO pending_order (unique_id, id, terminal, timestamp, price, quantity, item_name, itemID, printer1, printer2, taxcode, ticket, datetime_inserted, printer3) VALUES ('" & uniqueID & "','" & orderID & "','" & mQuery.EscapeString(terminal) & "'," & Time.returnTimeStamp(Now) & ",'" & price & "','1','" & mQuery.EscapeString(type) & "'," & itemID & ",'" & printer1 & "','" & printer2 & "','" & taxcode & "','" & ticket & "',CURRENT_TIMESTAMP,'" & printer3 & "')"
        mQuery.NonQuery(query)
    End Sub

    ''' <summary>
    ''' Moves the line to another seat. Its options are separate rows keyed by unique_id and need no
    ''' change.
    ''' </summary>
    Public Sub ChangeSeat(ByVal uniqueID As Integer, ByVal seat As Integer)
        Dim query As String = "UPDATE pending_order SET seat = '" & seat & "' WHERE unique_id = '" & uniqueID & "'"
        mQuery.NonQuery(query)
    End Sub

    ''' <summary>
    ''' Moves only the pending_order row. orders_tickets learns about a new ticket number, or about
    ''' a ticket left with no lines, only when UpdateTickets runs.
    ''' </summary>
    Public Sub ChangeTicket(ByVal uniqueID As Integer, ByVal ticket As Integer)
        Dim query As String = "UPDATE pending_order SET ticket = '" & ticket & "' WHERE unique_id = '" & uniqueID & "'"
        mQuery.NonQuery(query)
    End Sub

    ''' <summary>
    ''' Toggles or updates one option on a line. If the option is not yet on uniqueID, it is
    ''' inserted with the given modifier. If it is already there: a modifier other than '' or 'NO'
    ''' rewrites modifier, price, qty_mod and priority; 'NO' deletes the row when it already says
    ''' 'NO' and otherwise switches it to 'NO'; an empty modifier deletes it. Two calls with the
    ''' same option and an empty modifier therefore add it and then remove it.
    ''' </summary>
    Public Sub AddOptions(ByVal orderID As Integer, ByVal optionID As Integer, ByVal price As Decimal, ByVal uniqueID As Integer, ByVal modifier As String, ByVal pizzaModifier As String, ByVal terminal As String, Optional ByVal qtySet As Integer = 0)
        Dim query As String = "SELECT TOP 1 option_name, print_priority FROM menu_options WHERE option_id = '" & optionID & "'"
        Dim optionName As String = mQuery.SelectString(query, 0)
        Dim print_priority As Integer = mQuery.SelectInteger(query, 1)
        ' A non-empty modifier takes its print priority from menu_modifiers in place of the
        ' option's own print_priority.
        If modifier <> "" Then
            query = "SELECT print_priority FROM menu_modifiers WHERE modifier_abb = '" & mQuery.EscapeString(modifier) & "'"
            print_priority = mQuery.SelectInteger(query, 0)
        End If
        query = "SELECT optionID, modifier FROM pending_options WHERE unique_id = '" & uniqueID & "' AND optionID = '" & optionID & "'"
        Dim mConn As SqlConnection
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            Dim mComm As New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            If mReader.HasRows Then
                If modifier <> "NO" And modifier <> "" Then
                    query = "UPDATE pending_options SET modifier = '" & mQuery.EscapeString(modifier) & "', price = '" & price & "', qty_mod = '" & qtySet & "', print_priority = '" & print_priority & "' WHERE unique_id = '" & uniqueID & "' AND optionID = '" & optionID & "'"
                ElseIf modifier = "NO" Then
                    query = "SELECT modifier FROM pending_options WHERE unique_id = '" & uniqueID & "' AND optionID = '" & optionID & "'"
                    If mQuery.SelectString(query, 0) = "NO" Then
                        query = "DELETE FROM pending_options WHERE unique_id = '" & uniqueID & "' AND optionID = '" & optionID & "'"
                    Else
                        query = "UPDATE pending_options SET modifier = '" & mQuery.EscapeString(modifier) & "', price = '" & price & "', qty_mod = '" & qtySet & "', print_priority = '" & print_priority & "' WHERE unique_id = '" & uniqueID & "' AND optionID = '" & optionID & "'"
                    End If
                Else
                    query = "DELETE FROM pending_options WHERE unique_id = '" & uniqueID & "' AND optionID = '" & optionID & "'"
                End If
            Else
                query = "INSERT INTO pending_options (unique_id, id, terminal, timestamp, optionID, price, option_name, modifier, qty_mod, print_priority, datetime_inserted) VALUES('" & uniqueID & "','" & orderID & "','" & mQuery.EscapeString(terminal) & "'," & Time.returnTimeStamp(Now) & ",'" & optionID & "','" & price & "','" & mQuery.EscapeString(optionName) & "','" & mQuery.EscapeString(modifier) & "','" & qtySet & "','" & print_priority & "',CURRENT_TIMESTAMP)"
            End If
            ' The reader only decides which statement to run. The statement itself runs after this
            ' connection is closed, through mQuery below.
            mReader.Close()
            mComm.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlException
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
        ' If the lookup fails before a branch is chosen, query still holds the SELECT text, and
        ' running it through NonQuery changes no rows.
        mQuery.NonQuery(query)
        Dim printed As String
        query = "SELECT printed FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        printed = mQuery.SelectString(query, 0)
        ' Changing an option on a line whose printed flag is 'Y' switches it to 'E'. Lines with
        ' 'N' or 'E' are left alone. AddOptionsMultiple, AddIngredient and AddOptionTypes end with
        ' the same step.
        If printed = "Y" Then
            query = "UPDATE pending_order SET printed = 'E' WHERE unique_id = '" & uniqueID & "'"
            mQuery.NonQuery(query)
        End If
    End Sub

    ''' <summary>
    ''' Counts repeated calls instead of toggling. The row is keyed by option and modifier together,
    ''' so the same option with two different modifiers gives two separate rows. A repeat raises
    ''' qty_mod by one and sets price to the unit price times the new count. For example, a unit
    ''' price of 0.75 with qty_mod 2 becomes qty_mod 3 at 2.25. The first call inserts qty_mod 1 at
    ''' the unit price.
    ''' </summary>
    Public Sub AddOptionsMultiple(ByVal orderID As Integer, ByVal optionID As Integer, ByVal price As Decimal, ByVal uniqueID As Integer, ByVal modifier As String, ByVal pizzaModifier As String, ByVal terminal As String, Optional ByVal qtySet As Integer = 0)
        Dim query As String = "SELECT TOP 1 option_name FROM menu_options WHERE option_id = '" & optionID & "'"
        Dim optionName As String = mQuery.SelectString(query, 0)
        Dim print_priority As Integer
        If modifier <> "" Then
            query = "SELECT print_priority FROM menu_modifiers WHERE modifier_abb = '" & mQuery.EscapeString(modifier) & "'"
            print_priority = mQuery.SelectInteger(query, 0)
        Else
            ' With no modifier, the priority comes from the no_mod_print_priority setting rather
            ' than from the option's own print_priority, which this method does not read.
            print_priority = mQuery.GetSettingNum("no_mod_print_priority", "settings_pos")
        End If
        query = "SELECT qty_mod, price FROM pending_options WHERE optionID = " & optionID & " AND modifier = '" & mQuery.EscapeString(modifier) & "' AND unique_id = '" & uniqueID & "'"
        If mQuery.NumRows(query) > 0 Then
            ' Both the new count and the new price use the stored qty_mod plus one. The price is
            ' rebuilt from the passed unit price, not from the stored price.
            query = "UPDATE pending_options set qty_mod = '" & mQuery.SelectInteger(query, 0) + 1 & "', price = '" & price * (mQuery.SelectInteger(query, 0) + 1) & "' WHERE unique_id = '" & uniqueID & "' AND optionID = '" & optionID & "' AND modifier = '" & mQuery.EscapeString(modifier) & "'"
            mQuery.NonQuery(query)
        Else
            query = "INSERT INTO pending_options (unique_id, id, terminal, timestamp, optionID, price, option_name, modifier, qty_mod, print_priority, datetime_inserted) VALUES('" & uniqueID & "','" & orderID & "','" & mQuery.EscapeString(terminal) & "'," & Time.returnTimeStamp(Now) & ",'" & optionID & "','" & price & "','" & mQuery.EscapeString(optionName) & "','" & mQuery.EscapeString(modifier) & "','1','" & print_priority & "',CURRENT_TIMESTAMP)"
            mQuery.NonQuery(query)
        End If
        Dim printed As String
        query = "SELECT printed FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        printed = mQuery.SelectString(query, 0)
        If printed = "Y" Then
            query = "UPDATE pending_order SET printed = 'E' WHERE unique_id = '" & uniqueID & "'"
            mQuery.NonQuery(query)
        End If
    End Sub

    ''' <summary>
    ''' The prefix picks the ingredients table; the default gives [menu_ingredients]. Any ']' in the
    ''' prefix is doubled so it stays inside the bracketed table name. The line's printed flag then
    ''' moves from 'Y' to 'E'.
    ''' </summary>
    Public Sub AddIngredient(ByVal orderID As Integer, ByVal ingredientID As Integer, ByVal price As Decimal, ByVal uniqueID As Integer, ByVal modifier As String, ByVal terminal As String, ByVal pizzaModifier As String, Optional ByVal prefix As String = "menu_")
        Dim query As String = "SELECT TOP 1 ingredient_name FROM [" & prefix.Replace("]", "]]") & "ingredients] WHERE ingredient_id = '" & ingredientID & "'"
        Dim ingredientName As String = mQuery.SelectString(query, 0)
        Dim printed As String
        query = "SELECT printed FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        printed = mQuery.SelectString(query, 0)
        If printed = "Y" Then
            query = "UPDATE pending_order SET printed = 'E' WHERE unique_id = '" & uniqueID & "'"
            mQuery.NonQuery(query)
        End If
    End Sub

    ''' <summary>
    ''' Treats an option set as a single choice. If any option of the same set is already on
    ''' uniqueID, the first one found is overwritten with the new option's id, name, price, modifier
    ''' and priority. Otherwise a new row is inserted. For example, with 'Small' already on the
    ''' line, choosing 'Large' from the same set replaces it.
    ''' </summary>
    Public Sub AddOptionTypes(ByVal orderID As Integer, ByVal optionID As Integer, ByVal price As Decimal, ByVal uniqueID As Integer, ByVal terminal As String, ByVal modifier As String)
        Dim query As String = "SELECT TOP 1 option_name, optionset_id, print_priority FROM menu_options WHERE option_id = '" & optionID & "'"
        Dim resultID As Integer
        Dim optionName As String = mQuery.SelectString(query, 0)
        Dim optionsetID As Integer = mQuery.SelectInteger(query, 1)
        Dim print_priority As Integer = mQuery.SelectInteger(query, 2)
        If modifier <> "" Then
            query = "SELECT print_priority FROM menu_modifiers WHERE modifier_abb = '" & mQuery.EscapeString(modifier) & "'"
            print_priority = mQuery.SelectInteger(query, 0)
        End If
        ' The option set comes from the chosen option's own menu_options row, and the search
        ' covers every option in that set.
        query = "SELECT optionID FROM pending_options WHERE optionID IN (SELECT option_id FROM menu_options WHERE optionset_id = '" & optionsetID & "') AND unique_id = '" & uniqueID & "'"
        Dim mConn As SqlConnection
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            Dim mComm As New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            If mReader.HasRows Then
                mReader.Read()
                resultID = mReader.GetValue(0)
                query = "UPDATE pending_options SET optionID = '" & optionID & "', option_name = '" & mQuery.EscapeString(optionName) & "', price = '" & price & "', modifier = '" & mQuery.EscapeString(modifier) & "', print_priority = '" & print_priority & "' WHERE optionID = '" & resultID & "' AND unique_id = '" & uniqueID & "'"
                mQuery.NonQuery(query)
            Else
                query = "INSERT INTO pending_options (unique_id, id, terminal, timestamp, optionID, price, option_name, modifier, print_priority, datetime_inserted) VALUES ('" & uniqueID & "','" & orderID & "','" & mQuery.EscapeString(terminal) & "'," & Time.returnTimeStamp(Now) & ",'" & optionID & "','" & price & "','" & mQuery.EscapeString(optionName) & "','" & mQuery.EscapeString(modifier) & "','" & print_priority & "',CURRENT_TIMESTAMP)"
                mQuery.NonQuery(query)
            End If
            mReader.Close()
            mConn.Close()
            mComm.Dispose()
            mConn.Dispose()
        Catch ex As SqlException
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
        Dim printed As String
        query = "SELECT printed FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        printed = mQuery.SelectString(query, 0)
        If printed = "Y" Then
            query = "UPDATE pending_order SET printed = 'E' WHERE unique_id = '" & uniqueID & "'"
            mQuery.NonQuery(query)
        End If
    End Sub

    ''' <summary>
    ''' Deletes a line. A line with a non-zero special_id removes every pending_order row carrying
    ''' that special_id, and no option or comp rows are touched on that path. Otherwise the line's
    ''' options and comps are deleted along with it, and a line whose printed flag is 'Y' gives one
    ''' back to its stock counter.
    ''' </summary>
    Public Sub RemoveItem(ByVal uniqueID As Integer)
        Dim query As String
        Dim counterID As Integer
        query = "SELECT special_id, itemID, printed FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        If mQuery.SelectInteger(query, 0) <> 0 Then
            query = "DELETE FROM pending_order WHERE special_id = '" & mQuery.SelectInteger(query, 0) & "'"
            mQuery.NonQuery(query)
        Else
            ' The counter is restored only when printed is 'Y'. Lines with printed 'N' or 'E' are
            ' deleted without changing the counter.
            If mQuery.SelectString(query, 2) = "Y" Then
                query = "SELECT counter_id FROM menu_item2counter WHERE item_id = '" & mQuery.SelectInteger(query, 1) & "'"
                If mQuery.SelectInteger(query, 0) <> 0 Then
                    counterID = mQuery.SelectInteger(query, 0)
                    query = "UPDATE menu_counters SET quantity = quantity + 1 WHERE id = '" & counterID & "'"
                    mQuery.NonQuery(query)
                End If
            End If
            query = "DELETE FROM pending_order WHERE unique_id = '" & uniqueID & "'"
            mQuery.NonQuery(query)
            query = "DELETE FROM pending_options WHERE unique_id = '" & uniqueID & "'"
            mQuery.NonQuery(query)
            query = "DELETE FROM orders_comps WHERE unique_id = " & uniqueID
            mQuery.NonQuery(query)
        End If
    End Sub

    ''' <summary>
    ''' Adds each item of the special as its own line through AddItem, using the special's price and
    ''' quantity 1, and tags each line with special_id so RemoveItem can delete the group together.
    ''' uniqueID goes up by one per item, so the caller must leave a run of free consecutive ids.
    ''' For example, three items starting at 500 use 500, 501 and 502.
    ''' </summary>
    Public Sub AddSpecial(ByVal orderID As Integer, ByVal specialID As Integer, ByVal uniqueID As Integer, ByVal terminal As String, Optional ByVal prefix As String = "menu_")
        Dim query As String = "SELECT item_id, special_price FROM menu_specials_items WHERE special_id = '" & specialID & "'"
        Dim mConn As New SqlConnection(mConnString)
        Try
            mConn.Open()
            Dim mComm As New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            While mReader.Read()
                ' The special price goes in as the passed price with overridePrice False, so
                ' AddItem's automatic coupon pricing can still replace it. Seat and ticket take
                ' AddItem's defaults of 1.
                AddItem(orderID, mReader.GetValue(0), mReader.GetDecimal(1), 1, uniqueID, terminal)
                query = "UPDATE pending_order SET special_id = '" & specialID & "' WHERE unique_id = '" & uniqueID & "'"
                mQuery.NonQuery(query)
                ' The increment happens after tagging, so each tag lands on the row AddItem just
                ' wrote.
                uniqueID = uniqueID + 1
            End While
            mReader.Close()
            mConn.Close()
            mComm.Dispose()
            mConn.Dispose()
        Catch ex As SqlException
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Records the coupon against the order and ticket without checks of its own; CanUseCoupon
    ''' holds the rules. The amount column is not written here and is filled in later by
    ''' getDiscount.
    ''' </summary>
    Public Sub ApplyCoupon(ByVal couponID As Integer, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal userID As Integer, Optional ByVal managerID As Integer = 0)
        Dim date_redeemed As String = Format(Now, "yyyyMMddHHmmss")
        Dim query As String = "INSERT INTO orders_coupons (order_id, coupon_id, ticket_id, date, manager_id, employee_id, datetime_inserted) VALUES ('" & orderID & "','" & couponID & "','" & ticketID & "','" & date_redeemed & "','" & managerID & "','" & userID & "', CURRENT_TIMESTAMP)"
        mQuery.NonQuery(query)
    End Sub

    ''' <summary>
    ''' Returns an empty string when the coupon may go on the ticket, and otherwise a message for
    ''' the user. The checks run in this order: repeat use when multiple is 'N'; the other-specials
    ''' rules; today's hours; an immediate pass for vip 'P'; and last the purchase condition. The
    ''' 'I1' and 'A' branches write to the database, so even a check can change pending_order flags
    ''' and orders_coupons amounts.
    ''' </summary>
    Public Function CanUseCoupon(ByVal couponID, ByVal orderID, ByVal ticketID) As String
        Dim query As String
        Dim startTime As String = ""
        Dim endTime As String = ""
        Dim vip As String
        Dim typeVar As String = ""
        Dim cond As String = ""
        Dim numUses As Integer = 0
        Dim numUsed As Integer = 0
        query = "SELECT multiple FROM coupons_advanced WHERE coupon_id = " & couponID
        ' With multiple 'N', the same coupon already on this order and ticket rejects the new one.
        ' Any other value of multiple allows repeats.
        If mQuery.SelectString(query, 0) = "N" Then
            query = "SELECT coupon_id FROM orders_coupons WHERE order_id = '" & orderID & "' AND coupon_id = '" & couponID & "' AND ticket_id = '" & ticketID & "'"
            If mQuery.SelectInteger(query, 0) <> 0 Then
                Return "This coupon is already on this order!"
            End If
        End If
        ' The other_specials rule works both ways. Any coupon already on the ticket with
        ' other_specials 'N' blocks every new coupon. A new coupon with other_specials 'N' is
        ' blocked by any coupon already on the ticket.
        query = "SELECT coupon_id FROM orders_coupons WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticketID & "' AND coupon_id IN (SELECT coupon_id FROM coupons_advanced WHERE other_specials = 'N')"
        If mQuery.NumRows(query) <> 0 Then
            Return "A coupon that can not be used with other specials is already on this order."
        Else
            query = "SELECT other_specials FROM coupons_advanced WHERE coupon_id = " & couponID
            If mQuery.SelectString(query, 0) = "N" Then
                query = "SELECT coupon_id FROM orders_coupons WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticketID & "'"
                If mQuery.NumRows(query) <> 0 Then
                    Return "This coupon can not be used with other specials."
                End If
            End If
        End If
        ' Picks the coupon_hours column pair for today; for example, a Tuesday reads tues_start
        ' and tues_end. The column names come from this Select, not from input.
        Select Case Now.DayOfWeek
            Case DayOfWeek.Sunday
                startTime = "sun_start"
                endTime = "sun_end"
            Case DayOfWeek.Monday
                startTime = "mon_start"
                endTime = "mon_end"
            Case DayOfWeek.Tuesday
                startTime = "tues_start"
                endTime = "tues_end"
            Case DayOfWeek.Wednesday
                startTime = "wed_start"
                endTime = "wed_end"
            Case DayOfWeek.Thursday
                startTime = "thur_start"
                endTime = "thur_end"
            Case DayOfWeek.Friday
                startTime = "fri_start"
                endTime = "fri_end"
            Case DayOfWeek.Saturday
                startTime = "sat_start"
                endTime = "sat_end"
        End Select
        query = "SELECT " & startTime & "," & endTime & " FROM coupon_hours WHERE coupon_id = " & couponID
        Dim nowTime As String = Format(Now, "HHmm")
        ' Times are compared as strings against HHmm, and both bounds are exclusive. With stored
        ' values 1100 and 1400, a check at 1230 passes, while one at exactly 1100 or 1400 fails.
        ' Plain string ordering matches time order only when the stored values are four digits.
        If mQuery.SelectString(query, 0) < nowTime And nowTime < mQuery.SelectString(query, 1) Then
        Else
            Return "Coupon not currently avaible at this time."
        End If

        Dim couponType As String = ""
        Dim condVar As String = ""
        query = "SELECT type, type_variable, condition_coup, condition_variable, num_uses, num_used, vip FROM coupons_advanced WHERE coupon_id = '" & couponID & "'"
        Dim mConn As New SqlConnection(mConnString)
        Try
            mConn.Open()
            Dim mComm As New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            While mReader.Read()
                couponType = mReader.GetString(0)
                typeVar = mReader.GetString(1)
                cond = mReader.GetString(2)
                condVar = mReader.GetString(3)
                numUses = mReader.GetValue(4)
                numUsed = mReader.GetValue(5)
                vip = mReader.GetString(6)
            End While
            mReader.Close()
            mComm.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlException
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try

        ' Coupons with vip 'P' skip the purchase conditions. AddItem's automatic repricing
        ' considers only these coupons.
        If vip.Trim = "P" Then
            Return ""
        End If

        ' Trimming lets padded values such as 'A ' still match. 'A' is a minimum spend, 'I1' a
        ' minimum count of qualifying items, and 'IA' requires every listed item; any other value
        ' has no condition and passes.
        cond = cond.Trim
        Select Case cond
            Case "A"
                Dim pendingTable As DataTable
                Dim pendingOptionsTable As DataTable
                ' Case 'A' loads the open cart itself and compares the subtotal minus current
                ' discounts with condition_variable. For example, a 30.00 subtotal with 5.00
                ' already off meets a 25 minimum. The getDiscount call also rewrites the stored
                ' amounts of coupons already on the ticket.
                LoadCart(pendingTable, pendingOptionsTable, orderID)
                If (GetSubTotal(orderID, pendingTable, pendingOptionsTable, ticketID) - Me.getDiscount(orderID, ticketID)) >= condVar Then
                    Return ""
                Else
                    Return "Minimum purchase has not been reached."
                End If
            ' Case 'I1' counts the ticket's lines of qualifying items that are not yet coup_used
            ' or discounted, highest price first. It flags the first condition_amount of them
            ' coup_used = 'Y' so later coupons cannot count them again. For example,
            ' condition_amount 2 with three qualifying lines flags the two dearest and passes.
            Case "I1"
                query = "SELECT condition_amount FROM coupons_advanced WHERE coupon_id = '" & couponID & "'"
                Dim condAmount As Integer = mQuery.SelectInteger(query, 0)
                Dim countFound As Integer = 0
                query = "SELECT unique_id FROM pending_order WHERE id = " & orderID & " AND ticket = " & ticketID & " AND coup_used = 'N' AND discounted = 'N' AND itemID IN (SELECT item_id FROM coupons_condition_items WHERE coupon_id = '" & couponID & "') ORDER BY price DESC"
                Dim mConn02 As New SqlConnection(mConnString)
                Try
                    mConn02.Open()
                    Dim mComm02 As New SqlCommand(query, mConn02)
                    Dim mReader02 As SqlDataReader
                    mReader02 = mComm02.ExecuteReader
                    While mReader02.Read()
                        countFound = countFound + 1
                        If countFound <= condAmount Then
                            query = "UPDATE pending_order SET coup_used = 'Y' WHERE unique_id = " & mReader02.GetValue(0)
                            mQuery.NonQuery(query)
                        End If
                    End While
                    mReader02.Close()
                    mConn02.Close()
                    mComm02.Dispose()
                    mConn02.Dispose()
                Catch ex As SqlException
                    Call mConn02.Dispose()
                    ErrorLog.AppEventLog(ex, "")
                End Try
                If countFound >= condAmount Then
                    Return ""
                Else
                    Return "The minimum number of required items was not purchased!"
                End If
            Case "IA"
                ' Case 'IA' needs every item listed in coupons_condition_items on the ticket at
                ' least once. The first missing item ends the check with a message, and an empty
                ' list passes.
                query = "SELECT item_id FROM coupons_condition_items WHERE coupon_id = '" & couponID & "'"
                Dim mConn02 As New SqlConnection(mConnString)
                Try
                    mConn02.Open()
                    Dim mComm02 As New SqlCommand(query, mConn02)
                    Dim mReader02 As SqlDataReader
                    mReader02 = mComm02.ExecuteReader
                    While mReader02.Read()
                        query = "SELECT COUNT(*) AS count FROM pending_order WHERE itemID = '" & mReader02.GetValue(0) & "' AND ticket = '" & ticketID & "'"
                        If mQuery.SelectString(query, 0) = 0 Then
                            Return "All required items were not purchased!"
                        End If
                    End While
                    mReader02.Close()
                    mConn02.Close()
                    mComm02.Dispose()
                    mConn02.Dispose()
                Catch ex As SqlException
                    Call mConn02.Dispose()
                    ErrorLog.AppEventLog(ex, "")
                End Try
                Return ""
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Works out the ticket's total discount and writes each coupon's share into
    ''' orders_coupons.amount. It first clears every discounted flag on the ticket so 'F1' coupons
    ''' claim lines afresh. Then, for each coupon on the ticket, percentage kinds apply to the
    ''' discountable subtotal after the fixed kinds are taken off, and fixed kinds add their value.
    ''' Each coupon is capped by its maxvalue when that is non-zero. The sum is capped at the
    ''' discountable subtotal and cached in discountTotal.
    ''' </summary>
    Public Function getDiscount(ByVal orderid As Integer, ByVal ticketID As Integer) As Decimal
        Dim totalDiscount As Decimal = GetSubTotalDiscountable(orderid, ticketID)
        Dim couponTotal As Decimal = 0D
        Dim query As String
        query = "UPDATE pending_order SET discounted = 'N' WHERE id = " & orderid & " AND ticket = " & ticketID
        mQuery.NonQuery(query)
        query = "SELECT coupon_id, customer_id FROM orders_coupons WHERE order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
        Dim mConn As SqlConnection
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            Dim mComm As New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            While mReader.Read()
                Dim couponID As Integer = mReader.GetValue(0)
                ' A coupon_id of 0 stands for the customer's VIP card; its percent_off comes from
                ' customers_vip through the customer's vip_card_id. For example, a discountable
                ' 50.00 with 5.00 of fixed discounts at 10 percent gives 4.50. No maxvalue cap
                ' applies on this path.
                If couponID = 0 Then
                    query = "SELECT vip_card_id FROM customers WHERE customer_id = " & mReader.GetValue(1)
                    query = "SELECT percent_off FROM customers_vip WHERE vip_card_id = " & mQuery.SelectInteger(query, 0)
                    Dim discountHolder As Integer = mQuery.SelectInteger(query, 0)
                    Dim dollarValue As Decimal = (discountHolder / 100) * (totalDiscount - getDiscountNonPercentage(orderid, ticketID))
                    couponTotal = couponTotal + dollarValue
                    query = "UPDATE orders_coupons SET amount = '" & dollarValue & "' WHERE coupon_id = '0' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                    mQuery.NonQuery(query)
                Else
                    Dim couponType As String = ""
                    Dim couponTypeVar As String = ""
                    Dim maxValue As Decimal
                    Dim couponTypePer As Integer
                    query = "SELECT type, type_variable, maxvalue, type_per FROM coupons_advanced WHERE coupon_id = '" & mReader.GetValue(0) & "'"
                    couponType = mQuery.SelectString(query, 0).Trim
                    couponTypeVar = mQuery.SelectString(query, 1)
                    couponTypePer = mQuery.SelectInteger(query, 3)
                    maxValue = mQuery.SelectDecimal(query, 2)
                    Dim couponTotalHolder As Decimal = 0
                    ' Type 'P' is a percentage of what remains after the fixed discounts. For
                    ' example, 20 percent of (60.00 - 10.00) is 10.00, which a maxvalue of 8.00
                    ' would cut to 8.00. A maxvalue of 0 means no cap.
                    If couponType = "P" Then
                        couponTotalHolder = ((couponTypeVar / 100) * (totalDiscount - getDiscountNonPercentage(orderid, ticketID)))
                        If couponTotalHolder > maxValue And maxValue <> 0 Then couponTotalHolder = maxValue
                        couponTotal = couponTotal + couponTotalHolder
                        query = "UPDATE orders_coupons SET amount = '" & couponTotalHolder & "' WHERE coupon_id = '" & couponID & "' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                        mQuery.NonQuery(query)
                    ElseIf couponType = "A" Then
                        If couponTypeVar = "" Then couponTypeVar = 0
                        couponTotalHolder = CDec(couponTypeVar)
                        If couponTotalHolder > maxValue And maxValue <> 0 Then couponTotalHolder = maxValue
                        couponTotal = couponTotal + couponTotalHolder
                        query = "UPDATE orders_coupons SET amount = '" & couponTotalHolder & "' WHERE coupon_id = '" & mReader.GetValue(0) & "' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                        mQuery.NonQuery(query)
                    ElseIf couponType = "F1" Then
                        Dim priceHolder As Decimal = 0
                        query = "SELECT TOP 1 price, unique_id FROM pending_order WHERE itemID IN (SELECT item_id FROM coupons_receive_items WHERE coupon_id = '" & mReader.GetValue(0) & "') AND discounted = 'N' AND id = " & orderid & " AND ticket = " & ticketID & " ORDER BY price"
                        priceHolder = mQuery.SelectDecimal(query, 0)
                        query = "UPDATE pending_order SET discounted = 'Y' WHERE unique_id = " & mQuery.SelectInteger(query, 1)
                        mQuery.NonQuery(query)
                        priceHolder = priceHolder * (couponTypePer / 100)
                        couponTotalHolder = priceHolder
                        If couponTotalHolder > maxValue And maxValue <> 0 Then couponTotalHolder = maxValue
                        couponTotal = couponTotal + couponTotalHolder
                        query = "UPDATE orders_coupons SET amount = '" & couponTotalHolder & "' WHERE coupon_id = '" & mReader.GetValue(0) & "' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                        mQuery.NonQuery(query)
                    ElseIf couponType = "FA" Then
                        Dim tempTotal As Decimal = 0
                        query = "SELECT item_id FROM coupons_receive_items WHERE coupon_id = '" & mReader.GetValue(0) & "'"
                        Dim mConnitems As New SqlConnection(mConnString)
                        Try
                            mConnitems.Open()
                            Dim mCommitems As New SqlCommand(query, mConnitems)
                            Dim mReaderitems As SqlDataReader
                            mReaderitems = mCommitems.ExecuteReader()
                            While mReaderitems.Read()
                                query = "SELECT price, quantity FROM pending_order WHERE itemID = '" & mReaderitems.GetValue(0) & "' AND id = '" & orderid & "' AND ticket = '" & ticketID & "' ORDER BY price"
                                Dim mConnquant As New SqlConnection(mConnString)
                                Try
                                    mConnquant.Open()
                                    Dim mCommquant As New SqlCommand(query, mConnquant)
                                    Dim mReaderquant As SqlDataReader
                                    mReaderquant = mCommquant.ExecuteReader()
                                    While mReaderquant.Read
                                        tempTotal = tempTotal + (mReaderquant.GetValue(0) * mReaderquant.GetValue(1) * (couponTypePer / 100))
                                    End While
                                    mReaderquant.Close()
                                    mCommquant.Dispose()
                                    mConnquant.Close()
                                Catch ex As Exception
                                    ErrorLog.AppEventLog(ex, query)
                                Finally
                                    mConnquant.Dispose()
                                End Try
                            End While
                            mReaderitems.Close()
                            mConnitems.Close()
                            mCommitems.Dispose()
                            mConnitems.Dispose()
                        Catch ex As SqlException
                            mConnitems.Dispose()
                            mError = ex.Message
                        End Try
                        couponTotalHolder = tempTotal
                        If couponTotalHolder > maxValue And maxValue <> 0 Then couponTotalHolder = maxValue
                        couponTotal = couponTotal + couponTotalHolder
                        query = "UPDATE orders_coupons SET amount = '" & couponTotalHolder & "' WHERE coupon_id = '" & mReader.GetValue(0) & "' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                        mQuery.NonQuery(query)
                    End If
                End If
            End While
            mReader.Close()
            mConn.Close()
            mComm.Dispose()
            mConn.Dispose()
        Catch ex As SqlException
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
        ' The sum never exceeds the discountable subtotal. For example, 30.00 of coupons on a
        ' 25.00 discountable subtotal yields 25.00. The per-coupon amounts already written are not
        ' scaled down to match.
        If couponTotal > totalDiscount Then couponTotal = totalDiscount
        discountTotal = couponTotal
        Return discountTotal
    End Function

    ''' <summary>
    ''' Runs the same pass as getDiscount but counts only the 'A', 'F1' and 'FA' kinds. This gives
    ''' the fixed part of the discount that the percentage coupons in getDiscount are taken from. It
    ''' also clears and reclaims the discounted flags and rewrites the stored amounts of those
    ''' coupons, and its sum is capped at the discountable subtotal.
    ''' </summary>
    Public Function getDiscountNonPercentage(ByVal orderid As Integer, ByVal ticketID As Integer) As Decimal
        Dim totalDiscount As Decimal = GetSubTotalDiscountable(orderid, ticketID)
        Dim couponTotal As Decimal = 0D
        Dim query As String
        query = "UPDATE pending_order SET discounted = 'N' WHERE id = " & orderid & " AND ticket = " & ticketID
        mQuery.NonQuery(query)
        query = "SELECT coupon_id, customer_id FROM orders_coupons WHERE order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
        Dim mConn As SqlConnection
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            Dim mComm As New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            While mReader.Read()
                Dim couponType As String = ""
                Dim couponTypeVar As String = ""
                Dim maxValue As Decimal
                Dim couponTypePer As Integer
                query = "SELECT type, type_variable, maxvalue, type_per FROM coupons_advanced WHERE coupon_id = '" & mReader.GetValue(0) & "'"
                couponType = mQuery.SelectString(query, 0).Trim
                couponTypeVar = mQuery.SelectString(query, 1)
                couponTypePer = mQuery.SelectInteger(query, 3)
                maxValue = mQuery.SelectDecimal(query, 2)
                Dim couponTotalHolder As Decimal = 0
                If couponType = "A" Then
                    If couponTypeVar = "" Then couponTypeVar = 0
                    couponTotalHolder = CDec(couponTypeVar)
                    If couponTotalHolder > maxValue And maxValue <> 0 Then couponTotalHolder = maxValue
                    couponTotal = couponTotal + couponTotalHolder
                    query = "UPDATE orders_coupons SET amount = '" & couponTotalHolder & "' WHERE coupon_id = '" & mReader.GetValue(0) & "' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                    mQuery.NonQuery(query)
                ElseIf couponType = "F1" Then
                    Dim priceHolder As Decimal = 0
                    query = "SELECT TOP 1 price, unique_id FROM pending_order WHERE itemID IN (SELECT item_id FROM coupons_receive_items WHERE coupon_id = '" & mReader.GetValue(0) & "') AND discounted = 'N' AND id = " & orderid & " AND ticket = " & ticketID & " ORDER BY price"
                    priceHolder = mQuery.SelectDecimal(query, 0)
                    query = "UPDATE pending_order SET discounted = 'Y' WHERE unique_id = " & mQuery.SelectInteger(query, 1)
                    mQuery.NonQuery(query)
                    priceHolder = priceHolder * (couponTypePer / 100)
                    couponTotalHolder = priceHolder
                    If couponTotalHolder > maxValue And maxValue <> 0 Then couponTotalHolder = maxValue
                    couponTotal = couponTotal + couponTotalHolder
                    query = "UPDATE orders_coupons SET amount = '" & couponTotalHolder & "' WHERE coupon_id = '" & mReader.GetValue(0) & "' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                    mQuery.NonQuery(query)
                ElseIf couponType = "FA" Then
                    Dim tempTotal As Decimal = 0
                    query = "SELECT item_id FROM coupons_receive_items WHERE coupon_id = '" & mReader.GetValue(0) & "'"
                    Dim mConnitems As New SqlConnection(mConnString)
                    Try
                        mConnitems.Open()
                        Dim mCommitems As New SqlCommand(query, mConnitems)
                        Dim mReaderitems As SqlDataReader
                        mReaderitems = mCommitems.ExecuteReader()
                        While mReaderitems.Read()
                            query = "SELECT price, quantity FROM pending_order WHERE itemID = '" & mReaderitems.GetValue(0) & "' AND id = '" & orderid & "' AND ticket = '" & ticketID & "' ORDER BY price"
                            Dim mConnquant As New SqlConnection(mConnString)
                            Try
                                mConnquant.Open()
                                Dim mCommquant As New SqlCommand(query, mConnquant)
                                Dim mReaderquant As SqlDataReader
                                mReaderquant = mCommquant.ExecuteReader()
                                While mReaderquant.Read
                                    tempTotal = tempTotal + (mReaderquant.GetValue(0) * mReaderquant.GetValue(1) * (couponTypePer / 100))
                                End While
                                mReaderquant.Close()
                                mCommquant.Dispose()
                                mConnquant.Close()
                            Catch ex As Exception
                                ErrorLog.AppEventLog(ex, query)
                            Finally
                                mConnquant.Dispose()
                            End Try
                        End While
                        mReaderitems.Close()
                        mConnitems.Close()
                        mCommitems.Dispose()
                        mConnitems.Dispose()
                    Catch ex As SqlException
                        mConnitems.Dispose()
                        mError = ex.Message
                    End Try
                    couponTotalHolder = tempTotal
                    If couponTotalHolder > maxValue And maxValue <> 0 Then couponTotalHolder = maxValue
                    couponTotal = couponTotal + couponTotalHolder
                    query = "UPDATE orders_coupons SET amount = '" & couponTotalHolder & "' WHERE coupon_id = '" & mReader.GetValue(0) & "' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                    mQuery.NonQuery(query)
                End If
            End While
            mReader.Close()
            mConn.Close()
            mComm.Dispose()
            mConn.Dispose()
        Catch ex As SqlException
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
        If couponTotal > totalDiscount Then couponTotal = totalDiscount
        Return couponTotal
    End Function

    ''' <summary>
    ''' Sums only coupons whose coupons_advanced row has taxable 'N'. Unlike getDiscount,
    ''' percentages apply to the whole discountable subtotal, 'F1' also skips lines already flagged
    ''' coup_used, and the result is not capped. The tax methods use it only to test whether such a
    ''' discount exists at all.
    ''' </summary>
    Public Function getNonTaxableDiscount(ByVal orderid As Integer, ByVal ticketID As Integer) As Decimal
        Dim totalDiscount As Decimal = GetSubTotalDiscountable(orderid, ticketID)
        Dim couponTotal As Decimal = 0D
        Dim query As String
        query = "UPDATE pending_order SET discounted = 'N' WHERE id = " & orderid & " AND ticket = " & ticketID
        mQuery.NonQuery(query)
        query = "SELECT coupon_id, customer_id FROM orders_coupons WHERE order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "' AND coupon_id IN (SELECT coupon_id FROM coupons_advanced WHERE taxable = 'N')"
        Dim mConn As SqlConnection
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            Dim mComm As New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            While mReader.Read()
                If mReader.GetValue(0) = 0 Then
                    query = "SELECT vip_card_id FROM customers WHERE customer_id = " & mReader.GetValue(1)
                    query = "SELECT percent_off FROM customers_vip WHERE vip_card_id = " & mQuery.SelectInteger(query, 0)
                    Dim discountHolder As Integer = mQuery.SelectInteger(query, 0)
                    ' The VIP percentage here works on the full discountable subtotal. For
                    ' example, 10 percent of 50.00 gives 5.00, even when fixed discounts are also
                    ' present.
                    Dim dollarValue As Decimal = (discountHolder / 100) * totalDiscount
                    couponTotal = couponTotal + dollarValue
                    query = "UPDATE orders_coupons SET amount = '" & dollarValue & "' WHERE coupon_id = '0' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                    mQuery.NonQuery(query)
                Else
                    Dim couponType As String = ""
                    Dim couponTypeVar As String = ""
                    Dim maxValue As Decimal
                    Dim couponTypePer As Integer
                    query = "SELECT type, type_variable, maxvalue, type_per FROM coupons_advanced WHERE coupon_id = '" & mReader.GetValue(0) & "'"
                    couponType = mQuery.SelectString(query, 0).Trim
                    couponTypeVar = mQuery.SelectString(query, 1)
                    couponTypePer = mQuery.SelectInteger(query, 3)
                    maxValue = mQuery.SelectDecimal(query, 2)
                    Dim couponTotalHolder As Decimal = 0
                    If couponType = "P" Then
                        couponTotalHolder = ((couponTypeVar / 100) * totalDiscount)
                        If couponTotalHolder > maxValue And maxValue <> 0 Then couponTotalHolder = maxValue
                        couponTotal = couponTotal + couponTotalHolder
                        query = "UPDATE orders_coupons SET amount = '" & couponTotalHolder & "' WHERE coupon_id = '" & mReader.GetValue(0) & "' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                        mQuery.NonQuery(query)
                    ElseIf couponType = "A" Then
                        If couponTypeVar = "" Then couponTypeVar = 0
                        couponTotalHolder = CDec(couponTypeVar)
                        If couponTotalHolder > maxValue And maxValue <> 0 Then couponTotalHolder = maxValue
                        couponTotal = couponTotal + couponTotalHolder
                        query = "UPDATE orders_coupons SET amount = '" & couponTotalHolder & "' WHERE coupon_id = '" & mReader.GetValue(0) & "' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                        mQuery.NonQuery(query)
                    ElseIf couponType = "F1" Then
                        Dim priceHolder As Decimal = 0
                        ' This 'F1' lookup also skips lines that CanUseCoupon's 'I1' check has
                        ' flagged coup_used.
                        query = "SELECT TOP 1 price, unique_id FROM pending_order WHERE itemID IN (SELECT item_id FROM coupons_receive_items WHERE coupon_id = '" & mReader.GetValue(0) & "') AND coup_used = 'N' AND discounted = 'N' AND id = " & orderid & " AND ticket = " & ticketID & " ORDER BY price"
                        priceHolder = mQuery.SelectDecimal(query, 0)
                        query = "UPDATE pending_order SET discounted = 'Y' WHERE unique_id = " & mQuery.SelectInteger(query, 1)
                        mQuery.NonQuery(query)
                        priceHolder = priceHolder * (couponTypePer / 100)
                        couponTotalHolder = priceHolder
                        If couponTotalHolder > maxValue And maxValue <> 0 Then couponTotalHolder = maxValue
                        couponTotal = couponTotal + couponTotalHolder
                        query = "UPDATE orders_coupons SET amount = '" & couponTotalHolder & "' WHERE coupon_id = '" & mReader.GetValue(0) & "' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                        mQuery.NonQuery(query)
                    ElseIf couponType = "FA" Then
                        Dim tempTotal As Decimal = 0
                        query = "SELECT item_id FROM coupons_receive_items WHERE coupon_id = '" & mReader.GetValue(0) & "'"
                        Dim mConnitems As New SqlConnection(mConnString)
                        Try
                            mConnitems.Open()
                            Dim mCommitems As New SqlCommand(query, mConnitems)
                            Dim mReaderitems As SqlDataReader
                            mReaderitems = mCommitems.ExecuteReader()
                            While mReaderitems.Read()
                                query = "SELECT price, quantity FROM pending_order WHERE itemID = '" & mReaderitems.GetValue(0) & "' AND id = '" & orderid & "' AND ticket = '" & ticketID & "' ORDER BY price"
                                Dim mConnquant As New SqlConnection(mConnString)
                                Try
                                    mConnquant.Open()
                                    Dim mCommquant As New SqlCommand(query, mConnquant)
                                    Dim mReaderquant As SqlDataReader
                                    mReaderquant = mCommquant.ExecuteReader()
                                    While mReaderquant.Read
                                        tempTotal = tempTotal + (mReaderquant.GetValue(0) * mReaderquant.GetValue(1) * (couponTypePer / 100))
                                    End While
                                    mReaderquant.Close()
                                    mCommquant.Dispose()
                                    mConnquant.Close()
                                Catch ex As Exception
                                    ErrorLog.AppEventLog(ex, query)
                                Finally
                                    mConnquant.Dispose()
                                End Try
                            End While
                            mReaderitems.Close()
                            mConnitems.Close()
                            mCommitems.Dispose()
                            mConnitems.Dispose()
                        Catch ex As SqlException
                            mConnitems.Dispose()
                            mError = ex.Message
                        End Try
                        couponTotalHolder = tempTotal
                        If couponTotalHolder > maxValue And maxValue <> 0 Then couponTotalHolder = maxValue
                        couponTotal = couponTotal + couponTotalHolder
                        query = "UPDATE orders_coupons SET amount = '" & couponTotalHolder & "' WHERE coupon_id = '" & mReader.GetValue(0) & "' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                        mQuery.NonQuery(query)
                    End If
                End If
            End While
            mReader.Close()
            mConn.Close()
            mComm.Dispose()
            mConn.Dispose()
        Catch ex As SqlException
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
        Return couponTotal
    End Function

    ''' <summary>
    ''' Reduces a line and all its options by percentage and records the comp. For example, a 10.00
    ''' line with a 2.00 option at quantity 2, comped 50 percent, becomes 5.00 and 1.00. The
    ''' difference per unit is -6.00, and orders_comps gets -12.00.
    ''' </summary>
    Public Sub CompItem(ByVal uniqueID As Integer, ByVal percentage As Integer, ByVal managerID As Integer, ByVal userID As Integer, ByVal reason As String, ByVal table_id As Integer, ByVal reasonNotes As String)
        Dim query As String = "SELECT price, itemID, quantity FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        Dim timestamp As String = Format(Now, "yyyyMMddHHmmss")
        Dim itemQty As Decimal = mQuery.SelectDecimal(query, 2)
        Dim origPrice As Decimal = mQuery.SelectDecimal(query, 0)
        Dim itemID As Integer = mQuery.SelectInteger(query, 1)
        ' Percentage 100 gives a price of 0 and percentage 0 leaves the price unchanged. For any
        ' positive percentage the difference comes out negative.
        Dim newPrice As Decimal = (origPrice - (origPrice * (percentage / 100)))
        Dim priceDifference As Decimal = newPrice - origPrice
        Dim notifyObj As New Notifications(mConnString)
        ' The notification is sent before the options are read, so it carries only the main line's
        ' difference, -5.00 in the example above, not multiplied by quantity.
        notifyObj.SendNotification("comp", priceDifference, managerID, 0, 0D)
        query = "UPDATE pending_order SET price = '" & newPrice & "', isComped = 'Y' WHERE unique_id = '" & uniqueID & "'"
        mQuery.NonQuery(query)
        query = "SELECT price, optionID FROM pending_options WHERE unique_id = '" & uniqueID & "'"
        Dim mConn As SqlConnection
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            Dim mComm As New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            Do While mReader.Read()
                Dim origPriceOption As Decimal = mReader.GetDecimal(0)
                Dim newPriceOption As Decimal = (origPriceOption - (origPriceOption * (percentage / 100)))
                Dim priceDifferenceOption As Decimal = newPriceOption - origPriceOption
                priceDifference = priceDifference + priceDifferenceOption
                query = "UPDATE pending_options SET price = '" & newPriceOption & "' WHERE unique_id = '" & uniqueID & "' AND optionID = '" & mReader.GetValue(1) & "'"
                mQuery.NonQuery(query)
            Loop
            mReader.Close()
            mConn.Close()
            mComm.Dispose()
            mConn.Dispose()
        Catch ex As Exception
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
        ' The stored comp is quantity times the per-unit difference of the line and its options
        ' together, so it is negative for a real comp.
        query = "INSERT INTO orders_comps (manager_id, employee_id, comp, date, reason, unique_id, table_id, notes, datetime_inserted) VALUES ('" & managerID & "','" & userID & "','" & itemQty * priceDifference & "','" & timestamp & "','" & mQuery.EscapeString(reason) & "','" & uniqueID & "','" & table_id & "','" & mQuery.EscapeString(reasonNotes) & "', CURRENT_TIMESTAMP)"
        mQuery.NonQuery(query)
    End Sub

    ''' <summary>
    ''' An item with no timeset is always available. Otherwise today's start and end for the timeset
    ''' are compared with the current time, and both bounds are exclusive.
    ''' </summary>
    Public Function CheckItemTime(ByVal itemID) As Boolean
        Dim query As String = "SELECT timeset_id FROM menu_item2timeset WHERE item_id = '" & itemID & "'"
        If mQuery.SelectInteger(query, 0) <> 0 Then
            Dim timeset As Integer = mQuery.SelectString(query, 0)
            ' Weekday(Now) with the default first day counts Sunday as 1, so subtracting one maps
            ' Sunday to 0 through Saturday to 6.
            Select Case Weekday(Now) - 1
                Case 0
                    query = "SELECT sun_start_hour + sun_start_min AS start, sun_end_hour + sun_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                Case 1
                    query = "SELECT mon_start_hour + mon_start_min AS start, mon_end_hour + mon_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                Case 2
                    query = "SELECT tues_start_hour + tues_start_min AS start, tues_end_hour + tues_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                Case 3
                    query = "SELECT wed_start_hour + wed_start_min AS start, wed_end_hour + wed_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                Case 4
                    query = "SELECT thur_start_hour + thur_start_min AS start, thur_end_hour + thur_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                Case 5
                    query = "SELECT fri_start_hour + fri_start_min AS start, fri_end_hour + fri_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                Case 6
                    query = "SELECT sat_start_hour + sat_start_min AS start, sat_end_hour + sat_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
            End Select
            Dim startTime As Integer = mQuery.SelectInteger(query, 0)
            Dim endTime As Integer = mQuery.SelectInteger(query, 1)
            ' "Hmm" gives the hour without a leading zero followed by two-digit minutes. For
            ' example, 9:05 becomes 905 and 14:30 becomes 1430, which compare as plain integers.
            Dim myTime As Integer = Format(Now, "Hmm")
            If startTime < myTime And myTime < endTime Then
                Return True
            Else
                Return False
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' A menu with no timeset rows is available. Otherwise it is available when the current time
    ''' falls strictly inside any one of its timesets for today. Any exception, including a failed
    ''' conversion of the stored times, gives False.
    ''' </summary>
    Public Function CheckMenuTime(ByVal menuID) As Boolean
        Dim query As String = "SELECT timeset_id FROM menu_menu2timeset WHERE menu_id = '" & menuID & "'"
        Dim mConn As SqlConnection
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            Dim mComm As New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            ' Returns before reading, so menus with no timeset are never compared against the
            ' clock.
            If mReader.HasRows = False Then
                mConn.Close()
                mConn.Dispose()
                Return True
            End If
            While mReader.Read()
                Dim timeset As Integer = mReader.GetValue(0)
                Select Case Weekday(Now) - 1
                    Case 0
                        ' Each hour and minute is padded on the left with '0' up to a DATALENGTH
                        ' of 2, and the pieces are joined. For example, a one-byte hour '9' and
                        ' minute '5' become '0905', which is read as the integer 905 to match
                        ' Format(Now, "Hmm").
                        query = "SELECT REPLICATE('0', 2 - DATALENGTH(sun_start_hour)) + sun_start_hour + REPLICATE('0', 2 - DATALENGTH(sun_start_min)) + sun_start_min AS start, REPLICATE('0', 2 - DATALENGTH(sun_end_hour)) + sun_end_hour + REPLICATE('0', 2 - DATALENGTH(sun_end_min)) + sun_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                    Case 1
                        query = "SELECT REPLICATE('0', 2 - DATALENGTH(mon_start_hour)) + mon_start_hour + REPLICATE('0', 2 - DATALENGTH(mon_start_min)) + mon_start_min AS start, REPLICATE('0', 2 - DATALENGTH(mon_end_hour)) + mon_end_hour + REPLICATE('0', 2 - DATALENGTH(mon_end_min)) + mon_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                    Case 2
                        query = "SELECT REPLICATE('0', 2 - DATALENGTH(tues_start_hour)) + tues_start_hour + REPLICATE('0', 2 - DATALENGTH(tues_start_min)) + tues_start_min AS start, REPLICATE('0', 2 - DATALENGTH(tues_end_hour)) + tues_end_hour + REPLICATE('0', 2 - DATALENGTH(tues_end_min)) + tues_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                    Case 3
                        query = "SELECT REPLICATE('0', 2 - DATALENGTH(wed_start_hour)) + wed_start_hour + REPLICATE('0', 2 - DATALENGTH(wed_start_min)) + wed_start_min AS start, REPLICATE('0', 2 - DATALENGTH(wed_end_hour)) + wed_end_hour + REPLICATE('0', 2 - DATALENGTH(wed_end_min)) + wed_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                    Case 4
                        query = "SELECT REPLICATE('0', 2 - DATALENGTH(thur_start_hour)) + thur_start_hour + REPLICATE('0', 2 - DATALENGTH(thur_start_min)) + thur_start_min AS start, REPLICATE('0', 2 - DATALENGTH(thur_end_hour)) + thur_end_hour + REPLICATE('0', 2 - DATALENGTH(thur_end_min)) + thur_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                    Case 5
                        query = "SELECT REPLICATE('0', 2 - DATALENGTH(fri_start_hour)) + fri_start_hour + REPLICATE('0', 2 - DATALENGTH(fri_start_min)) + fri_start_min AS start, REPLICATE('0', 2 - DATALENGTH(fri_end_hour)) + fri_end_hour + REPLICATE('0', 2 - DATALENGTH(fri_end_min)) + fri_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                    Case 6
                        query = "SELECT REPLICATE('0', 2 - DATALENGTH(sat_start_hour)) + sat_start_hour + REPLICATE('0', 2 - DATALENGTH(sat_start_min)) + sat_start_min AS start, REPLICATE('0', 2 - DATALENGTH(sat_end_hour)) + sat_end_hour + REPLICATE('0', 2 - DATALENGTH(sat_end_min)) + sat_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                End Select
                Dim startTime As Integer = mQuery.SelectInteger(query, 0)
                Dim endTime As Integer = mQuery.SelectInteger(query, 1)
                Dim myTime As Integer = Format(Now, "Hmm")
                ' Returns on the first timeset that matches, leaving the rest unread.
                If startTime < myTime And myTime < endTime Then
                    mReader.Close()
                    mConn.Close()
                    Return True
                End If
            End While
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Applies the same rule as CheckMenuTime to a category's timesets in menu_category2timeset: no
    ''' rows means available, otherwise any matching timeset for today makes it available.
    ''' </summary>
    Public Function CheckCatTime(ByVal catID) As Boolean
        Dim query As String = "SELECT timeset_id FROM menu_category2timeset WHERE cat_id = '" & catID & "'"
        Dim mConn As SqlConnection
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            Dim mComm As New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            If mReader.HasRows = False Then
                mConn.Close()
                mConn.Dispose()
                Return True
            End If
            While mReader.Read()
                Dim timeset As Integer = mReader.GetValue(0)
                Select Case Weekday(Now) - 1
                    Case 0
                        query = "SELECT REPLICATE('0', 2 - DATALENGTH(sun_start_hour)) + sun_start_hour + REPLICATE('0', 2 - DATALENGTH(sun_start_min)) + sun_start_min AS start, REPLICATE('0', 2 - DATALENGTH(sun_end_hour)) + sun_end_hour + REPLICATE('0', 2 - DATALENGTH(sun_end_min)) + sun_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                    Case 1
                        query = "SELECT REPLICATE('0', 2 - DATALENGTH(mon_start_hour)) + mon_start_hour + REPLICATE('0', 2 - DATALENGTH(mon_start_min)) + mon_start_min AS start, REPLICATE('0', 2 - DATALENGTH(mon_end_hour)) + mon_end_hour + REPLICATE('0', 2 - DATALENGTH(mon_end_min)) + mon_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                    Case 2
                        query = "SELECT REPLICATE('0', 2 - DATALENGTH(tues_start_hour)) + tues_start_hour + REPLICATE('0', 2 - DATALENGTH(tues_start_min)) + tues_start_min AS start, REPLICATE('0', 2 - DATALENGTH(tues_end_hour)) + tues_end_hour + REPLICATE('0', 2 - DATALENGTH(tues_end_min)) + tues_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                    Case 3
                        query = "SELECT REPLICATE('0', 2 - DATALENGTH(wed_start_hour)) + wed_start_hour + REPLICATE('0', 2 - DATALENGTH(wed_start_min)) + wed_start_min AS start, REPLICATE('0', 2 - DATALENGTH(wed_end_hour)) + wed_end_hour + REPLICATE('0', 2 - DATALENGTH(wed_end_min)) + wed_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                    Case 4
                        query = "SELECT REPLICATE('0', 2 - DATALENGTH(thur_start_hour)) + thur_start_hour + REPLICATE('0', 2 - DATALENGTH(thur_start_min)) + thur_start_min AS start, REPLICATE('0', 2 - DATALENGTH(thur_end_hour)) + thur_end_hour + REPLICATE('0', 2 - DATALENGTH(thur_end_min)) + thur_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                    Case 5
                        query = "SELECT REPLICATE('0', 2 - DATALENGTH(fri_start_hour)) + fri_start_hour + REPLICATE('0', 2 - DATALENGTH(fri_start_min)) + fri_start_min AS start, REPLICATE('0', 2 - DATALENGTH(fri_end_hour)) + fri_end_hour + REPLICATE('0', 2 - DATALENGTH(fri_end_min)) + fri_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                    Case 6
                        query = "SELECT REPLICATE('0', 2 - DATALENGTH(sat_start_hour)) + sat_start_hour + REPLICATE('0', 2 - DATALENGTH(sat_start_min)) + sat_start_min AS start, REPLICATE('0', 2 - DATALENGTH(sat_end_hour)) + sat_end_hour + REPLICATE('0', 2 - DATALENGTH(sat_end_min)) + sat_end_min AS 'end' FROM menu_times WHERE timeset_id = '" & timeset & "'"
                End Select
                Dim startTime As Integer = mQuery.SelectInteger(query, 0)
                Dim endTime As Integer = mQuery.SelectInteger(query, 1)
                Dim myTime As Integer = Format(Now, "Hmm")
                If startTime < myTime And myTime < endTime Then
                    mReader.Close()
                    mConn.Close()
                    Return True
                End If
            End While
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Keeps one rounding line per ticket, with itemID -10, so the grand total lands on a multiple
    ''' of the round_off setting; a setting of 0 turns this off. The previous rounding amount is
    ''' taken off the total before the remainder is worked out. The line is then updated or created
    ''' with the difference, which always rounds up. For example, 12.37 with round_off 0.05 leaves a
    ''' remainder of 0.02, giving a 0.03 line and 12.40.
    ''' </summary>
    Public Sub AddRoundOffItem(ByVal orderID As Integer, ByVal cartItems As DataTable, ByVal cartOptions As DataTable, ByVal ticketID As Integer, ByVal newUnique As Integer, ByVal terminal As String)
        Dim roundOff As Decimal = mQuery.GetSettingNum("round_off", "settings_pos")
        If roundOff <> 0 Then
            Dim query As String = "SELECT unique_id, price FROM pending_order WHERE itemID = -10 AND id = " & orderID & " AND ticket = " & ticketID
            Dim currentOff As Decimal = mQuery.SelectDecimal(query, 1)
            Dim currentOffID As Integer = mQuery.SelectInteger(query, 0)
            Dim itemWasCreated As Boolean = False
            ' NumRows shows whether the rounding line exists. currentOff and currentOffID come
            ' from the same query and mean something only when it does.
            If mQuery.NumRows(query) <> 0 Then
                itemWasCreated = True
            End If

            Dim currentTotal As Decimal = Format("c", GetGrandTotal(orderID, cartItems, cartOptions, 0) - currentOff)
            ' Decimal Mod keeps the fraction; for example, 12.37 Mod 0.05 is 0.02 and 12.40 Mod
            ' 0.05 is 0.
            Dim remainder As Decimal = currentTotal Mod roundOff

            Dim offAmount As Decimal
            ' A total already on a multiple leaves offAmount at 0, so an existing rounding line is
            ' set to 0 rather than removed.
            If remainder <> 0 Then
                offAmount = roundOff - remainder
            End If

            If itemWasCreated Then
                query = "UPDATE pending_order SET price = " & offAmount & " WHERE unique_id = " & currentOffID
                mQuery.NonQuery(query)
            Else
                ' A new rounding line has no printers, goes on the given ticket, and takes the
                ' round_off_taxcode setting as its tax code.
                AddCustomItem(orderID, offAmount, newUnique, terminal, "Rounding", 0, 0, 0, mQuery.GetSettingNum("round_off_taxcode", "settings_pos"), ticketID, -10)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills both tables ByRef with every open (status 'O') line and option of the order across all
    ''' tickets, newest first. The total methods filter these tables by ticket themselves. The local
    ''' mQuery shadows the field and is built on Security.returnConnStr rather than on the
    ''' constructor's connection string.
    ''' </summary>
    Public Sub LoadCart(ByRef cartItems As DataTable, ByRef cartOptions As DataTable, ByVal orderID As Integer)
        Dim query As String
        Dim mQuery As New Query(Security.returnConnStr(""))
        query = "SELECT * FROM pending_order WHERE id = '" & orderID & "' AND status = 'O' ORDER BY timestamp DESC"
        cartItems = mQuery.SelectAll(query)
        query = "SELECT * FROM pending_options WHERE id = '" & orderID & "' AND status = 'O' ORDER BY timestamp DESC"
        cartOptions = mQuery.SelectAll(query)
    End Sub

    ''' <summary>
    ''' Adds up quantity times (price plus the sum of its options) over the order's open lines in
    ''' cartItems, limited to ticketID unless that is 0. It then takes out the tax contained in
    ''' reverse-taxed lines, so every line counts net of tax. For example, a 10.00 line with a 1.00
    ''' option at quantity 2 gives 22.00; if its tax code is reverse at 10 percent, 2.00 comes off
    ''' and 20.00 remains.
    ''' </summary>
    Public Function GetSubTotal(ByVal orderID As Integer, ByVal cartItems As DataTable, ByVal cartOptions As DataTable, Optional ByVal ticketID As Integer = 1, Optional ByVal scheduled As Boolean = False)
        Dim OrderPriceTotal As Decimal
        Dim origPriceOption As Decimal
        Dim priceTotal As Decimal
        Dim ticketWhere As String = ""
        Dim query As String
        query = "SELECT unique_id, taxcode FROM pending_order WHERE status = 'O' AND id = " & orderID & " AND itemID IN (SELECT item_id FROM menu_items WHERE taxable IN (SELECT taxcode_id FROM menu_taxcodes WHERE override = 'Y'))"
        ' The update goes to the database only. Every open line of the order takes the tax code
        ' read from the query, while rows already loaded in cartItems keep their old value until
        ' LoadCart runs again.
        If mQuery.NumRows(query) > 0 Then
            'The pos program is trying to always use the tax codes overriden in menu management. This loop
            'will help correct orders that were entered under the incorrect tax code.
            query = "UPDATE pending_order SET taxcode = " & mQuery.SelectInteger(query, 1) & " WHERE status = 'O' AND id = " & orderID
            mQuery.NonQuery(query)
        End If

        ' A ticketID of 0 adds no ticket filter, so every ticket of the order is counted.
        If ticketID <> 0 Then
            ticketWhere = " AND ticket = '" & ticketID & "'"
        End If
        Dim i As Integer = 0
        Dim j As Integer = 0

        Dim statusStr As String = " AND status = 'O' "
        ' scheduled drops the status filter, so lines of any status in cartItems count, although
        ' LoadCart itself loads only status 'O' rows.
        If scheduled Then
            statusStr = ""
        End If

        Dim orderRows() As DataRow = cartItems.Select("id = " & orderID & statusStr & ticketWhere)
        For Each mainOrder As DataRow In orderRows
            ' Compute returns DBNull when the line has no options, hence the check before the
            ' value is converted.
            If cartOptions.Compute("SUM(price)", "unique_id = " & mainOrder.Item("unique_id")) IsNot System.DBNull.Value Then
                origPriceOption = cartOptions.Compute("SUM(price)", "unique_id = " & mainOrder.Item("unique_id"))
            Else
                origPriceOption = 0
            End If
            priceTotal = mainOrder.Item("price") + origPriceOption
            OrderPriceTotal = OrderPriceTotal + (mainOrder.Item("quantity") * priceTotal)
        Next
        subTotal = OrderPriceTotal - GetReverseTaxTotal(orderID, cartItems, cartOptions, ticketID)
        Return subTotal
    End Function

    ''' <summary>
    ''' Reads the database rather than a DataTable. It sums quantity times (price plus option sum)
    ''' over open lines whose tax code is not reverse, and a ticketID of 0 takes every ticket.
    ''' </summary>
    Public Function GetSubTotalTaxable(ByVal orderID As Integer, Optional ByVal ticketID As Integer = 1)
        'This function serves several issues that were appearing. One is that I need to find a way to split up
        'the taxable total from the grand total for the awsome tips program. Two, in calculating the tips
        'I am going to need to remove coupons and discounts from the grand total. Discounts are done at the ticket
        'level so I decided rather than work this into this massive getsubtotal function, I would write a small
        'one to serve this purpose.
        Dim ticketWhere As String = ""
        If ticketID <> 0 Then
            ticketWhere = " AND ticket = '" & ticketID & "'"
        End If
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim OrderPriceTotal As Decimal
        Dim priceTotal As Decimal
        Dim query As String = "SELECT price, unique_id, quantity, special_id FROM pending_order WHERE taxcode IN (SELECT taxcode_id FROM menu_taxcodes WHERE reverse = 'N') AND id = '" & orderID & "' AND status = 'O'" & ticketWhere
        Dim mConn As SqlConnection
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            Dim mComm As New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            While mReader.Read()
                priceTotal = mReader.GetDecimal(0)
                query = "SELECT SUM(price) AS price FROM pending_options WHERE unique_id = '" & mReader.GetValue(1) & "'"
                priceTotal = priceTotal + mQuery.SelectDecimal(query, 0)
                OrderPriceTotal = OrderPriceTotal + (mReader.GetDecimal(2) * priceTotal)
            End While
            mReader.Close()
            mConn.Close()
            mComm.Dispose()
            mConn.Dispose()
        Catch ex As SqlException
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
        Return OrderPriceTotal
    End Function

    ''' <summary>
    ''' Gives the same sum as GetSubTotalTaxable over lines whose tax code is reverse, so the result
    ''' still includes the tax built into those prices.
    ''' </summary>
    Public Function GetSubTotalReverseTaxable(ByVal orderID As Integer, Optional ByVal ticketID As Integer = 1)
        'This function serves several issues that were appearing. One is that I need to find a way to split up
        'the taxable total from the grand total for the awsome tips program. Two, in calculating the tips
        'I am going to need to remove coupons and discounts from the grand total. Discounts are done at the ticket
        'level so I decided rather than work this into this massive getsubtotal function, I would write a small
        'one to serve this purpose.
        Dim ticketWhere As String = ""
        If ticketID <> 0 Then
            ticketWhere = " AND ticket = '" & ticketID & "'"
        End If
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim OrderPriceTotal As Decimal
        Dim priceTotal As Decimal
        Dim query As String = "SELECT price, unique_id, quantity, special_id FROM pending_order WHERE taxcode IN (SELECT taxcode_id FROM menu_taxcodes WHERE reverse = 'Y') AND id = '" & orderID & "' AND status = 'O'" & ticketWhere
        Dim mConn As SqlConnection
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            Dim mComm As New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            While mReader.Read()
                priceTotal = mReader.GetDecimal(0)
                query = "SELECT SUM(price) AS price FROM pending_options WHERE unique_id = '" & mReader.GetValue(1) & "'"
                priceTotal = priceTotal + mQuery.SelectDecimal(query, 0)
                OrderPriceTotal = OrderPriceTotal + (mReader.GetDecimal(2) * priceTotal)
            End While
            mReader.Close()
            mConn.Close()
            mComm.Dispose()
            mConn.Dispose()
        Catch ex As SqlException
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
        Return OrderPriceTotal
    End Function

    ''' <summary>
    ''' Gives the same sum over lines whose item is marked discountable, plus lines with itemID 0.
    ''' getDiscount, getDiscountNonPercentage and getNonTaxableDiscount all use it as the base for
    ''' percentages and as the cap.
    ''' </summary>
    Public Function GetSubTotalDiscountable(ByVal orderID As Integer, Optional ByVal ticketID As Integer = 1)
        'This function serves several issues that were appearing. One is that I need to find a way to split up
        'the taxable total from the grand total for the awsome tips program. Two, in calculating the tips
        'I am going to need to remove coupons and discounts from the grand total. Discounts are done at the ticket
        'level so I decided rather than work this into this massive getsubtotal function, I would write a small
        'one to serve this purpose.
        Dim ticketWhere As String = ""
        If ticketID <> 0 Then
            ticketWhere = " AND ticket = '" & ticketID & "'"
        End If
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim OrderPriceTotal As Decimal
        Dim priceTotal As Decimal
        Dim query As String = "SELECT price, unique_id, quantity, special_id FROM pending_order WHERE id = '" & orderID & "' AND (itemID IN (SELECT item_id FROM menu_items WHERE discountable = 'Y') OR itemID = 0) AND status = 'O'" & ticketWhere
        Dim mConn As SqlConnection
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            Dim mComm As New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            mReader = mComm.ExecuteReader()
            While mReader.Read()
                priceTotal = mReader.GetDecimal(0)
                query = "SELECT SUM(price) AS price FROM pending_options WHERE unique_id = '" & mReader.GetValue(1) & "'"
                priceTotal = priceTotal + mQuery.SelectDecimal(query, 0)
                OrderPriceTotal = OrderPriceTotal + (mReader.GetDecimal(2) * priceTotal)
            End While
            mReader.Close()
            mConn.Close()
            mComm.Dispose()
            mConn.Dispose()
        Catch ex As SqlException
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
        Return OrderPriceTotal
    End Function

    ''' <summary>
    ''' Works like GetSubTotal but leaves out lines with itemID 0, adds no status filter of its own
    ''' and does not update tax codes. The reverse tax is still taken from GetReverseTaxTotal for
    ''' the ticket. It also overwrites the subTotal field.
    ''' </summary>
    Public Function GetSubTotalNoFee(ByVal orderID As Integer, ByVal cartItems As DataTable, ByVal cartOptions As DataTable, Optional ByVal ticketID As Integer = 1)
        Dim OrderPriceTotal As Decimal
        Dim origPriceOption As Decimal
        Dim priceTotal As Decimal
        Dim ticketWhere As String = ""
        If ticketID <> 0 Then
            ticketWhere = " AND ticket = '" & ticketID & "'"
        End If
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim orderRows() As DataRow = cartItems.Select("id = " & orderID & ticketWhere & " AND itemID <> 0")
        For Each mainOrder As DataRow In orderRows
            If cartOptions.Compute("SUM(price)", "unique_id = " & mainOrder.Item("unique_id")) IsNot System.DBNull.Value Then
                origPriceOption = cartOptions.Compute("SUM(price)", "unique_id = " & mainOrder.Item("unique_id"))
            Else
                origPriceOption = 0
            End If
            priceTotal = mainOrder.Item("price") + origPriceOption
            OrderPriceTotal = OrderPriceTotal + (mainOrder.Item("quantity") * priceTotal)
        Next
        subTotal = OrderPriceTotal - GetReverseTaxTotal(orderID, cartItems, cartOptions, ticketID)
        Return subTotal
    End Function

    ''' <summary>
    ''' Computes forward tax on lines whose tax code is not reverse, scales it down when a
    ''' non-taxable discount exists, rounds up to the cent, and then adds the reverse tax already
    ''' inside other prices. For example, 20.00 taxed at 8 percent is 1.60; with a 5.00 discount on
    ''' a 25.00 subtotal the ratio 0.2 leaves 1.28. The result is also stored in taxTotal.
    ''' </summary>
    Public Function GetTaxTotal(ByVal orderID As Integer, ByVal cartItems As DataTable, ByVal cartOptions As DataTable, Optional ByVal ticketID As Integer = 1)
        Dim ticketWhere As String = ""
        Dim query As String
        query = "SELECT unique_id, taxcode FROM pending_order WHERE status = 'O' AND id = " & orderID & " AND itemID IN (SELECT item_id FROM menu_items WHERE taxable IN (SELECT taxcode_id FROM menu_taxcodes WHERE override = 'Y'))"
        If mQuery.NumRows(query) > 0 Then
            'The pos program is trying to always use the tax codes overriden in menu management. This loop
            'will help correct orders that were entered under the incorrect tax code.
            query = "UPDATE pending_order SET taxcode = " & mQuery.SelectInteger(query, 1) & " WHERE status = 'O' AND id = " & orderID
            mQuery.NonQuery(query)
        End If
        If ticketID <> 0 Then
            ticketWhere = " AND ticket = '" & ticketID & "'"
        End If
        Dim query_taxRate As String
        Dim taxCodeID As Integer
        Dim origPriceOption As Decimal
        Dim taxrate As Decimal
        Dim finaltaxTotal As Double
        Dim finaltaxTotaler As Double
        Dim discounter As Double
        Dim orderRows() As DataRow = cartItems.Select("id = '" & orderID & "' AND status = 'O' " & ticketWhere)
        For Each mainOrder As DataRow In orderRows
            If cartOptions.Compute("SUM(price)", "unique_id = " & mainOrder.Item("unique_id")) IsNot System.DBNull.Value Then
                origPriceOption = cartOptions.Compute("SUM(price)", "unique_id = " & mainOrder.Item("unique_id"))
            Else
                origPriceOption = 0
            End If
            taxCodeID = mainOrder.Item("taxcode")
            query_taxRate = "SELECT taxrate, reverse FROM menu_taxcodes WHERE taxcode_id = '" & taxCodeID & "'"
            ' Reverse codes are skipped here because their tax is added from GetReverseTaxTotal at
            ' the end.
            If mQuery.SelectString(query_taxRate, 1) = "N" Then
                taxrate = mQuery.SelectDecimal(query_taxRate, 0)
                finaltaxTotal += (((mainOrder.Item("price") + origPriceOption) * mainOrder.Item("quantity")) * (taxrate / 100))
            End If
        Next
        ' Each getDiscount call here clears and reclaims the discounted flags and rewrites the
        ' coupon amounts in orders_coupons.
        Dim discountTotal As Decimal = Me.getDiscount(orderID, ticketID)
        If Me.getNonTaxableDiscount(orderID, ticketID) > 0 Then
            discounter = Convert.ToDouble(Me.getDiscount(orderID, ticketID))

            finaltaxTotaler = Me.GetSubTotal(orderID, cartItems, cartOptions, ticketID, False)
            discounter = discounter / finaltaxTotaler
            ' A ratio above 1 means the discount exceeds the subtotal. The ratio is then set to 0,
            ' so the tax is left whole instead of going negative.
            If discounter > 1 Then discounter = 0
            finaltaxTotal = finaltaxTotal - ((finaltaxTotal) * (discounter))
        End If
        ' Rounds up, not to the nearest cent: 1.2345 becomes 1.24 because Ceiling(123.45) is 124.
        finaltaxTotal = Decimal.Divide(Math.Ceiling(CDec(finaltaxTotal) * 100), 100)
        finaltaxTotal = finaltaxTotal + Me.GetReverseTaxTotal(orderID, cartItems, cartOptions, ticketID)
        taxTotal = finaltaxTotal
        Return taxTotal
    End Function

    ''' <summary>
    ''' For reverse tax codes the price already includes tax, so tax = gross - gross / (1 +
    ''' rate/100). For example, a 10.80 line at 8 percent has a net of 10.00 and a tax of 0.80. The
    ''' per-line amounts are summed as Double and the total is rounded up to the cent.
    ''' </summary>
    Public Function GetReverseTaxTotal(ByVal orderID As Integer, ByVal cartItems As DataTable, ByVal cartOptions As DataTable, Optional ByVal ticketID As Integer = 1)
        Dim ticketWhere As String = ""
        If ticketID <> 0 Then
            ticketWhere = " AND ticket = '" & ticketID & "'"
        End If
        Dim query_taxRate As String
        Dim taxCodeID As Integer
        Dim origPriceOption As Decimal
        Dim taxrate As Decimal
        Dim reverseTotal As Decimal
        Dim grossPrice As Decimal
        Dim reverseTotaler As Double
        Dim orderRows() As DataRow = cartItems.Select("id = '" & orderID & "' AND status = 'O' " & ticketWhere)
        For Each mainOrder As DataRow In orderRows
            If cartOptions.Compute("SUM(price)", "unique_id = " & mainOrder.Item("unique_id")) IsNot System.DBNull.Value Then
                origPriceOption = cartOptions.Compute("SUM(price)", "unique_id = " & mainOrder.Item("unique_id"))
            Else
                origPriceOption = 0
            End If
            taxCodeID = mainOrder.Item("taxcode")
            query_taxRate = "SELECT taxrate, reverse FROM menu_taxcodes WHERE taxcode_id = '" & taxCodeID & "'"
            If mQuery.SelectString(query_taxRate, 1) = "Y" Then
                taxrate = mQuery.SelectDecimal(query_taxRate, 0)
                grossPrice = (mainOrder.Item("price") + origPriceOption) * mainOrder.Item("quantity")
                reverseTotal = grossPrice / ((taxrate / 100) + 1)
                reverseTotaler += Convert.ToDouble(grossPrice - reverseTotal)
            End If
        Next
        reverseTotaler = Decimal.Divide(Math.Ceiling(CDec(reverseTotaler) * 100), 100)
        Return reverseTotaler
    End Function

    ''' <summary>
    ''' Sums quantity times (price plus options) over the open lines of one ticket whose tax code
    ''' has ebt_taxfree 'Y', reading straight from the database. The result comes back as a Double.
    ''' </summary>
    Public Function GetEBTTotal(ByVal orderID As Integer, ByVal ticketID As Integer)
        Dim EBTtotal As Double
        Dim priceTotal As Decimal
        Dim OptionTotal As Decimal
        Dim mReader As SqlDataReader
        Dim mComm As SqlCommand
        Dim mConn As SqlConnection
        Dim query As String = "SELECT price, unique_id, quantity, itemID FROM pending_order WHERE id = '" & orderID & "' AND ticket = '" & ticketID & "' AND status = 'O' AND taxcode IN (SELECT taxcode_id FROM menu_taxcodes WHERE ebt_taxfree = 'Y')"
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mComm = New SqlCommand(query, mConn)
            mReader = mComm.ExecuteReader
            While mReader.Read
                priceTotal = mQuery.SelectDecimal(query, 0)
                query = "SELECT SUM(price) AS option_price FROM pending_options WHERE unique_id = '" & mReader.GetValue(1) & "'"
                OptionTotal = mQuery.SelectDecimal(query, 0)
                EBTtotal = EBTtotal + ((mReader.GetDecimal(0) + OptionTotal) * mReader.GetDecimal(2))
            End While
            mReader.Close()
            mComm.Dispose()
            mConn.Close()
            mComm.Dispose()
            mConn.Dispose()
        Catch ex As SqlException
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
        Return EBTtotal
    End Function

    ''' <summary>
    ''' Works out the tax on the ticket's ebt_taxfree lines, forward or reverse as each code's
    ''' reverse flag says. It rounds the total up to the cent and then scales it by the same
    ''' discount ratio as GetTaxTotal. For example, 10.00 of such lines at 6 percent gives 0.60.
    ''' </summary>
    Public Function GetEBTTaxTotal(ByVal orderID As Integer, ByVal cartItems As DataTable, ByVal cartOptions As DataTable, ByVal ticketID As Integer)
        Dim OptionTotal As Decimal
        Dim mReader As SqlDataReader
        Dim mComm As SqlCommand
        Dim mConn As SqlConnection
        Dim taxCodeID As Integer
        Dim taxrate As Decimal
        Dim grossPrice As Decimal
        Dim reverseTotal As Decimal
        Dim finaltaxTotal As Double
        Dim query As String = "SELECT price, unique_id, quantity, itemID, taxcode FROM pending_order WHERE id = '" & orderID & "' AND ticket = '" & ticketID & "' AND taxcode IN (SELECT taxcode_id FROM menu_taxcodes WHERE ebt_taxfree = 'Y')"
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mComm = New SqlCommand(query, mConn)
            mReader = mComm.ExecuteReader
            While mReader.Read
                taxCodeID = mReader.GetValue(4)
                query = "SELECT taxrate, reverse FROM menu_taxcodes WHERE taxcode_id = '" & taxCodeID & "'"
                If mQuery.SelectString(query, 1) = "N" Then
                    taxrate = mQuery.SelectDecimal(query, 0)
                    query = "SELECT SUM(price) AS option_price FROM pending_options WHERE unique_id = '" & mReader.GetValue(1) & "'"
                    OptionTotal = mQuery.SelectDecimal(query, 0)
                    finaltaxTotal += Convert.ToDouble(((mReader.GetDecimal(0) + OptionTotal) * mReader.GetDecimal(2)) * (taxrate / 100))
                Else
                    taxrate = mQuery.SelectDecimal(query, 0)
                    query = "SELECT SUM(price) AS option_price FROM pending_options WHERE unique_id = '" & mReader.GetValue(1) & "'"
                    OptionTotal = mQuery.SelectDecimal(query, 0)
                    grossPrice = (mReader.GetDecimal(0) + OptionTotal) * mReader.GetDecimal(2)
                    reverseTotal = grossPrice / ((taxrate / 100) + 1)
                    finaltaxTotal += Convert.ToDouble(grossPrice - reverseTotal)
                End If
            End While
            mReader.Close()
            mComm.Dispose()
            mConn.Close()
            mComm.Dispose()
            mConn.Dispose()
        Catch ex As SqlException
            Call mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
        ' Here rounding comes before the discount ratio, the opposite of GetTaxTotal's order, so
        ' the returned value can carry fractions of a cent.
        finaltaxTotal = Decimal.Divide(Math.Ceiling(CDec(finaltaxTotal) * 100), 100)
        Dim discounter As Double
        If Me.getNonTaxableDiscount(orderID, ticketID) > 0 Then
            discounter = Convert.ToDouble(Me.getDiscount(orderID, ticketID))
            Dim finaltaxTotaler As Double = Me.GetSubTotal(orderID, cartItems, cartOptions, ticketID, False)
            discounter = discounter / finaltaxTotaler
            If discounter > 1 Then discounter = 0
            finaltaxTotal = finaltaxTotal - ((finaltaxTotal) * (discounter))
        End If
        Return finaltaxTotal
    End Function

    ''' <summary>
    ''' Tax for a single tax code on one ticket, from cartItems, forward or reverse according to the
    ''' code's reverse flag. The total is rounded up before the discount ratio is applied. For
    ''' example, 0.85 with a ratio of 0.25 returns 0.6375.
    ''' </summary>
    Public Function GetTaxCodeTotal(ByVal orderID As Integer, ByVal cartItems As DataTable, ByVal cartOptions As DataTable, ByVal ticketID As Integer, ByVal taxcodeID As Integer)
        Dim taxCodeTotal As Double
        ' Unlike the other total methods, the ticket filter always applies, so a ticketID of 0
        ' matches only lines stored on ticket 0.
        Dim rows() As DataRow = cartItems.Select("id = " & orderID & " AND ticket = " & ticketID & " AND status = 'O' AND taxcode = " & taxcodeID)
        For Each R As DataRow In rows
            Dim origPriceOption As Decimal
            If cartOptions.Compute("SUM(price)", "unique_id = " & R.Item("unique_id")) IsNot System.DBNull.Value Then
                origPriceOption = cartOptions.Compute("SUM(price)", "unique_id = " & R.Item("unique_id"))
            Else
                origPriceOption = 0
            End If
            Dim rowTaxCodeID As Integer = taxcodeID
            Dim query_taxRate As String = "SELECT taxrate, reverse FROM menu_taxcodes WHERE taxcode_id = '" & rowTaxCodeID & "'"
            If mQuery.SelectString(query_taxRate, 1) = "N" Then
                Dim taxrate As Decimal = mQuery.SelectDecimal(query_taxRate, 0)
                taxCodeTotal += (((R.Item("price") + origPriceOption) * R.Item("quantity")) * (taxrate / 100))
            Else
                Dim taxrate As Decimal = mQuery.SelectDecimal(query_taxRate, 0)
                Dim grossPrice As Decimal = (R.Item("price") + origPriceOption) * R.Item("quantity")
                Dim reverseTotal As Decimal = grossPrice / ((taxrate / 100) + 1)
                taxCodeTotal += Convert.ToDouble(grossPrice - reverseTotal)
            End If
        Next
        ' Ceiling of the value times 100, divided by 100, rounds up to the cent; for example,
        ' 0.841 becomes 0.85.
        taxCodeTotal = Decimal.Divide(Math.Ceiling(CDec(taxCodeTotal) * 100), 100)
        If Me.getNonTaxableDiscount(orderID, ticketID) > 0 Then
            Dim discounter As Double = Convert.ToDouble(Me.getDiscount(orderID, ticketID))
            Dim finaltaxTotaler As Double = Me.GetSubTotal(orderID, cartItems, cartOptions, ticketID, False)
            discounter = discounter / finaltaxTotaler
            If discounter > 1 Then discounter = 0
            taxCodeTotal = taxCodeTotal - ((taxCodeTotal) * (discounter))
        End If
        Return taxCodeTotal
    End Function

    ''' <summary>
    ''' Brings orders_tickets in line with the tickets used in pending_order. Each ticket number
    ''' that has lines but no orders_tickets row gets a row, and rows for tickets with no lines left
    ''' are deleted. For example, with rows for tickets 1 and 2 and lines on tickets 1 and 3, ticket
    ''' 3 is added and ticket 2 removed. A new ticket takes gratuity and tax exemption when an
    ''' unpaid ticket of the order has grat_all or tax_exempt_all set to 'Y'.
    ''' </summary>
    Public Sub UpdateTickets(ByVal orderID As Integer)
        Dim query As String = "SELECT ticket FROM pending_order WHERE ticket NOT IN (SELECT ticket FROM orders_tickets WHERE order_id = " & orderID & ") AND id = " & orderID & " GROUP BY ticket"
        Dim mConn As SqlConnection
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            Dim mComm As New SqlCommand(query, mConn)
            Dim mReader As SqlDataReader
            Dim grat As String
            Dim tax_exempt As String
            mReader = mComm.ExecuteReader()
            While mReader.Read()
                query = "SELECT grat_all, tax_exempt_all FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
                grat = "N"
                tax_exempt = "N"
                If mQuery.SelectString(query, 0) = "Y" Then
                    grat = "Y"
                End If
                If mQuery.SelectString(query, 1) = "Y" Then
                    tax_exempt = "Y"
                    ' An all-ticket tax exemption is written again to every unpaid ticket of the
                    ' order, so they all carry the same flags as the new row.
                    query = "UPDATE orders_tickets SET tax_exempt = 'Y', tax_exempt_all = 'Y' WHERE paid = 'N' AND order_id = " & orderID
                    mQuery.NonQuery(query)
                End If
                query = "INSERT INTO orders_tickets (order_id, ticket, gratuity, grat_all, tax_exempt, tax_exempt_all) VALUES (" & orderID & "," & mReader.GetValue(0) & ",'" & grat & "','" & grat & "','" & tax_exempt & "','" & tax_exempt & "')"
                mQuery.NonQuery(query)
            End While
            mReader.Close()
            mComm.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, query)
            mConn.Dispose()
        End Try
        ' The cleanup runs even when the insert loop failed, because it sits outside the Try.
        query = "DELETE FROM orders_tickets WHERE order_id = " & orderID & " AND ticket NOT IN (SELECT ticket FROM pending_order WHERE id = " & orderID & ")"
        mQuery.NonQuery(query)
    End Sub

    ''' <summary>
    ''' Returns the subtotal plus tax minus the discount, with the discount first rounded through
    ''' currency formatting, and floors the result at 0. For example, 40.00 + 3.20 - 5.00 gives
    ''' 38.20, and a larger discount gives 0. It calls getDiscount, so coupon amounts are rewritten
    ''' as a side effect. The grandTotal field is set only by getTotals.
    ''' </summary>
    Public Function GetGrandTotal(ByVal orderID As Integer, ByVal cartItems As DataTable, ByVal cartOptions As DataTable, Optional ByVal ticketID As Integer = 1)
        Dim GrandTotal As Decimal
        GrandTotal = (Me.GetSubTotal(orderID, cartItems, cartOptions, ticketID) + Me.GetTaxTotal(orderID, cartItems, cartOptions, ticketID)) - CDec(Format(Me.getDiscount(orderID, ticketID), "c"))
        If GrandTotal < 0 Then GrandTotal = 0
        Return GrandTotal
    End Function

    ''' <summary>
    ''' Fills all five public totals for one ticket. grandTotal is built from the fields set just
    ''' before it rather than from GetGrandTotal, so its discount is not rounded through currency
    ''' formatting. GetGratuity runs its own subtotal, tax and discount passes, which set the same
    ''' fields to the same values again.
    ''' </summary>
    Public Sub getTotals(ByVal orderID As Integer, ByVal cartItems As DataTable, ByVal cartOptions As DataTable, Optional ByVal ticketID As Integer = 1)
        subTotal = Me.GetSubTotal(orderID, cartItems, cartOptions, ticketID)
        taxTotal = Me.GetTaxTotal(orderID, cartItems, cartOptions, ticketID)
        discountTotal = Me.getDiscount(orderID, ticketID)
        gratTotal = Me.GetGratuity(orderID, cartItems, cartOptions, ticketID)
        grandTotal = subTotal + taxTotal - discountTotal
        If grandTotal < 0 Then grandTotal = 0
    End Sub

    ''' <summary>
    ''' Gives the gratuity for a ticket. The base is the pre-discount total with tax when the
    ''' gratuityTax setting is 'Y', and the subtotal otherwise. The rate is the ticket's grat_amt as
    ''' a whole percent when open_grat is 'Y'; otherwise the gratuity_amt setting is multiplied in
    ''' as stored. For example, a base of 50.00 with grat_amt 18 gives 9.00.
    ''' </summary>
    Public Function GetGratuity(ByVal orderID As Integer, ByVal CartItems As DataTable, ByVal cartOptions As DataTable, ByVal ticketID As Integer)
        Dim Amount As Decimal
        Dim pGratPrice As Decimal
        Dim query As String = "SELECT gratuityTax FROM settings_pos"
        If mQuery.SelectString(query, 0) = "Y" Then
            ' Adding the discount back to the grand total gives subtotal plus tax before discount.
            ' For example, 38.20 + 5.00 = 43.20, except when the grand total was floored at 0.
            pGratPrice = Me.GetGrandTotal(orderID, CartItems, cartOptions, ticketID) + getDiscount(orderID, ticketID)
        Else
            pGratPrice = Me.GetSubTotal(orderID, CartItems, cartOptions, ticketID)
        End If

        Dim pPercent As Decimal
        If mQuery.GetSetting("open_grat", "settings_pos", False, "") = "Y" Then
            query = "SELECT grat_amt FROM orders_tickets WHERE order_id = " & orderID & " AND ticket = " & ticketID
            ' VB's / is floating division, so a grat_amt of 18 gives 0.18 rather than 0.
            pPercent = mQuery.SelectInteger(query, 0) / 100
        Else
            pPercent = mQuery.GetSettingNum("gratuity_amt", "settings_pos")
        End If
        Amount = pGratPrice * pPercent

        ' The {0:c} format rounds to the current culture's currency digits and CDec parses the
        ' text back, so the result is rounded to the cent under the same culture.
        Return CDec(String.Format("{0:c}", Amount))
    End Function
End Class
