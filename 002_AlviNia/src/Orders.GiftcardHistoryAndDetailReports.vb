' Builds receipt-printer text for a gift card's history and for the end-of-day reports, returning
' each report as one string of ESC-prefixed printer codes and lines padded by MakePrintString.
' Each function either reads rows through the shared mConn, mCommand and mReader fields or runs
' single-value queries through mQuery, then appends one formatted line per row in query order. The
' end-of-day reports look only at orders and sales still marked eod_status 'O', so they cover the
' business day not yet closed out. The category report also writes one end_of_day_sales row per
' category under the newest end_of_day id, so an end_of_day row should exist before it runs.
' Because the connection, command, reader and mSQL fields are shared, these functions must not run
' at the same time.
Imports Microsoft.VisualBasic.Compatibility
Imports MySql.Data.MySqlClient
Imports System.Globalization

Partial Public Class Orders

    ''' <summary>
    ''' Returns the history receipt for one gift card: a masked card number, then one line per
    ''' completed transaction, optionally limited to transactions after startDate.
    ''' </summary>
    Public Function CreateGiftcardHistory(ByVal giftcardID As Integer,
                                          ByVal startDate As String)
        ' ESC, character 27, starts every printer control sequence appended below.
        Dim esc As New VB6.FixedLengthString(1) : esc.Value = Chr(27)
        Dim date_condition As String = ""

        '----- Receipt header & giftcard number --------------------------------
        Dim receiptString As String = esc.Value & "|cA" & esc.Value &
                "|3CGiftcard History" & vbCrLf & Format(Now(), "g") &
                vbCrLf & vbCrLf
        Dim giftcardNumber As String
        ' The number is decrypted by MySQL's AES_DECRYPT. Only its last four characters are
        ' printed, behind twelve X's.
        mSQL = "SELECT AES_DECRYPT(giftcard_num,'" & My.Settings.aesKey & "') FROM giftcards WHERE giftcard_id = " & giftcardID
        giftcardNumber = "XXXXXXXXXXXX" & Right(mQuery.SelectString(mSQL, 0), 4)
        receiptString &= esc.Value & "|NGiftcard Number: " & giftcardNumber & vbCrLf & vbCrLf

        '----- Add transactions -----------------------------------------------
        Dim transLine As String
        Dim transDateString As String
        Dim transAmtString As String
        ' With an empty startDate every completed transaction is listed. Otherwise only rows
        ' strictly later than startDate are listed, and the value is bound as a parameter rather
        ' than joined into the SQL.
        If startDate <> "" Then date_condition = " AND date > @startDate"

        mSQL = "SELECT date, amount FROM giftcards_trans WHERE status = 'C' " &
               "AND giftcard_id = " & giftcardID & date_condition
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            If startDate <> "" Then mCommand.Parameters.AddWithValue("@startDate", startDate)
            mReader = mCommand.ExecuteReader
            Do While mReader.Read
                ' The date column is read as a yyyyMMddHHmmss digit string. Characters 5-6, 7-8
                ' and 1-4 become MM/dd/yyyy, and characters 9-12 become HH:mm, so the seconds are
                ' dropped.
                transDateString = Mid(mReader.GetString(0), 5, 2) & "/" & Mid(mReader.GetString(0), 7, 2) & "/" &
                        Mid(mReader.GetString(0), 1, 4) & " " & Mid(mReader.GetString(0), 9, 2) &
                        ":" & Mid(mReader.GetString(0), 11, 2)
                transAmtString = Format(mReader.GetDecimal(1), "c")
                ' Unlike the other reports, this line width is fixed at 42 characters rather than
                ' taken from register_chars.
                receiptString &= MakePrintString(42, transDateString, transAmtString) & vbCrLf
            Loop
            ' HasRows is still valid after the loop, so an empty result adds a single placeholder
            ' line.
            If Not mReader.HasRows Then
                receiptString &= "No giftcard history." & vbCrLf
            End If
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ' The failing SQL is logged, the connection is released, and the exception is rethrown
            ' to the caller.
            ErrorLog.AppEventLog(ex, mSQL)
            mConn.Dispose()
            Throw
        End Try

        receiptString &= vbCrLf
        receiptString &= esc.Value & "|fP"
        Return receiptString
    End Function

    ''' <summary>
    ''' Prints one line per hour, from the hour of the earliest open order up to the current hour,
    ''' giving the order count and completed-sales total for that hour.
    ''' </summary>
    Public Function CreateEndOfDayReportHourly(ByVal managerID As Integer)
        Dim esc As New VB6.FixedLengthString(1) : esc.Value = Chr(27)

        '----- Receipt header -------------------------------------------------
        Dim receiptString As String = esc.Value & "|cA" & esc.Value & "|3CEnd of Day Hourly Report" & vbCrLf &
                                      Format(Now(), "g") & vbCrLf & vbCrLf

        ' When the connection string contains this text, a training-mode banner follows the
        ' header.
        If InStr(mConnString, "melratra_trainer") Then
            receiptString = String.Concat(receiptString, vbCrLf, esc.Value, "|cA", "*** TRAINING MODE ***", vbCrLf, vbCrLf, esc.Value, "|N")
        End If

        '----- Starting Timestamp ---------------------------------------------
        Dim startDate As Double
        mSQL = "SELECT order_date FROM orders WHERE eod_status = 'O' " &
                "ORDER BY order_date LIMIT 1"
        Dim start_date As String = mQuery.SelectString(mSQL, 0)
        ' Keeps only yyyyMMddHH and zeroes the minutes and seconds, so the report starts on the
        ' hour. For example, yyyyMMdd143012 becomes yyyyMMdd140000. With no order of
        ' eod_status 'O' there is no hour to report, and the empty report is returned.
        If String.IsNullOrEmpty(start_date) Then Return receiptString & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & "|N"
        start_date = start_date.Substring(0, 10) & "0000"
        ' The timestamp string is stored as a Double. From here on, comparisons and the
        ' end-of-hour arithmetic are numeric.
        startDate = start_date

        '----- Do sales report for the day then increment the hour ------------
        ' Run this until you get to an hour that hasn't been closed out yet.
        While startDate < Format(Now(), "yyyyMMddHHmmss")
            ' Adding 5959 gives the last second of the hour, for example ...140000 + 5959 =
            ' ...145959. BETWEEN includes both ends.
            Dim stopDate As Double = startDate + 5959

            mSQL = "SELECT SUM(grand_total), COUNT(*) FROM orders WHERE order_date " &
                    "BETWEEN " & startDate & " AND " & stopDate & " AND status = 'C'"
            ' The same query is run twice, once for each column.
            Dim grandTotal As Decimal = mQuery.SelectDecimal(mSQL, 0)
            Dim orderCount As Integer = mQuery.SelectInteger(mSQL, 1)
            ' On a 14-digit value, characters 8-11 are HHmm, so a line reads like "1400-1459 (3)".
            Dim startHour As String = startDate.ToString.Substring(8, 4)
            Dim stopHour As String = stopDate.ToString.Substring(8, 4)
            ' Hours with a zero total are left off the receipt even when orders fall in them.
            If grandTotal <> 0 Then
                receiptString = String.Concat(receiptString, esc.Value,
                         "|N", MakePrintString(My.Settings.register_chars, startHour & "-" & stopHour & " (" & orderCount & ")", Format(grandTotal, "c")), vbCrLf)
            End If

            ' The hour is advanced through DateTime rather than by adding 10000 to the number, so
            ' 23:00 rolls over to 00:00 of the next day instead of becoming hour 24. The string is
            ' built month/day/year and parsed with that exact format, independent of the current
            ' culture.
            Dim dtString As String = startDate.ToString.Substring(4, 2) &
                                        "/" & startDate.ToString.Substring(6, 2) &
                                        "/" & startDate.ToString.Substring(0, 4) &
                                        " " & startDate.ToString.Substring(8, 2) &
                                        ":" & startDate.ToString.Substring(10, 2)
            Dim tempDate As DateTime = DateTime.ParseExact(dtString, "MM/dd/yyyy HH:mm", CultureInfo.InvariantCulture)
            ' The formatted string is converted back to a Double for the next pass.
            startDate = Format(tempDate.AddHours(1), "yyyyMMddHHmmss")
        End While

        receiptString &= vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & "|N"
        Return receiptString
    End Function

    ''' <summary>
    ''' For each completed open order, prints the invoice id and full timestamp in bold, each
    ''' approved credit payment, the checkout and server names, and the order total, then adds a
    ''' footer with the sum of those totals.
    ''' </summary>
    Public Function CreateTransReport()
        ' This function creates the transaction portion of the End of Day receipt
        Dim esc As New VB6.FixedLengthString(1) : esc.Value = Chr(27)
        '----- Receipt header ------------------------------------------------------------------
        Dim printString As String = esc.Value & "|cA" & esc.Value & "|3CTransaction Detail Report" & vbCrLf &
                                Format(Now(), "g") & vbCrLf & vbCrLf
        If InStr(mConnString, "melratra_trainer") Then
            printString = String.Concat(printString, vbCrLf, esc.Value, "|cA", "*** TRAINING MODE ***", vbCrLf, vbCrLf, esc.Value, "|N")
        End If
        Dim connection2 As MySqlConnection
        Dim command2 As MySqlCommand
        Dim reader2 As MySqlDataReader
        Dim grandTotal As Decimal
        mSQL = "SELECT invoice_id, order_date, grand_total, employee_id, server_id" &
                ", method FROM orders WHERE eod_status = 'O' AND status = 'C'"
        Try
            Dim qStr As String
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            ' Loop through each unprocessed transaction and add to the receipt.

            While mReader.Read
                ' Unlike the gift card history, the seconds (characters 13-14) are kept here.
                Dim dateString As String = Mid(mReader.GetString(1), 5, 2) & "/" &
                                            Mid(mReader.GetString(1), 7, 2) & "/" &
                                            Mid(mReader.GetString(1), 1, 4) & " " &
                                            Mid(mReader.GetString(1), 9, 2) & ":" &
                                            Mid(mReader.GetString(1), 11, 2) & ":" &
                                            Mid(mReader.GetString(1), 13, 2)


                printString = String.Concat(printString, esc.Value, "|N", esc.Value, "|bC", MakePrintString(My.Settings.register_chars, mReader.GetString(0), dateString), vbCrLf)

                qStr = "SELECT amount, trans_id, tip FROM orders_credit WHERE invoice_id = @invoiceID AND approved = 'A'"
                ' A second connection is opened for each order because mReader still holds mConn
                ' open, and a MySQL connection serves one open reader at a time.
                connection2 = New MySqlConnection(mConnString)
                Try
                    connection2.Open()
                    command2 = New MySqlCommand(qStr, connection2)
                    command2.Parameters.AddWithValue("@invoiceID", mReader.GetValue(0))
                    reader2 = command2.ExecuteReader

                    While reader2.Read
                        ' Each credit line is labeled with its trans_id and shows the approved
                        ' amount plus the tip.
                        printString = String.Concat(printString, esc.Value, "|N", MakePrintString(My.Settings.register_chars, "Credit (" & reader2.GetValue(1) & ")", Format(reader2.GetDecimal(0) + reader2.GetDecimal(2), "c")), vbCrLf)
                    End While
                    reader2.Close()
                    connection2.Close()
                    connection2.Dispose()
                Catch ex As MySqlException
                    connection2.Dispose()
                    ErrorLog.AppEventLog(ex, "")
                    Throw
                End Try
                ' Employee first and last names are decrypted in the query and joined with one
                ' space.
                mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'),' ',AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & mReader.GetValue(3) & "'"
                Dim checkoutString As String = "Checkout: " & mQuery.SelectString(mSQL, 0)
                Dim serverString As String
                ' A server_id of 0 means the order had no server, and the right column stays
                ' blank.
                If mReader.GetValue(4) = 0 Then
                    serverString = ""
                Else
                    mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'),' ',AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & mReader.GetValue(4) & "'"
                    serverString = "Server: " & mQuery.SelectString(mSQL, 0)
                End If

                ' The footer total sums the order grand totals, not the credit lines.
                grandTotal += mReader.GetDecimal(2)

                printString = String.Concat(printString, esc.Value, "|N", MakePrintString(My.Settings.register_chars, checkoutString, serverString), vbCrLf)

                printString = String.Concat(printString, esc.Value, "|N", MakePrintString(My.Settings.register_chars, "Total", Format(mReader.GetDecimal(2), "c")), vbCrLf)
            End While
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As MySqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
            Throw
        End Try
        '----- Receipt footer ------------------------------------------------------------------
        printString = String.Concat(printString, esc.Value, "|bC", MakePrintString(My.Settings.register_chars, "Transaction Total", Format(grandTotal, "c")), vbCrLf, esc.Value, "|fP")
        Return printString
    End Function

    ''' <summary>
    ''' For each reporting category, sums quantity and extended price of open sales items, prints a
    ''' line, and records the amount in end_of_day_sales.
    ''' </summary>
    Public Function CreateCategoryReport()
        Dim printString As String = ""

        Dim esc As New VB6.FixedLengthString(1) : esc.Value = Chr(27)

        '----- Receipt header ---------------------------------------------------------------------
        printString = esc.Value & "|cA" & esc.Value & "|3CCategory Sales Report" & vbCrLf &
                      Format(Now(), "g") & vbCrLf & vbCrLf
        '----- Column headers ---------------------------------------------------------------------
        printString &= esc.Value & "|N" & esc.Value & "|bC" & esc.Value & "|uC" &
            MakePrintString(My.Settings.register_chars, "Category (#)", "Amount") & vbCrLf

        mSQL = "SELECT * FROM menu_report_category"

        Dim qty As Integer
        Dim cat As String
        Dim cost As Decimal
        Dim allCatsQty As Integer
        Dim allCatsCost As Decimal

        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            Do While mReader.Read
                ' Column 1 is the printed category name. Column 0 is the id matched against
                ' menu_items.report_category.
                cat = mReader.GetString(1)

                ' Extended price is (price + options) × qty; for example, price 5.00 with options
                ' 1.50 and qty 2 gives 13.00.
                mSQL = "SELECT SUM(qty), SUM((price + options) * qty) " &
                    "FROM sales_items " &
                    "WHERE item_id IN " &
                            "(SELECT item_id FROM menu_items " &
                            "WHERE report_category = '" & mReader.GetValue(0) & "') " &
                    "AND eod_status = 'O'"

                qty = mQuery.SelectInteger(mSQL, 0)
                cost = mQuery.SelectDecimal(mSQL, 1)
                Dim eodID As Integer
                ' Each category row is attached to the highest end_of_day id present when it is
                ' inserted.
                mSQL = "SELECT MAX(id) FROM end_of_day"
                eodID = mQuery.SelectInteger(mSQL, 0)
                mSQL = "INSERT INTO end_of_day_sales (eod_id, cat_id, sales) " &
                       "VALUES ('" & eodID & "','" & mReader.GetValue(0) & "','" & cost & "')"
                mQuery.NonQuery(mSQL)
                printString = String.Concat(printString, esc.Value, "|N", MakePrintString(My.Settings.register_chars, cat & " (" & qty & ")", Format(cost, "c")), vbCrLf)
                allCatsQty += qty
                allCatsCost += cost
            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As MySqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try

        printString &= vbCrLf & vbCrLf & vbCrLf
        Return printString
    End Function
End Class
