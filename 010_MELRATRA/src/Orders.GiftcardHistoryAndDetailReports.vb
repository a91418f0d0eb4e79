' Builds printable text for a receipt printer: one giftcard's transaction history and four
' end-of-day reports on open orders (hourly sales, transaction detail, pay in/out detail, category
' sales). Each function starts a string with a header of escape-prefixed control sequences and the
' current time, adds lines per database row, and returns the string without printing it. The main
' query in each function runs through the shared class fields mConn, mCommand and mReader, so one
' report has to finish reading before another starts. Single values come from mQuery helpers.
' Stored dates are digit strings laid out as yyyyMMddHHmmss and are cut apart by position for
' display.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class Orders

#Region "Giftcard"

    ''' <summary>
    ''' Returns the history text for one giftcard: a masked card number, then one date and amount
    ''' line per completed transaction. When startDate is not empty, only transactions after it are
    ''' listed.
    ''' </summary>
    Function CreateGiftcardHistory(ByVal giftcardID As Integer, ByVal startDate As String)
        ' Chr(27) is the escape character. It prefixes every control sequence written into the
        ' report text for the printer.
        Dim esc As New VB6.FixedLengthString(1)
        esc.Value = Chr(27)
        Dim report As String = esc.Value & "|cA" & esc.Value & "|3CGiftcard History" & vbCrLf & Format(Now, "g") & vbCrLf & vbCrLf
        Dim giftCardNum As String = ""
        Dim Query As String = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',giftcard_num)) FROM giftcards WHERE giftcard_id = " & giftCardID
        ' Only the last four characters of the decrypted number are kept, behind twelve X's, so a
        ' decrypted value ending in 1234 prints as XXXXXXXXXXXX1234.
        giftCardNum = "XXXXXXXXXXXX" & Microsoft.VisualBasic.Right(mQuery.SelectString(Query, 0), 4)
        report = report & esc.Value & "|N" & "Giftcard Number: " & giftCardNum & vbCrLf & vbCrLf
        Dim date_str As String = ""
        Dim datestring As String
        Dim amount As String
        ' Put History Here Start
        date_str = ""
        ' The filter is added only for a non-empty startDate, and the parameter is bound under the
        ' same test. The strict greater-than leaves out a transaction whose date equals startDate.
        If startDate <> "" Then
            date_str = " AND date > @startDate"
        End If

        Query = "SELECT date, amount FROM giftcards_trans WHERE status = 'C' AND giftcard_id = " & giftCardID & date_str
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(Query, mConn)
            If startDate <> "" Then
                ' The value is bound as a decimal, so startDate must be numeric. A non-numeric
                ' value throws in CDec, and the general Catch logs it.
                mCommand.Parameters.AddWithValue("@startDate", CDec(startDate))
            End If
            mReader = mCommand.ExecuteReader()
            Do While mReader.Read()
                ' Reorders the stored yyyyMMddHHmm... string into MM/dd/yyyy HH:mm by position.
                ' Characters 5-6 give the month, 7-8 the day, 1-4 the year, 9-10 the hour and
                ' 11-12 the minute.
                datestring = Mid(mReader.GetString(0), 5, 2) & "/" & Mid(mReader.GetString(0), 7, 2) & "/" & Mid(mReader.GetString(0), 1, 4) & " " & Mid(mReader.GetString(0), 9, 2) & ":" & Mid(mReader.GetString(0), 11, 2)
                amount = Format(mReader.GetDecimal(1), "c")
                report = report & MakePrintString(42, datestring, amount) & vbCrLf
            Loop
            ' HasRows is still meaningful after the loop. A card with no matching rows gets a
            ' single placeholder line in place of an empty list.
            If Not mReader.HasRows Then
                report = report & "No giftcard history." & vbCrLf
            End If
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ' The failed query text goes to the log, and the function still returns the header and
            ' whatever lines were added before the failure, followed by the footer.
            AppEventLog(ex, Query)
            mConn.Dispose()
        End Try
        ' Put History Here End

        ' Insert a couple lines
        report = report & vbCrLf
        ' Closes the report with a final control sequence after the blank line.
        report = report & esc.Value & "|fP"
        Return report
    End Function


#End Region

#Region "Reports"

    ''' <summary>
    ''' Lists completed sales per clock hour, from the hour of the oldest order not yet closed out
    ''' by end of day up to now. The managerID argument is not read.
    ''' </summary>
    Function CreateEndOfDayReportHourly(ByVal managerID As Integer)
        Dim endHour As Double
        Dim esc As New VB6.FixedLengthString(1)
        esc.Value = Chr(27)
        Dim startString As String
        Dim Query As String
        Dim report As String
        Dim startHour As Double
        Dim orderCount As Integer
        Dim total As Decimal
        Dim startTime As DateTime
        Dim toLabel As String
        Dim fromLabel As String
        Dim dateString As String
        report = esc.Value & "|cA" & esc.Value & "|3CEnd of Day Hourly Report" & vbCrLf & Format(Now, "g") & vbCrLf & vbCrLf
        ' A connection string naming the trainer database marks the report with a training-mode
        ' banner. The same test appears in the transaction and pay in/out reports.
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            report = report & vbCrLf & esc.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"
        End If
        Query = "SELECT TOP 1 order_date FROM orders WHERE eod_status = 'O' ORDER BY order_date"
        startString = mQuery.SelectString(Query, 0)
        ' Keeping the first ten characters (yyyyMMddHH) and appending "0000" moves the oldest open
        ' order's time back to the start of its hour. With no open order there is no hour to
        ' report, and the empty report is returned.
        If String.IsNullOrEmpty(startString) Then Return report & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & "|N"
        startString = startString.Substring(0, 10)
        startString = startString & "0000"
        startHour = CDbl(startString)
        ' Both sides are yyyyMMddHHmmss numbers, so the numeric comparison follows time order. The
        ' loop stops once an hour starts at or after the current second.
        Do While startHour < CDbl(Format(Now, "yyyyMMddHHmmss"))
            ' Adding 5959 turns HH0000 into HH5959, the last second of the same hour. For a start
            ' ending 140000 the end ends 145959, and BETWEEN includes both ends.
            endHour = startHour + 5959
            Query = "SELECT SUM(grand_total), COUNT(*) FROM orders WHERE order_date BETWEEN " & startHour & " AND " & endHour & " AND status = 'C'"
            total = mQuery.SelectDecimal(Query, 0)
            orderCount = mQuery.SelectInteger(Query, 1)
            ' Characters 9-12 of the 14-digit number are HHmm, so the labels for the hour above
            ' read 1400-1459.
            fromLabel = startHour.ToString().Substring(8, 4)
            toLabel = endHour.ToString().Substring(8, 4)
            ' Hours with a zero total are skipped, so quiet hours add no line.
            If total <> 0 Then
                report &= esc.Value & "|N" & MakePrintString(My.Settings.register_chars, fromLabel & "-" & toLabel & " (" & orderCount & ")", Format(total, "c")) & vbCrLf
            End If
            dateString = startHour.ToString().Substring(4, 2) & "/" & startHour.ToString().Substring(6, 2) & "/" & startHour.ToString().Substring(0, 4) & " " & startHour.ToString().Substring(8, 2) & ":" & startHour.ToString().Substring(10, 2)
            ' The next hour is found through DateTime so that hour 23 rolls over into the next
            ' day, month or year. Adding 10000 would give an hour of 24. The built string puts the
            ' month first, so it is parsed with that exact format, whatever the current culture.
            startTime = DateTime.ParseExact(dateString, "MM/dd/yyyy HH:mm", System.Globalization.CultureInfo.InvariantCulture)
            startHour = CDbl(Format(startTime.AddHours(1), "yyyyMMddHHmmss"))
        Loop
        ' Trailing blank lines and a control sequence end the report.
        report = report & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & "|N"
        Return report
    End Function

    ''' <summary>
    ''' Prints each completed open order with its invoice, time, approved card payments, checkout
    ''' and server names, and total, then a grand total of all grand_total values.
    ''' </summary>
    Function CreateTransReport()
        Dim transTotal As Decimal
        Dim esc As New VB6.FixedLengthString(1)
        esc.Value = Chr(27)
        Dim Query As String
        Dim report As String
        Dim checkoutName As String
        Dim creditConn As SqlConnection
        Dim creditQuery As String
        Dim orderDate As String
        Dim serverName As String
        Dim creditCommand As SqlCommand
        Dim creditReader As SqlDataReader
        report = esc.Value & "|cA" & esc.Value & "|3CTransaction Detail Report" & vbCrLf & Format(Now, "g") & vbCrLf & vbCrLf
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            report = report & vbCrLf & esc.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"
        End If
        ' Only completed orders not yet closed out by end of day are listed. The method column is
        ' selected but not read below.
        Query = "SELECT invoice_id, order_date, grand_total, employee_id, server_id, method FROM orders WHERE eod_status = 'O' AND status = 'C'"
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(Query, mConn)
            mReader = mCommand.ExecuteReader()
            Do While mReader.Read()
                ' Same positional date reordering as the giftcard history, extended with seconds
                ' from characters 13-14.
                orderDate = Mid(mReader.GetString(1), 5, 2) & "/" & Mid(mReader.GetString(1), 7, 2) & "/" & Mid(mReader.GetString(1), 1, 4) & " " & Mid(mReader.GetString(1), 9, 2) & ":" & Mid(mReader.GetString(1), 11, 2) & ":" & Mid(mReader.GetString(1), 13, 2)
                report &= esc.Value & "|N" & esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, mReader.GetString(0), orderDate) & vbCrLf
                creditQuery = "SELECT amount, trans_id, tip FROM orders_credit WHERE invoice_id = @invoiceId AND approved = 'A'"
                ' Card rows are read on a separate connection because mReader still holds mConn
                ' open for the order loop.
                creditConn = New SqlConnection(mConnString)
                Try
                    creditConn.Open()
                    creditCommand = New SqlCommand(creditQuery, creditConn)
                    ' The invoice value from the order row is bound as a parameter, so only
                    ' approved card rows for that invoice are returned.
                    creditCommand.Parameters.AddWithValue("@invoiceId", mReader.GetValue(0))
                    creditReader = creditCommand.ExecuteReader()
                    Do While creditReader.Read()
                        ' Each approved card row prints its transaction id, with the amount and
                        ' tip added into one figure. For an amount of 20.00 with a 3.00 tip the
                        ' line shows 23.00.
                        report &= esc.Value & "|N" & MakePrintString(My.Settings.register_chars, "Credit (" & creditReader.GetValue(1) & ")", Format(creditReader.GetDecimal(0) + creditReader.GetDecimal(2), "c")) & vbCrLf
                    Loop
                    creditReader.Close()
                    creditConn.Close()
                    creditConn.Dispose()
                Catch ex As SqlException
                    ' A database error on the card lookup is logged and the order loop continues.
                    ' That order then prints without its card lines.
                    creditConn.Dispose()
                    AppEventLog(ex, "")
                End Try
                ' Names are stored encrypted. They are decrypted in the query, and first and last
                ' name are joined with a space.
                Query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM employees WHERE employee_id = '" & mReader.GetValue(3) & "'"
                checkoutName = "Checkout: " & mQuery.SelectString(Query, 0)
                ' A server_id of 0 means no server, and the right side of the name line is left
                ' empty.
                If mReader.GetValue(4) = 0 Then
                    serverName = ""
                Else
                    Query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM employees WHERE employee_id = '" & mReader.GetValue(4) & "'"
                    serverName = "Server: " & mQuery.SelectString(Query, 0)
                End If
                ' Adds the order's grand total to the running total printed at the end. If the
                ' outer query fails, that line shows the sum of the orders read so far.
                transTotal += mReader.GetDecimal(2)
                report &= esc.Value & "|N" & MakePrintString(My.Settings.register_chars, checkoutName, serverName) & vbCrLf
                report &= esc.Value & "|N" & MakePrintString(My.Settings.register_chars, "Total", Format(mReader.GetDecimal(2), "c")) & vbCrLf
            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlException
            mConn.Dispose()
            AppEventLog(ex, "")
        End Try
        ' Printed even when the loop fails or finds no rows, in which case the total is zero.
        report &= esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Transaction Total", Format(transTotal, "c")) & vbCrLf & esc.Value & "|fP"
        Return report
    End Function

    ''' <summary>
    ''' Lists completed open orders with method 'P', showing invoice, time, employee name, total and
    ''' notes, with each amount also added to payTotal.
    ''' </summary>
    Function CreatePayOutReport()
        Dim payTotal As Decimal
        Dim esc As New VB6.FixedLengthString(1)
        esc.Value = Chr(27)
        Dim Query As String
        Dim report As String
        Dim employeeName As String
        Dim orderDate As String
        report = esc.Value & "|cA" & esc.Value & "|3CPay In/Out Detail Report" & vbCrLf & Format(Now, "g") & vbCrLf & vbCrLf
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            report = report & vbCrLf & esc.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"
        End If
        Query = "SELECT invoice_id, order_date, grand_total, employee_id, notes FROM orders WHERE eod_status = 'O' AND status = 'C' AND method = 'P'"
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(Query, mConn)
            mReader = mCommand.ExecuteReader()
            Do While mReader.Read()
                orderDate = Mid(mReader.GetString(1), 5, 2) & "/" & Mid(mReader.GetString(1), 7, 2) & "/" & Mid(mReader.GetString(1), 1, 4) & " " & Mid(mReader.GetString(1), 9, 2) & ":" & Mid(mReader.GetString(1), 11, 2) & ":" & Mid(mReader.GetString(1), 13, 2)
                ' CStr is needed here because the invoice value is passed as text. The transaction
                ' report reads the same column with GetString.
                report &= esc.Value & "|N" & esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, CStr(mReader.GetValue(0)), orderDate) & vbCrLf
                Query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM employees WHERE employee_id = '" & mReader.GetValue(3) & "'"
                employeeName = mQuery.SelectString(Query, 0)
                payTotal += mReader.GetDecimal(2)
                report = report & esc.Value & "|N" & employeeName & vbCrLf
                report &= esc.Value & "|N" & MakePrintString(My.Settings.register_chars, "Total", Format(mReader.GetDecimal(2), "c")) & vbCrLf
                ' The notes column is read with GetString, so the line is written only for a
                ' non-null value.
                report = report & esc.Value & "|N" & mReader.GetString(4) & vbCrLf
            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlException
            mConn.Dispose()
            AppEventLog(ex, "")
        End Try
        ' Ends the report with blank lines and a control sequence.
        report = report & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & "|N"
        Return report
    End Function

    ''' <summary>
    ''' Builds per-category sales for open orders, takes a share of the day's discount off each
    ''' category, stores each result against the latest end_of_day row, and returns the printed
    ''' list.
    ''' </summary>
    Function CreateCategoryReport(ByVal calc As Object)
        Dim totalCount As Integer
        Dim totalSales As Decimal
        Dim share As Decimal
        Dim discountShare As Decimal
        Dim esc As VB6.FixedLengthString
        Dim Query As String
        Dim report As String = ""
        esc = New VB6.FixedLengthString(1)
        esc.Value = Chr(27)
        ' Called late-bound on the passed object before any category is read.
        calc.compileCatSales()
        Dim count As Integer
        Dim discount As Decimal
        Dim eodID As Integer
        Dim grandTotal As Decimal
        Dim category As String
        Dim sales As Decimal
        report = esc.Value & "|cA" & esc.Value & "|3CCategory Sales Report" & vbCrLf & Format(Now, "g") & vbCrLf & vbCrLf
        report &= esc.Value & "|N" & esc.Value & "|bC" & esc.Value & "|uC" & MakePrintString(My.Settings.register_chars, "Category (#)", "Amount") & vbCrLf
        Query = "SELECT * FROM menu_report_category"
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(Query, mConn)
            mReader = mCommand.ExecuteReader()
            Do While mReader.Read()
                category = mReader.GetString(1)
                ' Category 0 also counts items whose itemID is not found in menu_items, so line
                ' items with no menu entry still appear in the report.
                If mReader.GetValue(0) = 0 Then
                    Query = "SELECT SUM(quantity), SUM(quantity * price) AS total FROM pending_order WHERE eod_status = 'O' AND status = 'C' AND (itemID IN (SELECT item_id FROM menu_items WHERE report_category = '" & mReader.GetValue(0) & "') OR itemID NOT IN (SELECT item_id FROM menu_items)) AND id IN (SELECT order_id FROM orders WHERE (status = 'C' OR status = 'A') AND eod_status = 'O')"
                Else
                    Query = "SELECT SUM(quantity), SUM(quantity * price) AS total FROM pending_order WHERE eod_status = 'O' AND status = 'C' AND itemID IN (SELECT item_id FROM menu_items WHERE report_category = '" & mReader.GetValue(0) & "') AND id IN (SELECT order_id FROM orders WHERE (status = 'C' OR status = 'A') AND eod_status = 'O')"
                End If
                count = mQuery.SelectInteger(Query, 0)
                sales = mQuery.SelectDecimal(Query, 1)
                ' Option prices times the item quantity are added to the category's sales, using
                ' only items in the category through menu_items.
                Query = "SELECT SUM(pending_order.quantity * pending_options.price) AS total FROM pending_order, pending_options WHERE pending_order.eod_status = 'O' AND pending_order.status = 'C' AND pending_options.unique_id = pending_order.unique_id AND pending_order.itemID IN (SELECT item_id FROM menu_items WHERE report_category = '" & mReader.GetValue(0) & "') AND pending_order.id IN (SELECT order_id FROM orders WHERE (status = 'C' OR status = 'A') AND eod_status = 'O')"
                sales += mQuery.SelectDecimal(Query, 0)
                ' The same day-wide totals are fetched again for every category, because the query
                ' does not depend on the category.
                Query = "SELECT SUM(discount), SUM(grand_total) FROM orders WHERE eod_status = 'O' AND (status = 'C' OR status  = 'A')"
                discount = mQuery.SelectDecimal(Query, 0)
                grandTotal = mQuery.SelectDecimal(Query, 1)
                ' Each category bears discount in proportion to its share of the grand total. With
                ' sales of 50, a grand total of 200 and a discount of 20, share is 0.25,
                ' discountShare is 5 and sales become 45.
                If grandTotal <> 0 Then share = sales / grandTotal
                If share <> 0 Then discountShare = discount * share
                sales -= discountShare
                ' A discount larger than the category's sales is capped so no category prints a
                ' negative figure.
                If sales < 0 Then sales = 0
                Query = "SELECT MAX(id) FROM end_of_day"
                eodID = mQuery.SelectInteger(Query, 0)
                ' The adjusted sales are stored under the highest end_of_day id, so the end_of_day
                ' row for this close is expected to exist already.
                Query = "INSERT INTO end_of_day_sales (eod_id, cat_id, sales) VALUES ('" & eodID & "','" & mReader.GetValue(0) & "','" & sales & "')"
                mQuery.NonQuery(Query)
                ' Each category line shows the item quantity sum in parentheses beside the
                ' discounted sales.
                report &= esc.Value & "|N" & MakePrintString(My.Settings.register_chars, category & " (" & count & ")", Format(sales, "c")) & vbCrLf
                totalCount += count
                totalSales += sales
            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlException
            mConn.Dispose()
            AppEventLog(ex, "")
        End Try
        report &= vbCrLf & vbCrLf & vbCrLf
        Return report
    End Function

#End Region
End Class
