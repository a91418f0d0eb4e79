' Manages an order's cart in the pending_order and pending_options tables. It adds, splits, comps,
' reseats and removes item lines and their options, adds fees, issues giftcards, and checks and
' prices coupons and menu time windows. It also computes subtotal, tax, discount, grand total and
' gratuity for one ticket of an order or for all its tickets. The methods build SQL text and run
' it either through the shared Query helper or through a connection, command and reader held in
' class fields, so the nested loops in AddItem, AddSpecial and getDiscount use local connections
' while a field reader is still streaming. The totals form a chain: GetGrandTotal combines
' GetSubTotal, GetTaxTotal and getDiscount, and GetTaxTotal calls getDiscount and GetSubTotal
' again, so each total recomputes coupon amounts and writes them back to orders_coupons. Database
' errors are caught per block, mostly logged through AppEventLog, and the method carries on with
' whatever values it had.
Imports MySql.Data.MySqlClient

Public Class Cart

    ''' <summary>
    ''' Query helper built from the same connection string; methods use it for one-shot reads by
    ''' column index and for writes, including while a reader held in mReader is still open.
    ''' </summary>
    Private mQuery As Query
    ''' <summary>
    ''' Command shared by every method that streams rows; each such method replaces it, so its value
    ''' means something only inside the method that last set it.
    ''' </summary>
    Private mCommand As MySqlCommand
    ''' <summary>
    ''' Reader shared the same way as mCommand; a method that calls another method of this class
    ''' while it streams must not rely on this field afterwards.
    ''' </summary>
    Private mReader As MySqlDataReader
    ''' <summary>
    ''' Holds the SQL text being built; most methods overwrite it many times, and AddOptions relies
    ''' on it keeping the statement chosen inside its Try block until that block ends.
    ''' </summary>
    Private mSQL As String
    Private mConnString As String
    ''' <summary>
    ''' Connection shared the same way; methods create a fresh one from mConnString before opening,
    ''' so the instance made in the constructor is replaced the first time such a method runs.
    ''' </summary>
    Private mConn As MySqlConnection
    ''' <summary>
    ''' Last error message, set only by the option-price lookup in AddItem and the free-item loop in
    ''' getDiscount; other failures go to AppEventLog or are not recorded here.
    ''' </summary>
    Private mError As String

    ''' <summary>
    ''' Declared without a type, so it returns Object; it stays Nothing until one of the two catch
    ''' blocks that set mError runs.
    ''' </summary>
    Public ReadOnly Property _Error()
        Get
            Return mError
        End Get
    End Property


    ''' <summary>
    ''' Stores the connection string for every later connection and builds the Query helper against
    ''' the same database; no connection is opened here.
    ''' </summary>
    Public Sub New(ByVal myConnString As String)
        mConnString = myConnString
        mConn = New MySqlConnection(mConnString)
        mQuery = New Query(mConnString)
    End Sub

    ''' <summary>
    ''' Adds or replaces one cart line keyed by uniqueID, then reconciles options already stored
    ''' under that key with the new item's option sets. Name, printers, tax code and print priority
    ''' come from the menu tables. taxcodeOvr replaces the menu tax code unless left at its default,
    ''' and a ticket of 0 becomes 1. The item's stock counter is decremented on every call,
    ''' including one that replaces an existing line.
    ''' </summary>
    Public Sub AddItem(ByVal orderID As Integer, ByVal itemID As Integer, ByVal price As Decimal, ByVal quantity As Double, ByVal uniqueID As Integer, ByVal terminal As String, Optional ByVal seat As Integer = 1, Optional ByVal ticket As Integer = 1, Optional ByVal isApp As String = "N", Optional ByVal userID As Integer = 0, Optional ByVal taxcodeOvr As Integer = 9999)
        'Check if the current number for that counter for that item is > 0
        'if so, update it
        If ticket = 0 Then
            ticket = 1
        End If
        ' Looks up the stock counter linked to the item; a result of 0 is treated as no counter,
        ' so only items listed in menu_item2counter consume a unit.
        mSQL = "SELECT counter_id FROM menu_item2counter WHERE item_id = '" & itemID & "'"
        If mQuery.SelectInteger(mSQL, 0) <> 0 Then
            ' The same query runs again to fetch the id, and one unit is taken: a counter at 10
            ' becomes 9.
            Dim counterID As Integer = mQuery.SelectInteger(mSQL, 0)
            mSQL = "UPDATE menu_counters SET quantity = quantity - 1 WHERE id = '" & counterID & "'"
            mQuery.NonQuery(mSQL)

        End If
        ' Print priority comes from the menu that contains the item, not from the item row itself.
        mSQL = "SELECT print_priority FROM menu_menus WHERE menu_id IN (SELECT menu_id FROM menu_items WHERE item_id = '" & itemID & "')"
        Dim printPriority As Integer = mQuery.SelectInteger(mSQL, 0)
        mSQL = "SELECT item_name, printer, printer2, taxable FROM menu_items WHERE item_id = '" & itemID & "'"
        Dim itemName As String = mQuery.EscapeString(mQuery.SelectString(mSQL, 0))
        Dim printer As Integer = mQuery.SelectInteger(mSQL, 1)
        Dim printer2 As Integer = mQuery.SelectInteger(mSQL, 2)
        ' Column 3 is taken as the line's tax code id.
        Dim taxcode As Integer = mQuery.SelectInteger(mSQL, 3)
        ' 9999 is the default that means no override; any other value, including 0, replaces the
        ' menu tax code.
        If taxcodeOvr <> 9999 Then
            taxcode = taxcodeOvr
        End If
        ' An existing row under uniqueID means the line is updated in place instead of inserted.
        mSQL = "SELECT itemID, printed FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        Try
            ' Each block makes a new connection; the one built in the constructor is not reused.
            mConn = New MySqlConnection(mConnString)
            mConn.Open()

            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            ' The update statement is rebuilt for each row read, and only the one built from the
            ' last row runs after the reader closes.
            If mReader.HasRows Then
                While mReader.Read()
                    ' A line still at printed 'N' keeps its flag; any other value is set to 'E',
                    ' the same flag the option methods set when a printed line changes.
                    If mReader.GetString(1) = "N" Then
                        mSQL = "UPDATE pending_order SET timestamp = UNIX_TIMESTAMP(), itemID = '" & itemID & "', price = '" & price & "', quantity = '" & quantity & "', item_name = '" & mQuery.EscapeString(itemName) & "', print_priority = '" & printPriority & "', seat = '" _
                            & seat & "', ticket = '" & ticket & "', printer1 = '" & printer & "', printer2 = '" & printer2 & "', taxcode = '" & taxcode & "', isApp = '" & mQuery.EscapeString(isApp) & "' WHERE unique_id = '" & uniqueID & "'"
                    Else
                        mSQL = "UPDATE pending_order SET timestamp = UNIX_TIMESTAMP(), itemID = '" & itemID & "', price = '" & price & "', quantity = '" & quantity & "', item_name = '" & mQuery.EscapeString(itemName) & "', printed = 'E', print_priority = '" & printPriority & "', seat = '" _
                                    & seat & "', ticket = '" & ticket & "', printer1 = '" & printer & "', printer2 = '" & printer2 & "', taxcode = '" & taxcode & "', isApp = '" & mQuery.EscapeString(isApp) & "' WHERE unique_id = '" & uniqueID & "'"
                    End If
                End While

            Else
                ' New line: the timestamp comes from the database clock via UNIX_TIMESTAMP(), and
                ' columns not listed, such as printed, take their column defaults.
                mSQL = "INSERT INTO pending_order (unique_id, id, terminal, timestamp, itemID, price, quantity, item_name, print_priority,seat, ticket, printer1, printer2, taxcode, isApp, user_id) VALUES('" & uniqueID & _
                "','" & orderID & "','" & mQuery.EscapeString(terminal) & "',UNIX_TIMESTAMP(),'" & itemID & "','" & price & "','" & quantity & "','" & mQuery.EscapeString(itemName) & "','" & printPriority & "','" & seat & "','" & ticket & "','" & printer & "','" & printer2 & "','" & _
                taxcode & "','" & mQuery.EscapeString(isApp) & "'," & userID & ")"
            End If
            ' The reader is closed before the write runs on the same connection, because a MySQL
            ' connection allows only one open reader at a time.
            mReader.Close()
            mCommand = New MySqlCommand(mSQL, mConn)
            mCommand.ExecuteNonQuery()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As MySqlException
            mConn.Dispose()
            Call AppEventLog(ex, "")
        End Try


        ' Second phase: each option already stored under uniqueID is matched by name against the
        ' new item's option sets, so an option survives an item change when the new item offers an
        ' option with the same name.
        mSQL = "SELECT option_name, optionID FROM pending_options WHERE unique_id = '" & uniqueID & "'"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()

            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            Dim addConn As MySqlConnection
            Dim addCommand As MySqlCommand
            Dim addReader As MySqlDataReader
            Dim optionsModID As Integer
            Dim optionsModPrice As Decimal
            While mReader.Read()
                ' A separate connection is needed because mConn is still streaming pending_options
                ' rows.
                addConn = New MySqlConnection(mConnString)
                ' LIKE is given the escaped name with no wildcards added; a match supplies the new
                ' item's option id and price for that name.
                mSQL = "SELECT option_id, option_price FROM menu_options WHERE option_name LIKE '" & mQuery.EscapeString(mReader.GetString(0)) & "' AND optionset_id IN (SELECT optionset_id FROM menu_item2optionset WHERE item_id = '" & itemID & "')"
                Try
                    addConn.Open()
                    addCommand = New MySqlCommand(mSQL, addConn)
                    addReader = addCommand.ExecuteReader()
                    If addReader.HasRows Then
                        ' If several options match, the values from the last row read are kept.
                        While addReader.Read()
                            optionsModID = CType(addReader.GetValue(0), Integer)
                            optionsModPrice = addReader.GetDecimal(1)
                        End While
                    Else
                        ' No match: both values are reset, which sends the option to deletion
                        ' below; the reset is needed because the variables keep their values
                        ' across loop passes.
                        optionsModID = 0
                        optionsModPrice = 0
                    End If

                    addReader.Close()
                    addCommand.Dispose()
                    addConn.Close()
                    addConn.Dispose()
                Catch ex As MySqlException
                    mError = ex.Message
                    mConn.Dispose()
                    Dim stackTrace As New StackTrace
                    Call AppEventLog(ex, "")
                End Try

                ' Unmatched options are deleted from the line and matched ones are re-pointed to
                ' the new option id and price; for example, a stored option with id 12 whose name
                ' exists as id 40 at 1.50 on the new item becomes id 40 at 1.50.
                If optionsModID = 0 Then
                    mSQL = "DELETE FROM pending_options WHERE optionID = '" & mReader.GetValue(1) & "' AND unique_id = '" & uniqueID & "'"
                Else
                    mSQL = "UPDATE pending_options SET optionID = '" & optionsModID & "', price = '" & optionsModPrice & "' WHERE unique_id = '" & uniqueID & "' AND optionID = '" & mReader.GetValue(1) & "'"
                End If
                mQuery.NonQuery(mSQL)
            End While
            mReader.Close()
            mConn.Close()
            mCommand.Dispose()
            mConn.Dispose()
        Catch ex As MySqlException
            mConn.Dispose()
            Call AppEventLog(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes a card's balance from scratch as the sum of its completed ('C') transactions,
    ''' floored at zero, and marks the card active. Open ('O') transactions are left out. Example:
    ''' completed amounts 50.00 and -60.00 sum to -10.00, so the balance is stored as 0.
    ''' </summary>
    Public Sub UpdateGiftcardBalance(ByVal giftcardID As Integer)
        Dim giftcardBalance As Decimal
        mSQL = "SELECT SUM(amount) FROM giftcards_trans WHERE status = 'C' AND giftcard_id = " & giftcardID
        giftcardBalance = mQuery.SelectDecimal(mSQL, 0)
        If giftcardBalance < 0 Then
            giftcardBalance = 0
        End If
        mSQL = "UPDATE giftcards SET balance = " & giftcardBalance & ", active = 'Y' WHERE giftcard_id = " & giftcardID
        mQuery.NonQuery(mSQL)
    End Sub


    ''' <summary>
    ''' Records a giftcard transaction and returns its id. A unique_id of 0 stores the amount as
    ''' completed ('C'), so it counts toward the balance at once. Any other unique_id stores it as
    ''' open ('O'), which UpdateGiftcardBalance ignores until the status becomes 'C'. There is no
    ''' declared return type, so callers receive an Object and convert it, as GiftcardNew does with
    ''' CInt.
    ''' </summary>
    Public Function GiftcardAdd(ByVal giftcardID As Integer, ByVal amount As Decimal, ByVal employeeID As Integer, ByVal managerID As Integer, ByVal unique_id As Integer)
        Dim newTransID As Integer
        Dim status As String = "O"
        If unique_id = 0 Then
            status = "C"
        End If
        ' The date is stored as quoted 14-digit local timestamp text built from Now.
        mSQL = "INSERT INTO giftcards_trans (giftcard_id, amount, date, employee_id, manager_id, status, unique_id) VALUES (" & giftcardID & "," & amount _
        & ",'" & Format(Now, "yyyyMMddHHmmss") & "'," & employeeID & "," & managerID & ",'" & status & "'," & unique_id & ")"
        mQuery.NonQuery(mSQL)

        ' The new id is taken as the highest trans_id for this card, which holds only if no other
        ' transaction for the card is inserted between the insert and this read.
        mSQL = "SELECT MAX(trans_id) FROM giftcards_trans WHERE giftcard_id = " & giftcardID
        newTransID = mQuery.SelectInteger(mSQL, 0)
        Call UpdateGiftcardBalance(giftcardID)

        Return newTransID

    End Function

    ''' <summary>
    ''' Creates a card with a zero balance, then loads its starting amount through GiftcardAdd so
    ''' the balance comes from transactions like any other. The card number is stored encrypted with
    ''' MySQL's AES_ENCRYPT, using a key from the application settings. Example: a new 25.00 card
    ''' with unique_id 0 gets a completed 25.00 transaction and a balance of 25.00. With a nonzero
    ''' unique_id the balance stays 0 until that transaction completes. Returns the transaction id,
    ''' not the card id.
    ''' </summary>
    Public Function GiftcardNew(ByVal giftcardNum As String, ByVal amount As Decimal, ByVal employeeID As Integer, ByVal managerID As Integer, ByVal customerID As Integer, ByVal unique_id As Integer)
        Dim giftcardID As Integer
        Dim transID As Integer

        ' date_activated is written as an unquoted 14-digit number, unlike the quoted date in
        ' GiftcardAdd.
        mSQL = "INSERT INTO giftcards (giftcard_num, starting_amount, date_activated, employee_id, customer_id, balance, manager_id) VALUES (AES_ENCRYPT('" & mQuery.EscapeString(giftcardNum) & "','" & My.Settings.aesKey & "')," & amount _
        & "," & Format(Now, "yyyyMMddHHmmss") & "," & employeeID & "," & customerID & ",0," & managerID & ")"
        mQuery.NonQuery(mSQL)
        ' The card id is read back as the highest giftcard_id, which holds only if no other card
        ' is created between the insert and this read.
        mSQL = "SELECT MAX(giftcard_id) FROM giftcards"
        giftcardID = mQuery.SelectInteger(mSQL, 0)
        transID = CInt(GiftcardAdd(giftcardID, amount, employeeID, managerID, unique_id))

        Return transID

    End Function

    ''' <summary>
    ''' Splits one cart line into numItems lines of equal price. The original keeps its uniqueID,
    ''' takes the divided price and records the full price in oriPrice. numItems - 1 copies are
    ''' inserted under new ids from Orders.GetUniqueID, each pointing back through oriUniqueID.
    ''' Options are split the same way. Example: a 12.00 line split 3 ways becomes three 4.00 lines.
    ''' numItems of 1 runs no loop and changes nothing, and 0 makes the Decimal division throw.
    ''' </summary>
    Public Sub SplitItem(ByVal uniqueID As Integer, ByVal numItems As Integer, ByVal terminal As String)
        mSQL = "SELECT id, itemID, price, quantity, item_name, ticket, seat, taxcode, printer1, printer2 FROM pending_order WHERE unique_id = " & uniqueID
        Dim origPrice As Decimal = mQuery.SelectDecimal(mSQL, 2)
        ' No rounding is applied here: 10.00 / 3 gives 3.3333... as the per-part price.
        Dim newPrice As Decimal = origPrice / numItems
        Dim ordersObj As New Orders(mConnString)
        Dim newUniqueID As Integer
        Dim quantity As Decimal = mQuery.SelectDecimal(mSQL, 3)
        Dim itemName As String = mQuery.SelectString(mSQL, 4)
        Dim ticket As Integer = mQuery.SelectInteger(mSQL, 5)
        Dim seat As Integer = mQuery.SelectInteger(mSQL, 6)
        Dim taxcode As Integer = mQuery.SelectInteger(mSQL, 7)
        Dim printer1 As Integer = mQuery.SelectInteger(mSQL, 8)
        Dim printer2 As Integer = mQuery.SelectInteger(mSQL, 9)
        Dim orderID As Integer = mQuery.SelectInteger(mSQL, 0)
        mSQL = "SELECT price FROM pending_options WHERE unique_id = " & uniqueID
        ' A single option price is read and divided; that one value is written below to every
        ' option of the line, with origOptionsPrice as their oriPrice.
        Dim optionPrice As Decimal = mQuery.SelectDecimal(mSQL, 0) / numItems
        Dim origOptionsPrice As Decimal = mQuery.SelectDecimal(mSQL, 0)
        For i = 1 To numItems - 1
            ' The original row is read again, column by column, for each copy.
            mSQL = "SELECT id, itemID, price, quantity, item_name, ticket, seat, taxcode, printer1, printer2 FROM pending_order WHERE unique_id = " & uniqueID

            ' Each copy gets a fresh unique id for this terminal.
            newUniqueID = ordersObj.GetUniqueID(terminal)
            ' Each copy takes the original's order id, item, quantity, name, ticket, seat, tax
            ' code and printers, with the divided price, printed 'Y', count_sales 'N' and
            ' oriUniqueID set to the source line.
            mSQL = "INSERT INTO pending_order (unique_id, id, terminal, timestamp, itemID, price, quantity, item_name, ticket, printed, seat, taxcode, printer1, printer2, count_sales, oriUniqueID) VALUES (" & newUniqueID & "," & mQuery.SelectInteger(mSQL, 0) & ",'" & mQuery.EscapeString(terminal) & "',UNIX_TIMESTAMP()," & _
            mQuery.SelectInteger(mSQL, 1) & "," & newPrice & "," & mQuery.SelectDecimal(mSQL, 3) & ",'" & mQuery.EscapeString(mQuery.SelectString(mSQL, 4)) & "'," & mQuery.SelectInteger(mSQL, 5) & ",'Y'," & mQuery.SelectInteger(mSQL, 6) & "," & _
            mQuery.SelectInteger(mSQL, 7) & "," & mQuery.SelectInteger(mSQL, 8) & "," & mQuery.SelectInteger(mSQL, 9) & ",'N'," & uniqueID & ")"
            mQuery.NonQuery(mSQL)
            ' This update repeats on every pass with the same values, so the original always ends
            ' at newPrice with oriPrice holding the full price.
            mSQL = "UPDATE pending_order SET price = " & newPrice & ", oriPrice = " & origPrice & " WHERE unique_id = " & uniqueID
            mQuery.NonQuery(mSQL)
            ' Options of the original line are streamed; each is set to the divided price and
            ' copied under the new unique id, keeping its option id, name, modifier and quantity.
            mSQL = "SELECT optionID, price, option_name, modifier, qty_mod, id FROM pending_options WHERE unique_id = " & uniqueID
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()
                While mReader.Read()
                    mSQL = "UPDATE pending_options SET price = " & optionPrice & ", oriPrice = " & origOptionsPrice & " WHERE unique_id = " & uniqueID & " AND optionID = " & mReader.GetValue(0)
                    mQuery.NonQuery(mSQL)
                    mSQL = "INSERT INTO pending_options (unique_id, id, terminal, timestamp, optionID, price, option_name, modifier, qty_mod, oriUniqueID) VALUES (" & newUniqueID & "," & mReader.GetValue(5) & ",'" & mQuery.EscapeString(terminal) & "',UNIX_TIMESTAMP()," & _
                    mReader.GetValue(0) & "," & optionPrice & ",'" & mQuery.EscapeString(mReader.GetString(2)) & "','" & mQuery.EscapeString(mReader.GetString(3)) & "'," & mReader.GetValue(4) & "," & uniqueID & ")"
                    mQuery.NonQuery(mSQL)
                End While
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ee As Exception
                Call AppEventLog(ee, mSQL)
                mConn.Dispose()
            End Try


        Next
    End Sub

    ''' <summary>
    ''' Adds a fee as a cart line with quantity 1 and the fee label as its item name; no itemID is
    ''' written. Only the labels 'Takeout Fee' and 'Delivery Fee' take a tax code from their
    ''' settings, and any other label is stored with tax code 0.
    ''' </summary>
    Public Sub AddFee(ByVal orderID As Integer, ByVal price As Decimal, ByVal uniqueID As Integer, ByVal terminal As String, ByVal type As String)
        Dim tax As Integer = 0
        If type = "Takeout Fee" Then
            ' The setting value is assigned to an Integer, so it has to hold a tax code id.
            tax = mQuery.GetSetting("takeoutFeeTax")
        ElseIf type = "Delivery Fee" Then
            tax = mQuery.GetSetting("deliveryFeeTax")
        End If
        mSQL = "INSERT INTO pending_order (unique_id, id, terminal, timestamp, price, quantity, item_name, taxcode) VALUES ('" & uniqueID & "','" & orderID & "','" & mQuery.EscapeString(terminal) & "',UNIX_TIMESTAMP(),'" & _
        price & "','1','" & mQuery.EscapeString(type) & "','" & tax & "')"
        mQuery.NonQuery(mSQL)

    End Sub

    ''' <summary>
    ''' Adds an open-priced line with quantity 1 and itemID -1, which GetSubTotalNoFee still counts
    ''' because its filter drops only itemID 0. Printers, tax code and ticket come from the caller
    ''' instead of the menu, and seat and print priority are left out of the insert.
    ''' </summary>
    Public Sub AddCustomItem(ByVal orderID As Integer, ByVal price As Decimal, ByVal uniqueID As Integer, ByVal terminal As String, ByVal type As String, printer1 As Integer, printer2 As Integer, taxcode As Integer, ticket As Integer)
        mSQL = "INSERT INTO pending_order (unique_id, id, terminal, timestamp, price, quantity, item_name, itemID, printer1, printer2, taxcode, ticket) VALUES ('" & uniqueID & "','" & orderID & "','" & mQuery.EscapeString(terminal) & "',UNIX_TIMESTAMP(),'" & _
        price & "','1','" & mQuery.EscapeString(type) & "','-1','" & printer1 & "','" & printer2 & "','" & taxcode & "','" & ticket & "')"
        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Moves the line under uniqueID to another seat; its options stay linked through the same
    ''' unique id.
    ''' </summary>
    Public Sub ChangeSeat(ByVal uniqueID As Integer, ByVal seat As Integer)
        mSQL = "UPDATE pending_order SET seat = '" & seat & "' WHERE unique_id = '" & uniqueID & "'"
        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Moves the line to another ticket number; per-ticket totals then count it under the new
    ''' ticket, and UpdateTickets adds that ticket to orders_tickets.
    ''' </summary>
    Public Sub ChangeTicket(ByVal uniqueID As Integer, ByVal ticket As Integer)
        mSQL = "UPDATE pending_order SET ticket = '" & ticket & "' WHERE unique_id = '" & uniqueID & "'"
        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Sets or toggles one option on a line, keyed by uniqueID and optionID. If the row exists, a
    ''' modifier other than 'NO' or empty overwrites it. 'NO' deletes the row when it already holds
    ''' 'NO', and otherwise sets it to 'NO'. An empty modifier deletes the row. If no row exists,
    ''' the option is inserted. Print priority comes from menu_modifiers for the modifier, or from
    ''' the no_mod_print_priority setting when there is none.
    ''' </summary>
    Public Sub AddOptions(ByVal orderID As Integer, ByVal optionID As Integer, ByVal price As Decimal, ByVal uniqueID As Integer, ByVal modifier As String, ByVal pizzaModifier As String, ByVal terminal As String, Optional ByVal qtySet As Integer = 0)
        mSQL = "SELECT option_name FROM menu_options WHERE option_id = '" & optionID & "' LIMIT 1"
        Dim optionName As String = mQuery.SelectString(mSQL, 0)
        Dim printPriority As Integer
        If modifier <> "" Then
            ' The modifier abbreviation selects its own print priority, so options print grouped
            ' by modifier.
            mSQL = "SELECT print_priority FROM menu_modifiers WHERE modifier_abb = '" & mQuery.EscapeString(modifier) & "'"
            printPriority = mQuery.SelectInteger(mSQL, 0)
        Else
            ' The numeric setting is converted to Integer with CInt.
            printPriority = CInt(mQuery.GetSettingNum("no_mod_print_priority"))
        End If
        ' Only whether a matching row exists is used from this reader; its values are not read.
        mSQL = "SELECT optionID, modifier FROM pending_options WHERE unique_id = '" & uniqueID & "' AND optionID = '" & optionID & "'"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            ' Leaves the statement to run in mSQL; nothing is executed inside this block.
            If mReader.HasRows Then
                'update this option
                If modifier <> "NO" And modifier <> "" Then
                    mSQL = "UPDATE pending_options SET modifier = '" & mQuery.EscapeString(modifier) & "', price = '" & price & "', qty_mod = '" & qtySet & "', print_priority = '" & printPriority & "' WHERE unique_id = '" & uniqueID & "' AND optionID = '" & optionID & "'"
                ElseIf modifier = "NO" Then
                    ' Re-reads the stored modifier so that choosing 'NO' twice removes the option:
                    ' the first choice stores 'NO' and the second deletes it.
                    mSQL = "SELECT modifier FROM pending_options WHERE unique_id = '" & uniqueID & "' AND optionID = '" & optionID & "'"
                    If mQuery.SelectString(mSQL, 0) = "NO" Then
                        mSQL = "DELETE FROM pending_options WHERE unique_id = '" & uniqueID & "' AND optionID = '" & optionID & "'"
                    Else
                        mSQL = "UPDATE pending_options SET modifier = '" & mQuery.EscapeString(modifier) & "', price = '" & price & "', qty_mod = '" & qtySet & "', print_priority = '" & printPriority & "' WHERE unique_id = '" & uniqueID & "' AND optionID = '" & optionID & "'"
                    End If

                Else
                    ' An empty modifier on an existing option removes it, so choosing a plain
                    ' option again toggles it off.
                    mSQL = "DELETE FROM pending_options WHERE unique_id = '" & uniqueID & "' AND optionID = '" & optionID & "'"
                End If
            Else
                'add this option
                mSQL = "INSERT INTO pending_options (unique_id, id, terminal, timestamp, optionID, price, option_name, modifier, qty_mod, print_priority) VALUES('" & uniqueID & _
                "','" & orderID & "','" & mQuery.EscapeString(terminal) & "',UNIX_TIMESTAMP(),'" & optionID & "','" & price & "','" & mQuery.EscapeString(optionName) & "','" & mQuery.EscapeString(modifier) & "','" & qtySet & "','" & printPriority & "')"
            End If
            ' The connection is released before the chosen statement runs through the Query helper
            ' below.
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

        Catch ex As MySqlException
            mConn.Dispose()
            Call AppEventLog(ex, "")
        End Try
        ' Runs whichever statement the branches above left in mSQL.
        mQuery.NonQuery(mSQL)

        Dim printed As String
        ' A line already printed ('Y') is marked 'E' after its options change; lines at any other
        ' value are left alone.
        mSQL = "SELECT printed FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        printed = mQuery.SelectString(mSQL, 0)
        If printed = "Y" Then
            mSQL = "UPDATE pending_order SET printed = 'E' WHERE unique_id = '" & uniqueID & "'"
            mQuery.NonQuery(mSQL)
        End If

    End Sub

    ''' <summary>
    ''' Adds one more unit of an option to a line, matched by option and modifier, so one option can
    ''' appear in several rows with different modifiers. Example: a row at qty_mod 2 with a 0.50
    ''' unit price becomes qty_mod 3 and price 1.50, because the stored price is recomputed as unit
    ''' price times the new count. A first choice inserts qty_mod 1 at the unit price.
    ''' </summary>
    Public Sub AddOptionsMultiple(ByVal orderID As Integer, ByVal optionID As Integer, ByVal price As Decimal, ByVal uniqueID As Integer, ByVal modifier As String, ByVal pizzaModifier As String, ByVal terminal As String, Optional ByVal qtySet As Integer = 0)
        mSQL = "SELECT option_name FROM menu_options WHERE option_id = '" & optionID & "' LIMIT 1"
        Dim optionName As String = mQuery.SelectString(mSQL, 0)
        Dim printPriority As Integer
        If modifier <> "" Then
            mSQL = "SELECT print_priority FROM menu_modifiers WHERE modifier_abb = '" & mQuery.EscapeString(modifier) & "'"
            printPriority = mQuery.SelectInteger(mSQL, 0)
        Else
            printPriority = CInt(mQuery.GetSettingNum("no_mod_print_priority"))
        End If
        mSQL = "SELECT qty_mod, price FROM pending_options WHERE optionID = " & optionID & " AND modifier = '" & mQuery.EscapeString(modifier) & "' AND unique_id = '" & uniqueID & "'"
        ' NumRows decides between incrementing the matching row and inserting a new one.
        If mQuery.NumRows(mSQL) > 0 Then
            ' The current count is read twice from the same query, once for the new qty_mod and
            ' once for the price.
            mSQL = "UPDATE pending_options set qty_mod = '" & mQuery.SelectInteger(mSQL, 0) + 1 & "', price = '" & price * (mQuery.SelectInteger(mSQL, 0) + 1) & "' WHERE unique_id = '" & uniqueID _
            & "' AND optionID = '" & optionID & "' AND modifier = '" & mQuery.EscapeString(modifier) & "'"
            mQuery.NonQuery(mSQL)
        Else
            mSQL = "INSERT INTO pending_options (unique_id, id, terminal, timestamp, optionID, price, option_name, modifier, qty_mod, print_priority) VALUES('" & uniqueID & _
                        "','" & orderID & "','" & mQuery.EscapeString(terminal) & "',UNIX_TIMESTAMP(),'" & optionID & "','" & price & "','" & mQuery.EscapeString(optionName) & "','" & mQuery.EscapeString(modifier) & "','1','" & printPriority & "')"
            mQuery.NonQuery(mSQL)
        End If


        Dim printed As String
        mSQL = "SELECT printed FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        printed = mQuery.SelectString(mSQL, 0)
        ' Same printed 'Y' to 'E' rule as AddOptions.
        If printed = "Y" Then
            mSQL = "UPDATE pending_order SET printed = 'E' WHERE unique_id = '" & uniqueID & "'"
            mQuery.NonQuery(mSQL)
        End If

    End Sub


    ''' <summary>
    ''' Reads the ingredient name from the table named by prefix followed by 'ingredients', then
    ''' applies the printed 'Y' to 'E' rule used by the option methods.
    ''' </summary>
    Public Sub AddIngredient(ByVal orderID As Integer, ByVal ingredientID As Integer, ByVal price As Decimal, ByVal uniqueID As Integer, ByVal modifier As String, ByVal terminal As String, ByVal pizzaModifier As String, Optional ByVal prefix As String = "menu_")
        mSQL = "SELECT ingredient_name FROM " & prefix & "ingredients WHERE ingredient_id = '" & ingredientID & "' LIMIT 1"
        Dim ingredientName As String = mQuery.SelectString(mSQL, 0)
        Dim printed As String
        mSQL = "SELECT printed FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        printed = mQuery.SelectString(mSQL, 0)
        If printed = "Y" Then
            mSQL = "UPDATE pending_order SET printed = 'E' WHERE unique_id = '" & uniqueID & "'"
            mQuery.NonQuery(mSQL)
        End If
    End Sub

    ''' <summary>
    ''' Treats the options of one option set as a single choice on a line. Picking an option
    ''' rewrites a row from the same set that is already on the line; otherwise the option is
    ''' inserted. Example: if the line holds option 7 of set 3 and option 9 of set 3 is picked, the
    ''' row for 7 becomes 9 with the new name, price, modifier and priority.
    ''' </summary>
    Public Sub AddOptionTypes(ByVal orderID As Integer, ByVal optionID As Integer, ByVal price As Decimal, ByVal uniqueID As Integer, ByVal terminal As String, ByVal modifier As String)
        mSQL = "SELECT option_name, optionset_id FROM menu_options WHERE option_id = '" & optionID & "' LIMIT 1"
        Dim optionName As String = mQuery.SelectString(mSQL, 0)
        Dim optionsetID As Integer = mQuery.SelectInteger(mSQL, 1)
        Dim printPriority As Integer
        If modifier <> "" Then
            mSQL = "SELECT print_priority FROM menu_modifiers WHERE modifier_abb = '" & mQuery.EscapeString(modifier) & "'"
            printPriority = mQuery.SelectInteger(mSQL, 0)
        Else
            printPriority = CInt(mQuery.GetSettingNum("no_mod_print_priority"))
        End If
        Dim resultID As Integer

        ' Finds options already on this line that belong to the chosen option's set.
        mSQL = "SELECT optionID FROM pending_options WHERE optionID IN (SELECT option_id FROM menu_options WHERE optionset_id = '" & optionsetID & "') AND unique_id = '" & uniqueID & "'"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            If mReader.HasRows Then
                ' Only the first matching row is read and replaced.
                mReader.Read()
                resultID = CType(mReader.GetValue(0), Integer)

                mSQL = "UPDATE pending_options SET optionID = '" & optionID & "', option_name = '" & mQuery.EscapeString(optionName) & "', price = '" & price & "', modifier = '" & mQuery.EscapeString(modifier) & "', print_priority = '" & printPriority & "' WHERE optionID = '" & resultID & "' AND unique_id = '" & uniqueID & "'"
                mQuery.NonQuery(mSQL)

            Else
                ' No option of this set yet, so a new row is inserted; qty_mod is not set here.
                mSQL = "INSERT INTO pending_options (unique_id, id, terminal, timestamp, optionID, price, option_name, modifier, print_priority) VALUES ('" & uniqueID & "','" & orderID & "','" & mQuery.EscapeString(terminal) & _
                    "',UNIX_TIMESTAMP(),'" & optionID & "','" & price & "','" & mQuery.EscapeString(optionName) & "','" & mQuery.EscapeString(modifier) & "','" & printPriority & "')"
                mQuery.NonQuery(mSQL)
            End If
            mReader.Close()
            mConn.Close()
            mCommand.Dispose()
            mConn.Dispose()
        Catch ex As MySqlException
            mConn.Dispose()
            Call AppEventLog(ex, "")
        End Try


        Dim printed As String
        mSQL = "SELECT printed FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        printed = mQuery.SelectString(mSQL, 0)
        If printed = "Y" Then
            mSQL = "UPDATE pending_order SET printed = 'E' WHERE unique_id = '" & uniqueID & "'"
            mQuery.NonQuery(mSQL)
        End If
    End Sub

    ''' <summary>
    ''' Removes a line. If the line has a special_id, every pending_order row with that special_id
    ''' is deleted and nothing else. Otherwise, a printed line linked to a stock counter returns one
    ''' unit first, and then the line, its options and its comps are deleted.
    ''' </summary>
    Public Sub RemoveItem(ByVal uniqueID As Integer)
        mSQL = "SELECT special_id, itemID, printed FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        If mQuery.SelectInteger(mSQL, 0) <> 0 Then
            ' The delete filters on special_id alone, with no order or ticket condition.
            mSQL = "DELETE FROM pending_order WHERE special_id = '" & mQuery.SelectInteger(mSQL, 0) & "'"
            mQuery.NonQuery(mSQL)
        Else
            ' Stock is returned only when printed is 'Y'; AddItem took the unit when the line was
            ' added, whatever its printed state.
            If mQuery.SelectString(mSQL, 2) = "Y" Then
                mSQL = "SELECT counter_id FROM menu_item2counter WHERE item_id = '" & mQuery.SelectInteger(mSQL, 1) & "'"
                If mQuery.SelectInteger(mSQL, 0) <> 0 Then
                    Dim counterID As Integer = mQuery.SelectInteger(mSQL, 0)
                    mSQL = "UPDATE menu_counters SET quantity = quantity + 1 WHERE id = '" & counterID & "'"
                    mQuery.NonQuery(mSQL)
                End If
            End If
            mSQL = "DELETE FROM pending_order WHERE unique_id = '" & uniqueID & "'"
            mQuery.NonQuery(mSQL)

            mSQL = "DELETE FROM pending_options WHERE unique_id = '" & uniqueID & "'"
            mQuery.NonQuery(mSQL)

            ' Comps recorded by CompItem for this line are removed with it.
            mSQL = "DELETE FROM orders_comps WHERE unique_id = " & uniqueID
            mQuery.NonQuery(mSQL)
        End If
    End Sub


    Public Sub AddSpecial(ByVal orderID As Integer, ByVal specialID As Integer, ByVal uniqueID As Integer, ByVal terminal As String, Optional ByVal prefix As String = "menu_")
        ' Local connection objects are used because AddItem replaces mConn, mCommand and mReader
        ' while this reader is still streaming.
        Dim specialCommand As MySqlCommand
        Dim specialConn As MySqlConnection
        Dim specialReader As MySqlDataReader
        Dim specialSQL As String = "SELECT item_id, special_price FROM menu_specials_items WHERE special_id = '" & specialID & "'"
        specialConn = New MySqlConnection(mConnString)
        Try
            specialConn.Open()
            specialCommand = New MySqlCommand(specialSQL, specialConn)
            specialReader = specialCommand.ExecuteReader()
            While specialReader.Read()
                ' The item id arrives from GetValue as Object and is converted to Integer at the
                ' call.
                Call AddItem(orderID, specialReader.GetValue(0), specialReader.GetDecimal(1), 1, uniqueID, terminal, 1, 1, "N", 0)
                ' AddItem takes no special id, so the tag is written afterwards on the row it just
                ' created or updated.
                mSQL = "UPDATE pending_order SET special_id = '" & specialID & "' WHERE unique_id = '" & uniqueID & "'"
                mQuery.NonQuery(mSQL)
                ' Advancing the id after each item gives each part of the special its own line.
                uniqueID = uniqueID + 1
            End While
            specialReader.Close()
            specialConn.Close()
            specialCommand.Dispose()
            specialConn.Dispose()
        Catch ex As MySqlException
            specialConn.Dispose()
            Call AppEventLog(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Records a coupon on an order ticket with a 14-digit local timestamp; validity is checked
    ''' separately by CanUseCoupon, and the amount column is filled in later by getDiscount.
    ''' </summary>
    Public Sub ApplyCoupon(ByVal couponID As Integer, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal userID As Integer, Optional ByVal managerID As Integer = 0)
        Dim dateApplied As String = Format(Now, "yyyyMMddHHmmss")
        mSQL = "INSERT INTO orders_coupons (order_id, coupon_id, ticket_id, date, manager_id, employee_id) VALUES ('" & orderID & "','" & couponID & "','" & ticketID & "','" & dateApplied & "','" & managerID & "','" & userID & "')"
        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Returns an empty string when the coupon may be used, and a message otherwise. The checks run
    ''' in order. First, repeat use on the same ticket is refused when the coupon forbids it. Next,
    ''' today's time window is checked. Last, one condition is tested: a minimum subtotal ('A'), a
    ''' minimum count of qualifying items ('I1'), or the presence of every required item ('IA').
    ''' Parameters are untyped, so they arrive as Object.
    ''' </summary>
    Public Function CanUseCoupon(ByVal couponID, ByVal orderID, ByVal ticketID) As String
        Dim startTime, endTime, timeNow, type As String
        Dim typeVar As String = ""
        Dim cond As String = ""
        Dim condVar As String = ""
        Dim numUses As Integer = 0
        Dim numUsed As Integer = 0
        mSQL = "SELECT mulitple FROM coupons_advanced WHERE coupon_id = " & couponID
        ' Only the value 'N' triggers the duplicate check; other values allow repeats.
        If mQuery.SelectString(mSQL, 0) = "N" Then
            'coupon dosen't allow multiple uses so check if it is already on the order
            mSQL = "SELECT coupon_id FROM orders_coupons WHERE order_id = '" & orderID & "' AND coupon_id = '" & couponID & "' AND ticket_id = '" & ticketID & "'"
            ' A nonzero coupon id back means the coupon is already recorded on this order and
            ' ticket.
            If mQuery.SelectInteger(mSQL, 0) <> 0 Then
                Return "This coupon is already on this order!"
            End If
        End If
        ' Picks today's start and end column names; coupon_hours holds one pair per weekday.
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
        ' The column names come from the fixed list above, so this reads today's pair.
        mSQL = "SELECT " & startTime & "," & endTime & " FROM coupon_hours WHERE coupon_id = " & couponID

        ' Both sides are HHmm strings of equal length, so string comparison orders them by time:
        ' '1100' < '1430' < '2200' passes. The bounds are strict, so at exactly the start or end
        ' minute the coupon is refused.
        timeNow = Format(Now, "HHmm")
        If mQuery.SelectString(mSQL, 0) < timeNow And timeNow < mQuery.SelectString(mSQL, 1) Then
        Else
            Return "Coupon not currently avaible at this time. " & mQuery.SelectString(mSQL, 0) & " < " & timeNow & " < " & mQuery.SelectString(mSQL, 1)
        End If

        ' Loads the coupon's condition settings; the checks below use cond and condVar.
        mSQL = "SELECT type, type_variable, condition_coup, condition_variable, num_uses, num_used FROM coupons_advanced WHERE coupon_id = '" & couponID & "'"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            ' If several rows come back, only the last row's values are kept.
            While mReader.Read()
                type = mReader.GetString(0)
                typeVar = mReader.GetString(1)
                cond = mReader.GetString(2)
                condVar = mReader.GetString(3)
                numUses = CType(mReader.GetValue(4), Integer)
                numUsed = CType(mReader.GetValue(5), Integer)
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As MySqlException
            mConn.Dispose()
            Call AppEventLog(ex, "")
        End Try


        ' condVar is text compared with the Object subtotal, so the comparison is late-bound and
        ' numeric; the base is the full ticket subtotal from GetSubTotal.
        If cond = "A" Then
            'check if the amount meets the min requirement
            If GetSubTotal(orderID, ticketID) >= condVar Then
                Return ""
            Else
                Return "Minimum purchase has not been reached."
            End If
        ElseIf cond = "I1" Then
            'check if the minimum number of specifc items have been purchased. 
            Dim condAmount As Integer
            mSQL = "SELECT condition_amount FROM coupons_advanced WHERE coupon_id = '" & couponID & "'"
            condAmount = mQuery.SelectInteger(mSQL, 0)
            Dim itemCount As Integer = 0
            ' Qualifying lines are on this order and ticket, have an item from the coupon's
            ' condition list, and are not yet coupon-used or discounted, most expensive first.
            mSQL = "SELECT unique_id FROM pending_order WHERE id = " & orderID & " AND ticket = " & ticketID & " AND coup_used = 'N' AND discounted = 'N' AND itemID IN (SELECT item_id FROM coupons_condition_items WHERE coupon_id = '" & couponID & "') ORDER BY price DESC"
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()
                While mReader.Read()
                    itemCount += 1
                    ' The first condAmount lines, the most expensive, are flagged coup_used 'Y' so
                    ' they cannot qualify again; this flagging happens even when the count falls
                    ' short. Example: condAmount 2 with lines at 9.00, 7.00 and 5.00 flags 9.00
                    ' and 7.00 and passes with a count of 3.
                    If itemCount <= condAmount Then
                        mSQL = "UPDATE pending_order SET coup_used = 'Y' WHERE unique_id = " & mReader.GetValue(0)
                        mQuery.NonQuery(mSQL)
                    End If
                End While
                mReader.Close()
                mConn.Close()
                mCommand.Dispose()
                mConn.Dispose()
            Catch ex As MySqlException
                mConn.Dispose()
                Call AppEventLog(ex, "")
            End Try
            ' Passes when at least condAmount qualifying lines exist; a condAmount of 0 always
            ' passes.
            If itemCount >= condAmount Then
                Return ""
            Else
                Return "The minimum number of required items was not purchased!"
            End If
        ElseIf cond = "IA" Then
            'all required items have been purchased
            mSQL = "SELECT item_id FROM coupons_condition_items WHERE coupon_id = '" & couponID & "'"
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()
                While mReader.Read()
                    ' Each required item must appear at least once in pending_order under this
                    ' ticket number; the first missing one ends the check with a message.
                    mSQL = "SELECT COUNT(*) AS count FROM pending_order WHERE itemID = '" & mReader.GetValue(0) & "' AND ticket = '" & ticketID & "'"
                    If mQuery.SelectString(mSQL, 0) = 0 Then
                        'item not found
                        Return "All required items were not purchased!"
                    End If
                End While
                mReader.Close()
                mConn.Close()
                mCommand.Dispose()
                mConn.Dispose()
            Catch ex As MySqlException
                mConn.Dispose()
                Call AppEventLog(ex, "")
            End Try
            ' Reached when every required item was found, or when the coupon lists none.
            Return ""
        End If

        ' Conditions other than 'A', 'I1' and 'IA' impose no requirement.
        Return ""
    End Function

    ''' <summary>
    ''' Computes the total discount for one order ticket. It walks every coupon recorded there,
    ''' stores each coupon's amount back in orders_coupons and sums them. Percent ('P') and VIP
    ''' discounts are taken from the discountable subtotal, and a fixed amount ('A') is used as is.
    ''' 'F1' takes type_per percent off the cheapest eligible line, and 'FA' gives a receive-list
    ''' item free. All types except VIP are capped by maxvalue unless it is 0. Each call writes
    ''' flags and amounts, and the total methods call it repeatedly.
    ''' </summary>
    Public Function getDiscount(ByVal orderid As Integer, ByVal ticketID As Integer) As Decimal
        Dim total As Decimal
        ' Base for percentage coupons: only lines whose item is flagged discountable, or with
        ' itemID 0, count.
        total = GetSubTotalDiscountable(orderid, ticketID)
        Dim finalDiscount As Decimal = 0

        'This will set the free item id used on the order to 'N' meaning it is avaible to be applied
        'We are doing this since 1 Item can only get 1 free item
        mSQL = "UPDATE pending_order SET discounted = 'N' WHERE id = " & orderid & " AND ticket = " & ticketID
        mQuery.NonQuery(mSQL)

        ' Every coupon on this order ticket, including the VIP entry stored with coupon id 0.
        mSQL = "SELECT coupon_id, customer_id FROM orders_coupons WHERE order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"

        Dim percent As Decimal
        Dim couponType As String
        Dim promo_type As Integer
        Dim amtUsed As Decimal
        Dim maxValue As Decimal
        Dim typeVar As String

        Dim freeItemID As Integer
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            While mReader.Read()
                If mReader.GetValue(0) = 0 Then
                    'this is a vip card
                    mSQL = "SELECT vip_card_id FROM customers WHERE customer_id = " & mReader.GetValue(1)
                    ' The customer's VIP card id picks the percent; example: 15 percent of a 40.00
                    ' discountable total gives 6.00, with no maxvalue cap.
                    mSQL = "SELECT percent_off FROM customers_vip WHERE vip_card_id = " & mQuery.SelectInteger(mSQL, 0)
                    Dim percentOff As Integer = mQuery.SelectInteger(mSQL, 0)
                    amtUsed = percentOff / 100 * total
                    finalDiscount += amtUsed
                    mSQL = "UPDATE orders_coupons SET amount = '" & amtUsed & "' WHERE coupon_id = '0' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                    mQuery.NonQuery(mSQL)
                Else
                    'lets calculate the discount
                    mSQL = "SELECT type, type_variable, maxvalue, type_per FROM coupons_advanced WHERE coupon_id = '" & mReader.GetValue(0) & "'"
                    ' Trimmed so padding in the stored type does not stop it from matching.
                    couponType = mQuery.SelectString(mSQL, 0).Trim
                    typeVar = mQuery.SelectString(mSQL, 1)
                    promo_type = mQuery.SelectInteger(mSQL, 3)
                    maxValue = mQuery.SelectDecimal(mSQL, 2)
                    amtUsed = 0
                    If couponType = "P" Then
                        ' Example: type_variable '10' on a 50.00 total gives 5.00, and a maxvalue
                        ' of 3.00 cuts it to 3.00.
                        amtUsed = CType(typeVar, Decimal) / 100 * total
                        If amtUsed > maxValue And maxValue <> 0 Then
                            amtUsed = maxValue
                        End If
                        finalDiscount += amtUsed
                        mSQL = "UPDATE orders_coupons SET amount = '" & amtUsed & "' WHERE coupon_id = '" & mReader.GetValue(0) & "' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                        mQuery.NonQuery(mSQL)
                    ElseIf couponType = "A" Then
                        ' An empty type_variable counts as 0, so the coupon gives nothing instead
                        ' of failing the Decimal conversion.
                        If typeVar = "" Then
                            typeVar = 0
                        End If
                        amtUsed = CType(typeVar, Decimal)
                        If amtUsed > maxValue And maxValue <> 0 Then
                            amtUsed = maxValue
                        End If
                        finalDiscount += amtUsed
                        mSQL = "UPDATE orders_coupons SET amount = '" & amtUsed & "' WHERE coupon_id = '" & mReader.GetValue(0) & "' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                        mQuery.NonQuery(mSQL)
                    ElseIf couponType = "F1" Then 'This is where we get a percentage off a item
                        Dim itemPrice As Decimal = 0
                        Dim uniqueID As Integer
                        ' Takes the cheapest eligible line only (LIMIT 1), so one item per coupon.
                        ' The line found is flagged discounted, so a later coupon in this loop
                        ' skips it.
                        mSQL = "SELECT price, unique_id FROM pending_order WHERE itemID IN (SELECT item_id FROM coupons_receive_items WHERE coupon_id = '" & mReader.GetValue(0) & "') AND coup_used = 'N' AND discounted = 'N' AND id = " & orderid & " AND ticket = " & ticketID & " ORDER BY price LIMIT 1"
                        itemPrice = mQuery.SelectDecimal(mSQL, 0)

                        mSQL = "UPDATE pending_order SET discounted = 'Y' WHERE unique_id = " & mQuery.SelectInteger(mSQL, 1)
                        mQuery.NonQuery(mSQL)

                        'Apply the percent off
                        itemPrice = itemPrice * (promo_type / 100)

                        ' Example: an 8.00 item with type_per 50 gives 4.00, and a maxvalue of
                        ' 3.00 cuts it to 3.00.
                        amtUsed = itemPrice
                        If amtUsed > maxValue And maxValue <> 0 Then
                            amtUsed = maxValue
                        End If


                        finalDiscount += amtUsed
                        mSQL = "UPDATE orders_coupons SET amount = '" & amtUsed & "' WHERE coupon_id = '" & mReader.GetValue(0) & "' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                        mQuery.NonQuery(mSQL)
                    ElseIf couponType = "FA" Then  'This is where we give them a free item
                        Dim lowestPrice As Decimal = 0
                        ' For each receive item, the cheapest matching line on this ticket is
                        ' read. When lowestPrice is still 0, or that price is lower, the price is
                        ' added to lowestPrice. The result is the free amount, capped by maxvalue.
                        mSQL = "SELECT item_id FROM coupons_receive_items WHERE coupon_id = '" & mReader.GetValue(0) & "'"
                        ' A separate connection is needed because mReader is still streaming the
                        ' coupon list.
                        Dim ctConn As New MySqlConnection(mConnString)
                        Try
                            ctConn.Open()
                            Dim ctCommand As New MySqlCommand(mSQL, ctConn)
                            Dim ctReader As MySqlDataReader
                            ctReader = ctCommand.ExecuteReader()
                            While ctReader.Read()
                                'loop through our items and check if the item is on the order
                                mSQL = "SELECT price FROM pending_order WHERE itemID = '" & ctReader.GetValue(0) & "' AND id = '" & orderid & "' AND ticket = '" & ticketID & "' ORDER BY price"
                                If lowestPrice = 0 Or mQuery.SelectDecimal(mSQL, 0) < lowestPrice Then
                                    lowestPrice += mQuery.SelectDecimal(mSQL, 0)
                                End If

                            End While
                            ctReader.Close()
                            ctConn.Close()
                            ctCommand.Dispose()
                            ctConn.Dispose()
                        Catch ex As MySqlException
                            ctConn.Dispose()
                            ' Unlike the other catch blocks, this one records the message in
                            ' mError and does not log it.
                            Me.mError = ex.Message
                        End Try
                        amtUsed = lowestPrice
                        If amtUsed > maxValue And maxValue <> 0 Then
                            amtUsed = maxValue
                        End If
                        finalDiscount += amtUsed
                        mSQL = "UPDATE orders_coupons SET amount = '" & amtUsed & "' WHERE coupon_id = '" & mReader.GetValue(0) & "' AND order_id = '" & orderid & "' AND ticket_id = '" & ticketID & "'"
                        mQuery.NonQuery(mSQL)
                    End If
                End If
            End While
            mReader.Close()
            mConn.Close()
            mCommand.Dispose()
            mConn.Dispose()
        Catch ex As MySqlException
            mConn.Dispose()
            Call AppEventLog(ex, "")
        End Try


        Return finalDiscount
    End Function

    ''' <summary>
    ''' Cuts a line and its options by a percentage, records the comp and sends a notification.
    ''' Example: a 10.00 line at quantity 2 comped 25 percent gets a price of 7.50. The difference
    ''' is -2.50; that value is sent to the notification and stored as comp -5.00 (quantity times
    ''' difference). Options drop by the same percentage but are not part of the recorded comp, and
    ''' the line is flagged isComped 'Y'.
    ''' </summary>
    Public Sub CompItem(ByVal uniqueID As Integer, ByVal percentage As Integer, ByVal managerID As Integer, ByVal userID As Integer, ByVal reason As String, ByVal table_id As Integer)
        'make an entry in orders_comps
        mSQL = "SELECT price, itemID, quantity FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        ' Quantity, price and item id come from separate reads of the same row.
        Dim qty As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim dateComped As String = Format(Now, "yyyyMMddHHmmss")
        Dim newPrice As Decimal
        Dim origPrice As Decimal = mQuery.SelectDecimal(mSQL, 0)
        ' percentage / 100 is floating division, so 25 gives 0.25, and 100 brings the price to 0.
        newPrice = origPrice - (origPrice * (percentage / 100))
        Dim itemID As Integer = mQuery.SelectInteger(mSQL, 1)
        Dim difference As Decimal = newPrice - origPrice
        Dim notifyObj As New Notifications(mConnString)
        ' The notification receives the per-unit difference, which is negative for any positive
        ' percentage.
        notifyObj.SendNotification("comp", difference, managerID, 0)
        mSQL = "INSERT INTO orders_comps (manager_id, employee_id, comp, date, reason, unique_id, table_id) VALUES ('" & managerID & "','" & userID & "','" & qty * difference & "','" & dateComped & "','" & mQuery.EscapeString(reason) & "','" & uniqueID & _
          "','" & table_id & "')"
        mQuery.NonQuery(mSQL)

        'update the price to the new price
        mSQL = "UPDATE pending_order SET price = '" & newPrice & "', isComped = 'Y' WHERE unique_id = '" & uniqueID & "'"

        ' The new price replaces the old one; the amount taken off survives only in orders_comps.
        mQuery.NonQuery(mSQL)

        'comp all options
        mSQL = "SELECT price, optionID FROM pending_options WHERE unique_id = '" & uniqueID & "'"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            While mReader.Read()
                origPrice = mReader.GetDecimal(0)
                newPrice = origPrice - (origPrice * (percentage / 100))
                ' Each option is cut by the same percentage: 2.00 at 25 percent becomes 1.50.
                mSQL = "UPDATE pending_options SET price = '" & newPrice & "' WHERE unique_id = '" & uniqueID & "' AND optionID = '" & mReader.GetValue(1) & "'"
                mQuery.NonQuery(mSQL)
            End While
            mReader.Close()
            mConn.Close()
            mCommand.Dispose()
            mConn.Dispose()
        Catch ex As Exception
            mConn.Dispose()
            Call AppEventLog(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the item has no time set, or when the current time falls strictly between
    ''' today's start and end for its time set. Times are compared as integers built from hour and
    ''' minute. For example, start hour 11 and minute 30 give 1130, and the time 14:05 gives 1405,
    ''' which passes a window ending at 2200.
    ''' </summary>
    Public Function CheckItemTime(ByVal itemID) As Boolean
        Dim timesetID, startTime, endTime, timeNow As Integer
        mSQL = "SELECT timeset_id FROM menu_item2timeset WHERE item_id = '" & itemID & "'"
        If mQuery.SelectInteger(mSQL, 0) <> 0 Then
            ' The time set id is read again as text and converted.
            timesetID = CType(mQuery.SelectString(mSQL, 0), Integer)
            ' Weekday with Sunday first gives 1 for Sunday through 7 for Saturday, matching the
            ' column prefixes below.
            Select Case Weekday(Now, FirstDayOfWeek.Sunday)
                Case 1
                    mSQL = "SELECT CONCAT(sun_start_hour, sun_start_min) AS start, CONCAT(sun_end_hour, sun_end_min) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                Case 2
                    mSQL = "SELECT CONCAT(mon_start_hour, mon_start_min) AS start, CONCAT(mon_end_hour, mon_end_min) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                Case 3
                    mSQL = "SELECT CONCAT(tues_start_hour, tues_start_min) AS start, CONCAT(tues_end_hour, tues_end_min) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                Case 4
                    mSQL = "SELECT CONCAT(wed_start_hour, wed_start_min) AS start, CONCAT(wed_end_hour, wed_end_min) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                Case 5
                    mSQL = "SELECT CONCAT(thur_start_hour, thur_start_min) AS start, CONCAT(thur_end_hour, thur_end_min) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                Case 6
                    mSQL = "SELECT CONCAT(fri_start_hour, fri_start_min) AS start, CONCAT(fri_end_hour, fri_end_min) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                Case 7
                    mSQL = "SELECT CONCAT(sat_start_hour, sat_start_min) AS start, CONCAT(sat_end_hour, sat_end_min) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
            End Select
            startTime = mQuery.SelectInteger(mSQL, 0)
            endTime = mQuery.SelectInteger(mSQL, 1)
            ' 'Hmm' drops the hour's leading zero, so 9:05 becomes 905 and compares directly as an
            ' integer.
            timeNow = CType(Format(Now, "Hmm"), Integer)
            If startTime < timeNow And timeNow < endTime Then
                Return True
            Else
                Return False
            End If
        Else
            ' Items without a time set are always available.
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns True when the menu has no time sets, or when any of its time sets covers the current
    ''' time; otherwise, or after an exception, it returns False. Unlike CheckItemTime, hours and
    ''' minutes are zero-padded to two digits: hour 9 and minute 5 give '0905', read as 905, the
    ''' same value 'Hmm' gives for 9:05.
    ''' </summary>
    Public Function CheckMenuTime(ByVal menuID) As Boolean
        mSQL = "SELECT timeset_id FROM menu_menu2timeset WHERE menu_id = '" & menuID & "'"
        Dim startTime, endTime, timeNow, timesetID As Integer
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            ' No linked time set means the menu is always available.
            If Not mReader.HasRows Then
                mConn.Close()
                mConn.Dispose()
                Return True
            End If

            While mReader.Read()
                ' Each of the menu's time sets is tried in turn, and the first that covers the
                ' current time returns True.
                timesetID = CType(mReader.GetValue(0), Integer)
                Select Case Weekday(Now, FirstDayOfWeek.Sunday)

                    Case 1
                        mSQL = "SELECT CONCAT(lpad(sun_start_hour,2,'0'), lpad(sun_start_min,2,'0')) AS start, CONCAT(lpad(sun_end_hour,2,'0'), lpad(sun_end_min,2,'0')) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                    Case 2
                        mSQL = "SELECT CONCAT(lpad(mon_start_hour,2,'0'), lpad(mon_start_min,2,'0')) AS start, CONCAT(lpad(mon_end_hour,2,'0'), lpad(mon_end_min,2,'0')) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                    Case 3
                        mSQL = "SELECT CONCAT(lpad(tues_start_hour,2,'0'), lpad(tues_start_min,2,'0')) AS start, CONCAT(lpad(tues_end_hour,2,'0'), lpad(tues_end_min,2,'0')) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                    Case 4
                        mSQL = "SELECT CONCAT(lpad(wed_start_hour,2,'0'), lpad(wed_start_min,2,'0')) AS start, CONCAT(lpad(wed_end_hour,2,'0'), lpad(wed_end_min,2,'0')) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                    Case 5
                        mSQL = "SELECT CONCAT(lpad(thur_start_hour,2,'0'), lpad(thur_start_min,2,'0')) AS start, CONCAT(lpad(thur_end_hour,2,'0'), lpad(thur_end_min,2,'0')) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                    Case 6
                        mSQL = "SELECT CONCAT(lpad(fri_start_hour,2,'0'), lpad(fri_start_min,2,'0')) AS start, CONCAT(lpad(fri_end_hour,2,'0'), lpad(fri_end_min,2,'0')) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                    Case 7
                        mSQL = "SELECT CONCAT(lpad(sat_start_hour,2,'0'), lpad(sat_start_min,2,'0')) AS start, CONCAT(lpad(sat_end_hour,2,'0'), lpad(sat_end_min,2,'0')) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                End Select
                startTime = mQuery.SelectInteger(mSQL, 0)
                endTime = mQuery.SelectInteger(mSQL, 1)
                timeNow = CType(Format(Now, "Hmm"), Integer)
                ' Strict comparison: at exactly the start or end minute the window does not match.
                If startTime < timeNow And timeNow < endTime Then
                    mReader.Close()
                    mConn.Close()

                    Return True
                End If
            End While
            mReader.Close()
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            mConn.Dispose()
            Call AppEventLog(ex, "")
        End Try
        ' Reached when no time set matched or an exception was logged.
        Return False
    End Function

    ''' <summary>
    ''' Same rule as CheckMenuTime, applied to the time sets linked to a category.
    ''' </summary>
    Public Function CheckCatTime(ByVal catID) As Boolean
        mSQL = "SELECT timeset_id FROM menu_category2timeset WHERE cat_id = '" & catID & "'"
        Dim startTime, endTime, timeNow, timesetID As Integer

        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            If Not mReader.HasRows Then
                mConn.Close()
                mConn.Dispose()
                Return True
            End If

            While mReader.Read()
                timesetID = CType(mReader.GetValue(0), Integer)
                Select Case Weekday(Now, FirstDayOfWeek.Sunday)

                    Case 1
                        mSQL = "SELECT CONCAT(lpad(sun_start_hour,2,'0'), lpad(sun_start_min,2,'0')) AS start, CONCAT(lpad(sun_end_hour,2,'0'), lpad(sun_end_min,2,'0')) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                    Case 2
                        mSQL = "SELECT CONCAT(lpad(mon_start_hour,2,'0'), lpad(mon_start_min,2,'0')) AS start, CONCAT(lpad(mon_end_hour,2,'0'), lpad(mon_end_min,2,'0')) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                    Case 3
                        mSQL = "SELECT CONCAT(lpad(tues_start_hour,2,'0'), lpad(tues_start_min,2,'0')) AS start, CONCAT(lpad(tues_end_hour,2,'0'), lpad(tues_end_min,2,'0')) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                    Case 4
                        mSQL = "SELECT CONCAT(lpad(wed_start_hour,2,'0'), lpad(wed_start_min,2,'0')) AS start, CONCAT(lpad(wed_end_hour,2,'0'), lpad(wed_end_min,2,'0')) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                    Case 5
                        mSQL = "SELECT CONCAT(lpad(thur_start_hour,2,'0'), lpad(thur_start_min,2,'0')) AS start, CONCAT(lpad(thur_end_hour,2,'0'), lpad(thur_end_min,2,'0')) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                    Case 6
                        mSQL = "SELECT CONCAT(lpad(fri_start_hour,2,'0'), lpad(fri_start_min,2,'0')) AS start, CONCAT(lpad(fri_end_hour,2,'0'), lpad(fri_end_min,2,'0')) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                    Case 7
                        mSQL = "SELECT CONCAT(lpad(sat_start_hour,2,'0'), lpad(sat_start_min,2,'0')) AS start, CONCAT(lpad(sat_end_hour,2,'0'), lpad(sat_end_min,2,'0')) AS end FROM menu_times WHERE timeset_id = '" & timesetID & "'"
                End Select
                startTime = mQuery.SelectInteger(mSQL, 0)
                endTime = mQuery.SelectInteger(mSQL, 1)
                timeNow = CType(Format(Now, "Hmm"), Integer)

                If startTime < timeNow And timeNow < endTime Then
                    mReader.Close()
                    mConn.Close()

                    Return True
                End If
            End While
            mReader.Close()
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            mConn.Dispose()
            Call AppEventLog(ex, "")
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Sums (line price plus its options) times quantity over the open lines of an order, then
    ''' takes out the tax already included in reverse-taxed lines. Example: lines of 10.00 and a
    ''' reverse-taxed 10.70 at 7 percent give 20.70 - 0.70 = 20.00. With reverseTax True it instead
    ''' backs the subtotal out of the grand total: 10.70 at taxRate 7 gives 10.00, floored to the
    ''' cent. It returns Object, so callers convert it.
    ''' </summary>
    Public Function GetSubTotal(ByVal orderID As Integer, Optional ByVal ticketID As Integer = 1, Optional ByVal reverseTax As Boolean = False, Optional ByVal taxRate As Decimal = 0.0) As Object
        Dim itemsTotal As Decimal
        If reverseTax = False Then
            Dim ticketSQL As String = ""
            ' A ticketID of 0 drops the ticket filter, so the sum covers all tickets of the order.
            If ticketID <> 0 Then
                ticketSQL = " AND ticket = '" & ticketID & "'"
            End If
            Dim uniqueID As Integer = 0
            Dim specialID As Integer = 0
            ' Only open lines (status 'O') are counted.
            mSQL = "SELECT price, unique_id, quantity, special_id FROM pending_order WHERE id = '" & orderID & "' AND status = 'O'" & ticketSQL
            Dim itemPrice As Decimal
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()
                While mReader.Read()
                    itemPrice = mReader.GetDecimal(0)
                    mSQL = "SELECT SUM(price) AS price FROM pending_options WHERE unique_id = '" & mReader.GetValue(1) & "'"
                    ' Quantity multiplies the options as well: price 5.00 with 1.00 of options at
                    ' quantity 2 adds 12.00.
                    itemPrice = itemPrice + mQuery.SelectDecimal(mSQL, 0)
                    itemsTotal = itemsTotal + (mReader.GetDecimal(2) * itemPrice)
                End While
                mReader.Close()
                mConn.Close()
                mCommand.Dispose()
                mConn.Dispose()
            Catch ex As MySqlException
                mConn.Dispose()
                Call AppEventLog(ex, "")
            End Try

            ' The reverse tax removed here is computed from each line's own tax code rate.
            Return itemsTotal - (GetReverseTaxTotal(orderID, taxRate, ticketID))
        End If

        ' GetGrandTotal calls GetSubTotal with reverseTax left False, so this branch does not
        ' recurse.
        Dim totalGrand As Decimal = GetGrandTotal(orderID, taxRate, ticketID, "menu_", reverseTax)
        Dim subTotal As Decimal = totalGrand / ((taxRate / 100) + 1)

        ' Floored, not rounded: 10.009 becomes 10.00.
        subTotal = Math.Floor(subTotal * 100) / 100

        Return subTotal
    End Function

    ''' <summary>
    ''' Same summation as GetSubTotal, but only over lines whose tax code has reverse 'N', and with
    ''' no reverse-tax adjustment; the reverseTax branch is the same as GetSubTotal's and ignores
    ''' this filter.
    ''' </summary>
    Public Function GetSubTotalTaxable(ByVal orderID As Integer, Optional ByVal ticketID As Integer = 1, Optional ByVal reverseTax As Boolean = False, Optional ByVal taxRate As Decimal = 0.0) As Object
        Dim itemsTotal As Decimal
        If reverseTax = False Then
            Dim ticketSQL As String = ""
            If ticketID <> 0 Then
                ticketSQL = " AND ticket = '" & ticketID & "'"
            End If
            Dim uniqueID As Integer = 0
            Dim specialID As Integer = 0
            mSQL = "SELECT price, unique_id, quantity, special_id FROM pending_order WHERE taxcode IN (SELECT taxcode_id FROM menu_taxcodes WHERE reverse = 'N') AND id = '" & orderID & "' AND status = 'O'" & ticketSQL
            Dim itemPrice As Decimal
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()
                While mReader.Read()
                    itemPrice = mReader.GetDecimal(0)
                    mSQL = "SELECT SUM(price) AS price FROM pending_options WHERE unique_id = '" & mReader.GetValue(1) & "'"
                    itemPrice = itemPrice + mQuery.SelectDecimal(mSQL, 0)
                    itemsTotal = itemsTotal + (mReader.GetDecimal(2) * itemPrice)
                End While
                mReader.Close()
                mConn.Close()
                mCommand.Dispose()
                mConn.Dispose()
            Catch ex As MySqlException
                mConn.Dispose()
                Call AppEventLog(ex, "")
            End Try

            Return itemsTotal
        End If

        Dim totalGrand As Decimal = GetGrandTotal(orderID, taxRate, ticketID, "menu_", reverseTax)
        Dim subTotal As Decimal = totalGrand / ((taxRate / 100) + 1)

        subTotal = Math.Floor(subTotal * 100) / 100

        Return subTotal
    End Function

    ''' <summary>
    ''' Same summation over lines with reverse tax codes only, returned gross with their tax
    ''' included; the reverseTax branch is the same as GetSubTotal's.
    ''' </summary>
    Public Function GetSubTotalReverseTaxable(ByVal orderID As Integer, Optional ByVal ticketID As Integer = 1, Optional ByVal reverseTax As Boolean = False, Optional ByVal taxRate As Decimal = 0.0) As Object
        Dim itemsTotal As Decimal
        If reverseTax = False Then
            Dim ticketSQL As String = ""
            If ticketID <> 0 Then
                ticketSQL = " AND ticket = '" & ticketID & "'"
            End If
            Dim uniqueID As Integer = 0
            Dim specialID As Integer = 0
            mSQL = "SELECT price, unique_id, quantity, special_id FROM pending_order WHERE taxcode IN (SELECT taxcode_id FROM menu_taxcodes WHERE reverse = 'Y') AND id = '" & orderID & "' AND status = 'O'" & ticketSQL
            Dim itemPrice As Decimal
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()
                While mReader.Read()
                    itemPrice = mReader.GetDecimal(0)
                    mSQL = "SELECT SUM(price) AS price FROM pending_options WHERE unique_id = '" & mReader.GetValue(1) & "'"
                    itemPrice = itemPrice + mQuery.SelectDecimal(mSQL, 0)
                    itemsTotal = itemsTotal + (mReader.GetDecimal(2) * itemPrice)
                End While
                mReader.Close()
                mConn.Close()
                mCommand.Dispose()
                mConn.Dispose()
            Catch ex As MySqlException
                mConn.Dispose()
                Call AppEventLog(ex, "")
            End Try

            Return itemsTotal
        End If

        Dim totalGrand As Decimal = GetGrandTotal(orderID, taxRate, ticketID, "menu_", reverseTax)
        Dim subTotal As Decimal = totalGrand / ((taxRate / 100) + 1)

        subTotal = Math.Floor(subTotal * 100) / 100

        Return subTotal
    End Function

    ''' <summary>
    ''' Same summation over lines whose item is flagged discountable, plus lines with itemID 0;
    ''' getDiscount uses it as the base for percentage coupons. No reverse tax is taken out.
    ''' </summary>
    Public Function GetSubTotalDiscountable(ByVal orderID As Integer, Optional ByVal ticketID As Integer = 1, Optional ByVal reverseTax As Boolean = False, Optional ByVal taxRate As Decimal = 0.0) As Object
        Dim itemsTotal As Decimal
        If reverseTax = False Then
            Dim ticketSQL As String = ""
            If ticketID <> 0 Then
                ticketSQL = " AND ticket = '" & ticketID & "'"
            End If
            Dim uniqueID As Integer = 0
            Dim specialID As Integer = 0
            mSQL = "SELECT price, unique_id, quantity, special_id FROM pending_order WHERE id = '" & orderID & "' AND (itemID IN (SELECT item_id FROM menu_items WHERE discountable = 'Y') OR itemID = 0) AND status = 'O'" & ticketSQL
            Dim itemPrice As Decimal
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()
                While mReader.Read()
                    itemPrice = mReader.GetDecimal(0)
                    mSQL = "SELECT SUM(price) AS price FROM pending_options WHERE unique_id = '" & mReader.GetValue(1) & "'"
                    itemPrice = itemPrice + mQuery.SelectDecimal(mSQL, 0)
                    itemsTotal = itemsTotal + (mReader.GetDecimal(2) * itemPrice)
                End While
                mReader.Close()
                mConn.Close()
                mCommand.Dispose()
                mConn.Dispose()
            Catch ex As MySqlException
                mConn.Dispose()
                Call AppEventLog(ex, "")
            End Try

            Return itemsTotal
        End If

        Dim totalGrand As Decimal = GetGrandTotal(orderID, taxRate, ticketID, "menu_", reverseTax)
        Dim subTotal As Decimal = totalGrand / ((taxRate / 100) + 1)

        subTotal = Math.Floor(subTotal * 100) / 100

        Return subTotal
    End Function

    ''' <summary>
    ''' Same summation without lines whose itemID is 0; custom items stored with itemID -1 are still
    ''' counted.
    ''' </summary>
    Public Function GetSubTotalNoFee(ByVal orderID As Integer, Optional ByVal ticketID As Integer = 1, Optional ByVal reverseTax As Boolean = False, Optional ByVal taxRate As Decimal = 0.0) As Object
        Dim itemsTotal As Decimal
        If reverseTax = False Then
            Dim ticketSQL As String = ""
            If ticketID <> 0 Then
                ticketSQL = " AND ticket = '" & ticketID & "'"
            End If
            Dim uniqueID As Integer = 0
            Dim specialID As Integer = 0
            mSQL = "SELECT price, unique_id, quantity, special_id FROM pending_order WHERE id = '" & orderID & "' AND status = 'O' AND itemID <> 0" & ticketSQL
            Dim itemPrice As Decimal
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()
                While mReader.Read()
                    itemPrice = mReader.GetDecimal(0)
                    mSQL = "SELECT SUM(price) AS price FROM pending_options WHERE unique_id = '" & mReader.GetValue(1) & "'"
                    itemPrice = itemPrice + mQuery.SelectDecimal(mSQL, 0)
                    itemsTotal = itemsTotal + (mReader.GetDecimal(2) * itemPrice)
                End While
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As MySqlException
                mConn.Dispose()
                Call AppEventLog(ex, "")
            End Try

            Return itemsTotal
        End If

        Dim totalGrand As Decimal = GetGrandTotal(orderID, taxRate, ticketID, "menu_", reverseTax)
        Dim subTotal As Decimal = totalGrand / ((taxRate / 100) + 1)

        subTotal = Math.Floor(subTotal * 100) / 100

        Return subTotal
    End Function

    ''' <summary>
    ''' Computes tax for an order ticket. Each forward-taxed line (tax code reverse 'N') adds (price
    ''' plus options) times quantity times its code's rate. The sum is cut in proportion to the
    ''' discount and rounded up to the cent, and then the tax inside reverse-taxed lines is added.
    ''' With reverseTax True the tax is the grand total minus its backed-out net: 10.70 at taxRate 7
    ''' gives 10.70 - 10.00 = 0.70.
    ''' </summary>
    Public Function GetTaxTotal(ByVal orderID As Integer, ByVal taxRate As Decimal, Optional ByVal ticketID As Integer = 1, Optional ByVal prefix As String = "menu_", Optional ByVal reverseTax As Boolean = False) As Object
        Dim taxTotal As Double
        If reverseTax = False Then
            Dim ticketSQL As String = ""
            If ticketID <> 0 Then
                ticketSQL = " AND ticket = '" & ticketID & "'"
            End If
            Dim taxcode As Integer
            Dim rate As Decimal
            mSQL = "SELECT price, unique_id, quantity, itemID, taxcode FROM pending_order WHERE id = '" & orderID & "' AND status = 'O' " & ticketSQL
            Dim optionTax As Decimal
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()
                While mReader.Read()
                    taxcode = CType(mReader.GetValue(4), Integer)
                    mSQL = "SELECT taxrate, reverse FROM menu_taxcodes WHERE taxcode_id = '" & taxcode & "'"
                    ' Reverse-tax lines are skipped here and counted through GetReverseTaxTotal
                    ' below.
                    If mQuery.SelectString(mSQL, 1) = "N" Then
                        rate = mQuery.SelectDecimal(mSQL, 0)

                        mSQL = "SELECT SUM(price) AS option_price FROM pending_options WHERE unique_id = '" & mReader.GetValue(1) & "'"
                        optionTax = mQuery.SelectDecimal(mSQL, 0)

                        ' Example: a 20.00 line with 2.00 of options at quantity 1 and 8 percent
                        ' adds 1.76.
                        taxTotal = taxTotal + (((mReader.GetDecimal(0) + optionTax) * mReader.GetDecimal(2)) * (rate / 100))
                    End If


                End While
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As MySqlException
                mConn.Dispose()
                Call AppEventLog(ex, "")
            End Try

            ' getDiscount runs up to three times here, and each run rewrites coupon flags and
            ' amounts.
            Dim discPer As Decimal = getDiscount(orderID, ticketID)
            If getDiscount(orderID, ticketID) > 0 Then
                Dim disc As Double = getDiscount(orderID, ticketID)
                Dim subTotal As Double = GetSubTotal(orderID, ticketID)
                ' The tax is cut by the discounted share of the subtotal: tax 4.00, discount 10.00
                ' and subtotal 50.00 give a taxPer of 0.2 and tax of 3.20. A discount above the
                ' subtotal, or a zero subtotal (Double division gives infinity), makes taxPer
                ' exceed 1; it is then reset to 0, so the tax is not cut.
                Dim taxPer As Double = disc / subTotal
                If taxPer > 1 Then
                    taxPer = 0
                End If
                taxTotal = taxTotal - (taxTotal * taxPer)
            End If

            ' Rounded up to the cent: 3.201 becomes 3.21.
            taxTotal = (Math.Ceiling(CDec(taxTotal) * 100) / 100)

            ' Reverse tax is added after the rounding and the discount cut, so the discount does
            ' not reduce it; GetSubTotal subtracts the same amount, so a reverse-taxed line
            ' reaches the grand total at its gross price.
            taxTotal = taxTotal + GetReverseTaxTotal(orderID, taxRate, ticketID)

            Return taxTotal
        End If

        Dim totalGrand As Decimal = GetGrandTotal(orderID, taxRate, ticketID, prefix, reverseTax)
        ' Net is the grand total divided by 1 + taxRate/100, floored to the cent, and the tax is
        ' the remainder.
        Dim netSubTotal As Decimal = totalGrand / ((taxRate / 100) + 1)

        netSubTotal = Math.Floor(netSubTotal * 100) / 100

        Return totalGrand - netSubTotal
    End Function

    ''' <summary>
    ''' Extracts the tax contained in reverse-taxed lines (tax code reverse 'Y'). Each line's (price
    ''' plus options) times quantity is divided by 1 plus its code's rate, and the difference is the
    ''' tax. Example: 10.70 at 7 percent gives a net of 10.00 and tax of 0.70. The sum is rounded up
    ''' to the cent.
    ''' </summary>
    Public Function GetReverseTaxTotal(ByVal orderID As Integer, ByVal taxRate As Decimal, Optional ByVal ticketID As Integer = 1, Optional ByVal prefix As String = "menu_", Optional ByVal reverseTax As Boolean = False) As Object
        Dim reverseTotal As Double
        Dim ticketSQL As String = ""
        If ticketID <> 0 Then
            ticketSQL = " AND ticket = '" & ticketID & "'"
        End If
        Dim taxcode As Integer
        mSQL = "SELECT price, unique_id, quantity, itemID, taxcode FROM pending_order WHERE id = '" & orderID & "' AND status = 'O' " & ticketSQL

        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()

            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            While mReader.Read()
                taxcode = CType(mReader.GetValue(4), Integer)

                mSQL = "SELECT taxrate, reverse FROM menu_taxcodes WHERE taxcode_id = '" & taxcode & "'"
                If mQuery.SelectString(mSQL, 1) = "Y" Then
                    Dim taxItemrate As Decimal = mQuery.SelectDecimal(mSQL, 0)

                    mSQL = "SELECT SUM(price) AS option_price FROM pending_options WHERE unique_id = '" & mReader.GetValue(1) & "'"
                    Dim optionPrice As Decimal = mQuery.SelectDecimal(mSQL, 0)
                    Dim linePrice As Decimal = ((mReader.GetDecimal(0) + optionPrice) * mReader.GetDecimal(2))

                    ' Dividing by 1 + rate/100 backs out the net: 10.70 / 1.07 = 10.00.
                    Dim lineTotal As Decimal = linePrice / ((taxItemrate / 100) + 1)
                    reverseTotal += (linePrice - lineTotal)
                End If


            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As MySqlException
            mConn.Dispose()
            Call AppEventLog(ex, "")
        End Try


        ' Rounded up to the cent: 0.701 becomes 0.71.
        reverseTotal = (Math.Ceiling(CDec(reverseTotal) * 100) / 100)
        Return reverseTotal

    End Function

    ''' <summary>
    ''' Tax for one tax code on one order ticket. Forward codes (reverse 'N') multiply each line's
    ''' gross by the rate, and reverse codes extract the included tax as GetReverseTaxTotal does.
    ''' The sum is rounded up to the cent and then cut by the same discount share as in GetTaxTotal.
    ''' That cut comes after rounding, so the result can have more than two decimals: 1.53 with a
    ''' 0.2 share gives 1.224.
    ''' </summary>
    Public Function GetTaxCodeTotal(ByVal orderID As Integer, ByVal ticketID As Integer, ByVal taxcodeID As Integer) As Object
        mSQL = "SELECT price, unique_id, quantity, itemID FROM pending_order WHERE id = '" & orderID & "' AND ticket = '" & ticketID & "' AND status = 'O' AND taxcode = '" & taxcodeID & "'"
        Dim codeTotal As Double
        Dim taxcode As Integer
        Dim rate As Decimal
        Dim taxItemRate As Decimal
        Dim optionTax As Decimal
        Dim optionRate, optionPrice, subTotalOptions As Decimal
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()

            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            While mReader.Read()
                ' The WHERE filter makes every row's code equal the argument; the code's rate is
                ' still looked up again for each row.
                taxcode = taxcodeID

                mSQL = "SELECT taxrate, reverse FROM menu_taxcodes WHERE taxcode_id = '" & taxcode & "'"
                If mQuery.SelectString(mSQL, 1) = "N" Then
                    taxItemRate = mQuery.SelectDecimal(mSQL, 0)

                    mSQL = "SELECT SUM(price) AS option_price FROM pending_options WHERE unique_id = '" & mReader.GetValue(1) & "'"
                    optionPrice = mQuery.SelectDecimal(mSQL, 0)

                    ' Forward tax: gross 20.00 at 8 percent adds 1.60.
                    codeTotal = codeTotal + (((mReader.GetDecimal(0) + optionPrice) * mReader.GetDecimal(2)) * (taxItemRate / 100))
                Else
                    rate = mQuery.SelectDecimal(mSQL, 0)

                    mSQL = "SELECT SUM(price) AS option_price FROM pending_options WHERE unique_id = '" & mReader.GetValue(1) & "'"
                    optionRate = mQuery.SelectDecimal(mSQL, 0)

                    subTotalOptions = ((mReader.GetDecimal(0) + optionRate) * mReader.GetDecimal(2))

                    ' Reverse tax: gross 10.70 at 7 percent has a net of 10.00, so 0.70 is added.
                    optionTax = subTotalOptions / ((rate / 100) + 1)

                    codeTotal = codeTotal + (subTotalOptions - optionTax)
                End If


            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mCommand.Dispose()
            mConn.Dispose()
        Catch ex As MySqlException
            mConn.Dispose()
            Call AppEventLog(ex, "")
        End Try


        ' Rounded up to the cent before the discount cut below.
        codeTotal = (Math.Ceiling(CDec(codeTotal) * 100) / 100)

        'calc the discount
        If getDiscount(orderID, ticketID) > 0 Then
            Dim disc As Double = getDiscount(orderID, ticketID)
            Dim subTotal As Double = GetSubTotal(orderID, ticketID)
            Dim taxPer As Double = disc / subTotal
            If taxPer > 1 Then
                taxPer = 0
            End If
            codeTotal = codeTotal - (codeTotal * taxPer)
        End If
        Return codeTotal
    End Function

    ''' <summary>
    ''' Keeps orders_tickets in step with the ticket numbers an order uses in pending_order. Ticket
    ''' numbers in pending_order that are missing from orders_tickets are inserted once each, and
    ''' rows for tickets no longer used are then deleted. Example: lines on tickets 1 and 2, with
    ''' orders_tickets holding 1 and 3, leave orders_tickets with 1 and 2.
    ''' </summary>
    Public Sub UpdateTickets(ByVal orderID As Integer)
        ' GROUP BY returns each missing ticket number once, even when many lines share it.
        mSQL = "SELECT ticket FROM pending_order WHERE ticket NOT IN (SELECT ticket FROM orders_tickets WHERE order_id = " & orderID & ") AND id = " & orderID & " GROUP BY ticket"

        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()

            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            While mReader.Read()
                mSQL = "INSERT INTO orders_tickets (order_id, ticket) VALUES (" & orderID & "," & mReader.GetValue(0) & ")"
                mQuery.NonQuery(mSQL)
            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            Call AppEventLog(ex, mSQL)
            mConn.Dispose()
        End Try

        ' Runs after the inserts, so a ticket emptied by ChangeTicket or RemoveItem loses its row.
        mSQL = "DELETE FROM orders_tickets WHERE order_id = " & orderID & " AND ticket NOT IN (SELECT ticket FROM pending_order WHERE id = " & orderID & ")"
        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Grand total is subtotal plus tax minus discount, floored at 0. The discount is formatted as
    ''' currency and parsed back, which rounds it to the currency's decimal places: 3.3333 becomes
    ''' 3.33. With reverseTax True no tax is added. Example: subtotal 20.00, tax 1.60 and discount
    ''' 5.00 give 16.60; a discount above subtotal plus tax gives 0.
    ''' </summary>
    Public Function GetGrandTotal(ByVal orderID As Integer, ByVal taxRate As Decimal, Optional ByVal ticketID As Integer = 1, Optional ByVal prefix As String = "menu_", Optional ByVal reverseTax As Boolean = False) As Object
        Dim grandTotal As Decimal
        If reverseTax = False Then
            ' GetSubTotal runs with reverseTax False here, so the reverse tax it removes is added
            ' back by GetTaxTotal.
            grandTotal = GetSubTotal(orderID, ticketID) + GetTaxTotal(orderID, taxRate, ticketID, prefix) - CType(Format(getDiscount(orderID, ticketID), "c"), Decimal)
        Else
            ' The reverseTax branch adds no tax to the subtotal.
            grandTotal = GetSubTotal(orderID, ticketID) - CType(Format(getDiscount(orderID, ticketID), "c"), Decimal)
        End If
        If grandTotal < 0 Then
            grandTotal = 0
        End If
        Return grandTotal
    End Function

    ''' <summary>
    ''' Gratuity on one of two bases, chosen by the gratuityTax setting. With 'Y' the base is the
    ''' grand total plus the discount; otherwise it is the subtotal. gratuityRate is a fraction, not
    ''' a percent: a 40.00 base at 0.18 gives 7.20.
    ''' </summary>
    Public Function GetGratuity(ByVal orderID As Integer, ByVal taxRate As Decimal, ByVal ticketID As Integer, ByVal gratuityRate As Decimal) As Object
        Dim tip, subTotal As Decimal
        mSQL = "SELECT gratuityTax FROM settings_pos"
        ' The setting comes from settings_pos; any value other than 'Y' uses the subtotal.
        If mQuery.SelectString(mSQL, 0) = "Y" Then
            subTotal = GetGrandTotal(orderID, taxRate, ticketID) + getDiscount(orderID, ticketID)
        Else
            subTotal = GetSubTotal(orderID, ticketID)
        End If
        tip = subTotal * gratuityRate
        ' Formatting with {0:c} and converting back rounds the tip to the currency's decimal
        ' places: 7.2345 becomes 7.23.
        Return CType(String.Format("{0:c}", tip), Decimal)

    End Function

End Class
