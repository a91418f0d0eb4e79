Imports AxGIFTCARDOCX.AxGiftCard
Imports AxINTEGRATEDPAYMENTSOCX.AxEvveTia
Imports AxINTEGRATEDPAYMENTSOCX.AxBatchNet
Imports AxCASSCALELib.AxCasscale


Imports DPFP
Imports DPFP.Capture
Imports DPFP.Processing
Imports Calrimex.POS.CLOCK
Imports MELRATRA


Partial Public Class frmLogin
    Inherits System.Windows.Forms.Form

#Region "Customized"

    ' POS

#End Region


#Region "Time Clock"
    ''' <summary>
    ''' Imports orders waiting on a remote MySQL order database into the local POS database, then
    ''' calls PrintOnline to print them. It runs only when the online settings mark importing active
    ''' and name this terminal. It reads the remote orders_pending rows with status W through one
    ''' open reader. For each row it creates a local order ID, finds or copies the customer, and
    ''' copies the address. It then writes the local order, its ticket and, when the order was paid
    ''' online, an invoice row, and copies each open item with its options. Afterwards it adds a
    ''' takeout or delivery fee, any tip and a VIP link, and marks the remote rows C and the local
    ''' order R.
    ''' </summary>
    Private Sub OnlineOrderCheck()
        ' Query works against the local database (connStr); every GetSetting, SelectX and NonQuery
        ' call on it reads or writes local tables, while My_Query and My_Query_cust below talk to
        ' the remote MySQL databases.
        Dim Query As New Query(connStr)
        Dim RunOnline As Boolean
        ' Decide to run online
        RunOnline = (Query.GetSetting("online_active", "settings_online", False, "") = "Y") And (Query.GetSetting("terminal", "settings_online", False, "") = My.Settings.terminal)
        ' Both conditions must hold: online_active is Y and this terminal's name equals the
        ' configured terminal. Otherwise the whole import, including the final PrintOnline call,
        ' is skipped.
        If RunOnline = True Then

            ' Clears the run_online user setting and persists it with Save before any remote work
            ' starts, so it stays False even if the import later throws.
            My.Settings.run_online = False
            My.Settings.Save()

            ' My sql will take the new orders and send EMAIL to user if info is available and update the order as pending in local DB
            Dim My_server As String
            ' All remote connection details come from the local settings_online table; the order
            ' database and the customer database share server and credentials and differ only in
            ' database name.
            My_server = Query.GetSetting("db_server", "settings_online", False, "")
            Dim My_username As String
            My_username = Query.GetSetting("db_username", "settings_online", False, "")
            Dim My_pass As String
            My_pass = Query.GetSetting("db_password", "settings_online", False, "")
            Dim My_database As String
            My_database = Query.GetSetting("db_database", "settings_online", False, "")
            Dim My_custdb As String
            My_custdb = Query.GetSetting("db_custdb", "settings_online", False, "")
            Dim My_connection_string As String
            ' The same server, user and password are reused for the customer-database string built
            ' just below; changing one setting affects both connections.
            My_connection_string = "server=" & My_server & ";username=" & My_username & ";password=" & My_pass & ";database=" & My_database
            Dim My_Connect As New MySql.Data.MySqlClient.MySqlConnection(My_connection_string)
            ' My_Connect is kept for the long-lived reader over waiting orders, while My_Query
            ' issues one-off remote statements; mixing them up would run a second command on a
            ' connection that still has an open reader.
            Dim My_Query As New QueryMySQL(My_connection_string)
            Dim My_connection_cust As String
            My_connection_cust = "server=" & My_server & ";username=" & My_username & ";password=" & My_pass & ";database=" & My_custdb
            Dim My_Connect_cust As New MySql.Data.MySqlClient.MySqlConnection(My_connection_cust)
            Dim My_Query_cust As New QueryMySQL(My_connection_cust)

            Dim SQL As String

            ' check order available and if there update status online

            ' Insert order ID
            Dim order_id As Integer

            ' Stamps the remote updated table with the current time as a 14-digit year-to-second
            ' string before any orders are read.
            SQL = "UPDATE updated SET time_updated = '" & Format(Now, "yyyyMMddHHmmss") & "'"
            My_Query.NonQuery(SQL)

            ' Column order here fixes the reader indexes used below: 0 id, 1 method, 2 paid, 3
            ' ready_date, 4 customer_id, 5 address_id, 6 scheduled, 7 tip.
            SQL = "SELECT id, method, paid, ready_date, customer_id, address_id, scheduled, tip FROM orders_pending WHERE status = 'W'"
            Try
                Dim SQL2 As String
                Dim SQL3 As String
                Dim SQL4 As String
                Dim SQL5 As String
                Dim VIP As VIPCard
                Dim CustID, AddrID, SoftID, trackID As Integer
                Dim CustLocalID As Integer
                Dim Method, Paid, sendEmail, SchedOrder As String
                Dim strTMP As String
                Dim readyDate As String
                Dim uniqueID As Integer
                Dim TipDesc As String
                Dim TipID As Integer
                Dim invoice_id As Integer

                Dim scannedVipCard As String

                ' The outer reader stays open on My_Connect for the whole loop, which is why item
                ' and option reads below open their own connections (a MySQL connection allows one
                ' open reader at a time).
                My_Connect.Open()
                Dim My_Command As New MySql.Data.MySqlClient.MySqlCommand(SQL, My_Connect)
                Dim My_DataReader As MySql.Data.MySqlClient.MySqlDataReader
                My_DataReader = My_Command.ExecuteReader
                ' Always call Read before accessing data.
                Do While My_DataReader.Read()

                    ' Get next uniqueID from online created order
                    SoftID = My_DataReader.GetValue(0)
                    ' SoftID, CustID and AddrID start as remote IDs; AddrID is later overwritten
                    ' with the local address ID.
                    Method = My_DataReader.GetString(1)
                    Paid = My_DataReader.GetString(2)
                    readyDate = My_DataReader.GetString(3)
                    CustID = My_DataReader.GetValue(4)
                    AddrID = My_DataReader.GetValue(5)
                    SchedOrder = My_DataReader.GetString(6)
                    ' A scheduled order (Y) gets N, any other value gets Y; this value is written
                    ' into the local sched_print column.
                    If SchedOrder = "Y" Then
                        sendEmail = "N"
                    Else
                        sendEmail = "Y"
                    End If

                    ' Each remote order gets a fresh local order ID, so importing the same remote
                    ' row twice would create two local orders; only the later status change to C
                    ' keeps it from being read again.
                    order_id = Order.CreateOrderID("Online")
                    ' trackID and VIP are reset per order so a VIP card found for the previous
                    ' customer is not linked to this one.
                    trackID = 0
                    VIP = New VIPCard()

                    ' Local customers carry the remote customer ID in online_id; the code treats a
                    ' result of 0 as no local copy yet.
                    SQL3 = "SELECT customer_id FROM customers WHERE online_id = " & CustID
                    CustLocalID = Query.SelectInteger(SQL3, 0)
                    ' Case 0 copies the customer from the remote customer database first; any
                    ' other value reuses that local customer. Both branches then copy the address
                    ' the same way.
                    Select Case CustLocalID
                        Case 0
                            ' Action For Customer
                            strTMP = "SELECT AES_DECRYPT(fname,'PASSPHRASE_PLACEHOLDER'), AES_DECRYPT(lname,'PASSPHRASE_PLACEHOLDER')," &
                                  " AES_DECRYPT(email,'PASSPHRASE_PLACEHOLDER'), AES_DECRYPT(phone,'PASSPHRASE_PLACEHOLDER'), regdate" &
                                  " FROM customers" &
                                  " WHERE userID = " & CustID

                            ' Each My_Query_cust.SelectString call reruns strTMP and takes one
                            ' column, so the remote row is fetched five times. Values decrypted
                            ' remotely with AES_DECRYPT are escaped and re-encrypted locally with
                            ' ENCRYPTBYPASSPHRASE, and regdate is copied as plain text.
                            SQL3 = "INSERT INTO customers (fname, lname, email, phone, regdate, online_id" &
                                   ") VALUES (" &
                                   "ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 0)) & "')," &
                                   "ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 1)) & "')," &
                                   "ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 2)) & "')," &
                                   "ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 3)) & "')," &
                                   "'" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 4)) & "'," & CustID & ")"
                            ' online_id is set to CustID, so the re-select just below finds the
                            ' row that was just inserted.
                            Query.NonQuery(SQL3)

                            ' Get Customer Local ID
                            SQL3 = "SELECT customer_id FROM customers WHERE online_id = " & CustID
                            ' CustLocalID must be the new local ID before the address insert and
                            ' the order row use it.
                            CustLocalID = Query.SelectInteger(SQL3, 0)

                            ' Check for sync_vip, if yes, check customer card
                            If Query.GetSetting("hosted_vip", "settings_vip", False, "") = "Y" Then
                                strTMP = "SELECT AES_DECRYPT(vip_number,'PASSPHRASE_PLACEHOLDER') FROM customers WHERE userID = " & CustID
                                scannedVipCard = My_Query_cust.SelectString(strTMP, 0)
                                If scannedVipCard <> "" Then
                                    Dim cartID As Integer
                                    ' CheckCard returns a card ID, and 0 is treated as no matching
                                    ' card; an empty remote VIP number skips the lookup entirely.
                                    cartID = VIP.CheckCard(scannedVipCard)
                                    If cartID <> 0 Then
                                        ' The card is stored on the local customer, and trackID
                                        ' keeps it so the invoice can be added to the card once
                                        ' the order is known to be paid.
                                        SQL3 = "UPDATE customers SET vip_card_id = " & cartID & " WHERE customer_id = " & CustLocalID
                                        Query.NonQuery(SQL3)
                                        ' If cart with V-... is available, associate V-card-customer with the new transaction
                                        trackID = cartID
                                    End If
                                End If
                            End If


                            strTMP = "SELECT AES_DECRYPT(address1,'PASSPHRASE_PLACEHOLDER'), AES_DECRYPT(address2," & "'PASSPHRASE_PLACEHOLDER'), city, state, zipcode, AES_DECRYPT(phone,'PASSPHRASE_PLACEHOLDER') FROM customers_addresses WHERE address_id = " & AddrID
                            SQL4 = "INSERT INTO customers_addresses (address1, address2, city, state, zipcode, phone, customer_id, online_id) VALUES (" &
                                   "ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 0)) & "')," &
                                   "ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 1)) & "')," &
                                   "'" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 2)) & "'," &
                                   "'" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 3)) & "'," &
                                   "'" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 4)) & "'," &
                                   "ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 5)) & "')," &
                                   CustLocalID & "," & AddrID & ")"
                            ' A new local address row is created for every imported order, even
                            ' when an identical one was imported earlier.
                            Query.NonQuery(SQL4)

                            ' Get Address Local ID
                            SQL4 = "SELECT MAX(address_id) FROM customers_addresses"
                            ' Takes the highest address_id as the row just inserted; this holds
                            ' only while no other insert into customers_addresses happens between
                            ' the two statements.
                            AddrID = Query.SelectInteger(SQL4, 0)

                        Case Else

                            ' Same VIP lookup as for a new customer, but CustLocalID already comes
                            ' from the earlier select.
                            If Query.GetSetting("hosted_vip", "settings_vip", False, "") = "Y" Then
                                strTMP = "SELECT AES_DECRYPT(vip_number,'PASSPHRASE_PLACEHOLDER') FROM customers WHERE userID = " & CustID
                                scannedVipCard = My_Query_cust.SelectString(strTMP, 0)
                                If scannedVipCard <> "" Then
                                    Dim cartID As Integer
                                    cartID = VIP.CheckCard(scannedVipCard)
                                    If cartID <> 0 Then
                                        SQL3 = "UPDATE customers SET vip_card_id = " & cartID & " WHERE customer_id = " & CustLocalID
                                        Query.NonQuery(SQL3)
                                        ' If cart with V-... is available, associate V-card-customer with the new transaction
                                        trackID = cartID
                                    End If
                                End If
                            End If


                            ' Identical to the new-customer address copy; keep both branches in
                            ' step when changing columns.
                            strTMP = "SELECT AES_DECRYPT(address1,'PASSPHRASE_PLACEHOLDER'), AES_DECRYPT(address2," & "'PASSPHRASE_PLACEHOLDER'), city, state, zipcode, AES_DECRYPT(phone,'PASSPHRASE_PLACEHOLDER') FROM customers_addresses WHERE address_id = " & AddrID
                            SQL4 = "INSERT INTO customers_addresses (address1, address2, city, state, zipcode, phone, customer_id, online_id" &
                                   ") VALUES (" &
                                   "ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 0)) & "')," &
                                   "ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 1)) & "')," &
                                   "'" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 2)) & "'," &
                                   "'" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 3)) & "'," &
                                   "'" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 4)) & "'," &
                                   "ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(My_Query_cust.SelectString(strTMP, 5)) & "')," &
                                   CustLocalID & "," & AddrID & ")"
                            Query.NonQuery(SQL4)

                            ' Get Address Local ID
                            SQL4 = "SELECT MAX(address_id) FROM customers_addresses"
                            ' As above, MAX(address_id) is taken to be the address just inserted.
                            AddrID = Query.SelectInteger(SQL4, 0)


                    End Select

                    ' The local order is created with status W, online Y and terminal 'Online'. It
                    ' is tied to the local customer and address IDs, not the remote ones.
                    SQL4 = "INSERT INTO orders_pending (id, terminal, method, paid, status, online, ready_date, customer_id, address_id, sched_print, scheduled) VALUES (" & order_id & "," & "'Online','" & Query.EscapeString(Method) & "','" & Query.EscapeString(Paid) & "','W','Y','" & Query.EscapeString(readyDate) & "'," & CustLocalID & "," & AddrID & ",'" & sendEmail & "','" & Query.EscapeString(SchedOrder) & "')"
                    Query.NonQuery(SQL4)
                    ' Every imported order gets exactly one ticket, numbered 1, with the same paid
                    ' flag.
                    SQL4 = "INSERT INTO orders_tickets (order_id, ticket, paid) VALUES (" & order_id & ",1,'" & Query.EscapeString(Paid) & "')"
                    Query.NonQuery(SQL4)

                    ' ADD to orders table if order is paid online
                    If Paid = "Y" Then
                        ' Insert Invoice ID
                        invoice_id = Order.CreateInvoiceID("Online")

                        ' The remote orders_pos row is found by the remote order ID (SoftID); the
                        ' column indexes below follow this column list.
                        SQL = "SELECT invoice_id, order_id, terminal, billing_fname, billing_lname, order_address, order_city, order_state, order_zipcode, order_phone, order_date, ready_date, method, subtotal, taxtotal, grand_total, customer_id, status, credit_paid, online_invoice, notes FROM orders_pos WHERE order_id = " & SoftID

                        ' Each SelectString or SelectDecimal call reruns the query for one column.
                        ' Columns 1, 2, 11, 12, 16 and 17 are replaced by the local order ID,
                        ' 'Online', the pending row's ready date and method, CustLocalID and
                        ' status 'C'. The remote invoice_id (column 0) becomes online_invoice.
                        SQL4 = "INSERT INTO orders (invoice_id, order_id, terminal, billing_fname, billing_lname, order_address, order_city, order_state, order_zipcode, order_phone, order_date, ready_date, method, subtotal, taxtotal, grand_total, customer_id, status, credit_paid, online_invoice, notes, order_datetime) VALUES (" & invoice_id & "," & order_id & "," & "'Online','" & Query.EscapeString(My_Query.SelectString(SQL, 3)) & "','" & Query.EscapeString(My_Query.SelectString(SQL, 4)) & "','" & Query.EscapeString(My_Query.SelectString(SQL, 5)) & "','" & Query.EscapeString(My_Query.SelectString(SQL, 6)) & "','" & Query.EscapeString(My_Query.SelectString(SQL, 7)) & "','" & Query.EscapeString(My_Query.SelectString(SQL, 8)) & "','" & Query.EscapeString(My_Query.SelectString(SQL, 9)) & "','" & Query.EscapeString(My_Query.SelectString(SQL, 10)) & "','" & Query.EscapeString(readyDate) & "','" & Query.EscapeString(Method) & "'," & My_Query.SelectDecimal(SQL, 13) & "," & My_Query.SelectDecimal(SQL, 14) & "," & My_Query.SelectDecimal(SQL, 15) & "," & CustLocalID & "," & "'C'," & My_Query.SelectDecimal(SQL, 18) & "," & Convert.ToInt64(My_Query.SelectString(SQL, 0)) & ",'" & Query.EscapeString(My_Query.SelectString(SQL, 20)) & "',CURRENT_TIMESTAMP)"

                        Query.NonQuery(SQL4)

                    End If

                    ' Copy Item to local DB for print
                    SQL = "SELECT id, terminal, itemID, quantity, special_id, unique_id FROM online_order WHERE status = 'O' AND id = " & SoftID
                    ' A separate connection is needed because My_DataReader still holds My_Connect
                    ' open.
                    Dim My_Connect3 As New MySql.Data.MySqlClient.MySqlConnection(My_connection_string)
                    Try

                        My_Connect3.Open()
                        Dim My_Command3 As New MySql.Data.MySqlClient.MySqlCommand(SQL, My_Connect3)
                        Dim My_DataReader3 As MySql.Data.MySqlClient.MySqlDataReader
                        Dim Special_Note As String

                        My_DataReader3 = My_Command3.ExecuteReader

                        Do While My_DataReader3.Read

                            ' Menu data comes from the local database by the item's itemID (reader
                            ' column 2). Each SelectX call below reruns this query for one column,
                            ' and menu_name (index 2) is never used.
                            SQL3 = "SELECT a.item_price, a.item_name, b.menu_name, b.print_priority, a.printer, a.printer2, a.taxable, a.printer3 FROM menu_items AS a, menu_menus AS b WHERE a.item_id = '" & Convert.ToInt64(My_DataReader3.GetValue(2)) & "' AND b.menu_id = a.menu_id"
                            Special_Note = Query.SelectString(SQL3, 1)

                            ' Get next uniqueID from MELRATRA
                            uniqueID = Order.GetUniqueID("Online")

                            ' Insert into pending_order
                            SQL3 = "INSERT INTO pending_order (unique_id, id, terminal, timestamp, itemID, price, quantity, item_name, special_id, print_priority, printer1, printer2, taxcode, datetime_inserted, printer3) VALUES (" & uniqueID & "," & order_id & "," & "'Online'," & Time.returnTimeStamp(Now) & "," & Convert.ToInt64(My_DataReader3.GetValue(2)) & "," & Query.SelectDecimal(SQL3, 0) & "," & Convert.ToDecimal(My_DataReader3.GetValue(3)) & ",'" & Query.EscapeString(Special_Note) & "'," & Convert.ToInt64(My_DataReader3.GetValue(4)) & "," & Query.SelectInteger(SQL3, 3) & "," & Query.SelectInteger(SQL3, 4) & "," & Query.SelectInteger(SQL3, 5) & "," & Query.SelectInteger(SQL3, 6) & "," & " CURRENT_TIMESTAMP," & Query.SelectInteger(SQL3, 7) & ")"

                            ' Inserts a local line with the price from column 0 and the name from
                            ' column 1. print_priority, printer1, printer2, taxcode and printer3
                            ' come from columns 3, 4, 5, 6 and 7. Quantity (reader column 3) and
                            ' special_id (column 4) come from the remote item.
                            Query.NonQuery(SQL3)

                            ' Copy Option on local DB for print
                            Dim My_Connect2 As New MySql.Data.MySqlClient.MySqlConnection(My_connection_string)
                            ' Options belong to a remote item through its unique_id (reader column
                            ' 5). They are stored under the local uniqueID so they attach to the
                            ' line just inserted.
                            SQL = "SELECT id, terminal, optionID, unique_id, qty_mod FROM online_options WHERE status = 'O' AND unique_id = " & Convert.ToInt64(My_DataReader3.GetValue(5))
                            Try
                                My_Connect2.Open()
                                Dim My_Command2 As New MySql.Data.MySqlClient.MySqlCommand(SQL, My_Connect2)
                                Dim My_DataReader2 As MySql.Data.MySqlClient.MySqlDataReader
                                Dim Special_Note2 As String
                                Dim my_price2 As Decimal

                                My_DataReader2 = My_Command2.ExecuteReader
                                Do While My_DataReader2.Read
                                    ' Option name and base price are read from the local
                                    ' menu_options by the remote option ID.
                                    SQL2 = "SELECT option_price, option_name FROM menu_options WHERE option_id = " & Convert.ToInt64(My_DataReader2.GetValue(2))
                                    Special_Note2 = Query.SelectString(SQL2, 1)
                                    my_price2 = Query.SelectDecimal(SQL2, 0)

                                    ' A nonzero qty_mod multiplies the base price; for example a
                                    ' 0.50 option with qty_mod 3 stores 1.50. qty_mod 0 keeps the
                                    ' base price.
                                    If My_DataReader2.GetValue(4) <> 0 Then
                                        my_price2 = My_DataReader2.GetValue(4) * my_price2

                                    End If

                                    ' The local option row carries the item's local uniqueID and
                                    ' the local order ID, and also keeps qty_mod.
                                    SQL2 = "INSERT INTO pending_options (unique_id, id, terminal, timestamp, optionID, price, option_name, qty_mod, datetime_inserted) VALUES (" & uniqueID & "," & order_id & "," & "'Online'," & Time.returnTimeStamp(Now) & "," & Convert.ToInt64(My_DataReader2.GetValue(2)) & "," & my_price2 & ",'" & Query.EscapeString(Special_Note2) & "'," & Convert.ToDecimal(My_DataReader2.GetValue(4)) & "," & "CURRENT_TIMESTAMP)"
                                    Query.NonQuery(SQL2)

                                    ' Update online option as Complete
                                    SQL = "UPDATE online_options SET status = 'C' WHERE unique_id = '" & Convert.ToInt64(My_DataReader2.GetValue(3)) & "'"
                                    ' Marks remote options C by the item's unique_id, so every
                                    ' option of that item is closed at once.
                                    My_Query.NonQuery(SQL)
                                Loop

                                ' Closing the reader before the connection frees it. This runs
                                ' once per item, so each item opens and closes its own option
                                ' connection.
                                My_DataReader2.Close()
                                My_Connect2.Close()
                                My_Connect2.Dispose()
                            Catch ex As Exception
                                ' An option failure is logged and the item loop continues. The
                                ' item is still marked C below, so options not yet copied stay
                                ' open remotely.
                                ErrorLog.AppEventLog(ex, "")
                                My_Connect2.Dispose()
                            End Try

                            ' Update online order as Complete
                            SQL = "UPDATE online_order SET status = 'C' WHERE unique_id = '" & Convert.ToInt64(My_DataReader3.GetValue(5)) & "'"
                            ' Marks the remote item C by its unique_id once its options have been
                            ' handled.
                            My_Query.NonQuery(SQL)

                            ' if there is no available order from online then update order as Ready
                            SQL = "SELECT null FROM online_order WHERE status = 'O' AND id = " & Convert.ToInt64(My_DataReader3.GetValue(0))
                            ' When no open remote items remain for this remote order (reader
                            ' column 0), the local order moves to R; it is set to R again after
                            ' fees and tip.
                            If My_Query.NumRows(SQL) = 0 Then
                                SQL2 = "UPDATE orders_pending SET status = 'R' WHERE id = " & order_id
                                Query.NonQuery(SQL2)

                            End If
                        Loop

                        ' Closes only the item connection; the outer order reader is still in use.
                        My_DataReader3.Close()
                        My_Connect3.Close()
                        My_Connect3.Dispose()
                    Catch ex As Exception
                        ' An item-level failure is logged, and fees, tip and status updates for
                        ' this order still run.
                        ErrorLog.AppEventLog(ex, "")
                        My_Connect3.Dispose()
                    End Try

                    ' If there is tip add tip item for this order
                    ' Retrieve the cart so we can add the items to the cart
                    Dim mycart As New Cart(connStr)
                    Dim mycart_item As DataTable
                    Dim mycart_cust As DataTable
                    ' The cart is loaded after all items are copied, so the fee totals below
                    ' include every imported item. The tip is inserted later, so it is never part
                    ' of the fee base.
                    mycart.LoadCart(mycart_item, mycart_cust, order_id)

                    ' Method T adds the fee labelled Takeout Fee, method V the fee labelled
                    ' Delivery Fee, and any other method adds neither. A unique ID is taken even
                    ' when the fee setting is 0.
                    If Method = "T" Then
                        Dim TakeoutFeeID As Integer
                        TakeoutFeeID = Order.GetUniqueID("Online")

                        ' A fee setting of 0 turns the fee off.
                        If Query.GetSettingNum("takeoutFee", "settings_pos") <> 0 Then
                            Dim TakeoutFee As Decimal

                            ' It has got to be calculated not just from subtotal
                            If Query.GetSetting("takeoutFeeType", "settings_pos", False, "") = "F" Then
                                ' Type F adds the setting as a fixed amount.
                                mycart.AddFee(order_id, Query.GetSettingNum("takeoutFee", "settings_pos"), TakeoutFeeID, "Online", "Takeout Fee")
                            Else
                                ' Any other type treats the setting as a multiplier on subtotal
                                ' plus tax. For example, subtotal 20.00 and tax 1.60 with a
                                ' setting of 0.05 give 1.08.
                                TakeoutFee = (mycart.GetSubTotal(order_id, mycart_item, mycart_cust, 1, False) + mycart.GetTaxTotal(order_id, mycart_item, mycart_cust, 0)) * Query.GetSettingNum("takeoutFee", "settings_pos")
                                mycart.AddFee(order_id, TakeoutFee, TakeoutFeeID, "Online", "Takeout Fee")
                            End If


                        End If
                    ElseIf Method = "V" Then
                        Dim DeliveryFeeID As Integer
                        DeliveryFeeID = Order.GetUniqueID("Online")

                        If Query.GetSettingNum("deliveryFee", "settings_pos") <> 0 Then
                            Dim DeliveryFee As Decimal

                            ' It has got to be calculated not just from subtotal
                            If Query.GetSetting("deliveryFeeType", "settings_pos", False, "") = "F" Then
                                ' Type F adds the delivery setting as a fixed amount.
                                mycart.AddFee(order_id, Query.GetSettingNum("deliveryFee", "settings_pos"), DeliveryFeeID, "Online", "Delivery Fee")
                            Else
                                ' Same multiplier rule as the takeout fee: (subtotal + tax) ×
                                ' setting.
                                DeliveryFee = (mycart.GetSubTotal(order_id, mycart_item, mycart_cust, 1, False) + mycart.GetTaxTotal(order_id, mycart_item, mycart_cust, 0)) * Query.GetSettingNum("deliveryFee", "settings_pos")
                                mycart.AddFee(order_id, DeliveryFee, DeliveryFeeID, "Online", "Delivery Fee")
                            End If

                        End If

                    End If

                    ' Adding Tip
                    If My_DataReader.GetDecimal(7) <> 0 Then
                        ' The tip comes from the outer reader's column 7 and is only added when
                        ' nonzero.
                        TipDesc = "Online Tip"
                        TipID = Order.GetUniqueID("Online")
                        ' The tip becomes its own pending_order line with itemID 0, quantity 1,
                        ' special_id, priority, printers and taxcode all 0; printer3 is left out
                        ' of the column list.
                        SQL3 = "INSERT INTO pending_order (unique_id, id, terminal, timestamp, itemID, price, quantity, item_name, special_id, print_priority, printer1, printer2, taxcode, datetime_inserted" &
                                   ") VALUES (" _
                                   & TipID & "," & order_id & "," & "'Online'," & Time.returnTimeStamp(Now) &
                                   ",'0'," & My_DataReader.GetDecimal(7) &
                                   "," & 1 &
                                   ",'" & TipDesc & "'," &
                                   "0,0,0,0,0,CURRENT_TIMESTAMP)"

                        Query.NonQuery(SQL3)
                    End If


                    ' invoice_id is only assigned in this iteration when Paid is Y. Checking Paid
                    ' here keeps a previous order's invoice ID from being added to the card.
                    If (trackID <> 0) And (Paid = "Y") Then
                        VIP.AddOrder(invoice_id)
                    End If

                    ' update order online as complete online and ready local

                    SQL = "UPDATE orders_pending SET status = 'C' WHERE id = " & Convert.ToInt64(My_DataReader(0))
                    ' Marks the remote order C by its remote id (outer reader column 0), so it is
                    ' not returned as W on the next run.
                    My_Query.NonQuery(SQL)
                    ' Sets the local order to R unconditionally, whatever the item check above
                    ' decided.
                    SQL5 = "UPDATE orders_pending SET status = 'R' WHERE id = " & order_id
                    Query.NonQuery(SQL5)

                Loop

                ' Runs only after every waiting order has been processed; an exception skips it
                ' and goes to the catch.
                My_Command.Dispose()
                My_Connect.Close()
                My_Connect.Dispose()
            Catch ex As Exception
                ' SQL is logged with the exception, but it holds the last statement assigned to
                ' it, which may be an inner item or option statement rather than the one that
                ' failed.
                ErrorLog.AppEventLog(ex, SQL)
                My_Connect.Dispose()
            End Try

            ' Printing
            PrintOnline()


        End If

    End Sub
#End Region

End Class
