Imports System.Data.SqlClient
Imports MELRATRA

Public Class hourlyDataCalculator
    ' ********************************************************
    ' ***** This class is to only calculate the database *****
    ' ***** methods existing in the database only.       *****
    ' ********************************************************
    Dim endOfDayID As Integer
    ''' <summary>
    ''' Connection string that every method uses to open its own SqlConnection objects and Query
    ''' helpers. The constructor sets it once.
    ''' </summary>
    Public myConnString As String
    ''' <summary>
    ''' Sentinel meaning no hour or day has been read yet. Each compile loop writes a row only when
    ''' the incoming key differs from prevDate and prevDate is no longer this value. The closing
    ''' insert after each loop also runs only once prevDate has moved off it. Most methods reset it
    ''' before their loop. compileSalesData does not, so it starts from whatever an earlier call on
    ''' the instance left here.
    ''' </summary>
    Dim prevDate As String = "0000-00-00 00:00:00"
    ''' <summary>
    ''' The hour accumulators from here through hourDiscounttotalscc are shared by compileSalesData
    ''' and compileAccountData. They are added to per order row, written into one hourly_gross
    ''' insert when the hour changes, and then zeroed. Only compileAccountData zeroes them before
    ''' its loop.
    ''' </summary>
    Dim hourNettotals As Double = 0 'nettotal
    Dim hourNettotalsCC As Double = 0
    Dim hourTaxtotals As Double = 0
    Dim hourTaxtotalsCC As Double = 0
    Dim hourGrosstotals As Double = 0
    Dim hourGrosstotalsCC As Double = 0
    Dim hourDiscounttotals As Double = 0
    Dim hourDiscounttotalscc As Double = 0
    ''' <summary>
    ''' Comma-separated list of row_id values, each followed by GT or NT, for orders in the current
    ''' hour whose stored totals did not reconcile. It is written to the flags column and cleared
    ''' with the hour accumulators.
    ''' </summary>
    Dim flaggedRows As String = ""
    ''' <summary>
    ''' Captured once when the instance is created. Every row inserted by any method of the same
    ''' instance therefore carries the same datetime_added or datetime_ran value, and ccCatSales
    ''' relies on this to find the hourly_gross rows this instance wrote.
    ''' </summary>
    Dim now As DateTime = DateTime.Now
    ''' <summary>
    ''' Sum of orders_comps.comp for the hour being closed. It is read from the database at each
    ''' hour change rather than accumulated per order.
    ''' </summary>
    Dim hourComps As Double = 0
    ''' <summary>
    ''' Number of orders added to the current hour. It is written as orders_count and reset with the
    ''' other hour fields.
    ''' </summary>
    Dim orderCounter As Integer = 0
    ''' <summary>
    ''' myCommand and myReader are shared by the compile methods. Each method replaces them with its
    ''' own main query, and the Finally blocks dispose whatever command is held at that point.
    ''' </summary>
    Dim myCommand As SqlCommand
    Dim myReader As SqlDataReader
    Dim myAdapter As New SqlDataAdapter
    ''' <summary>
    ''' Day totals from here through todayTotalCom are only ever added to, so calling a method twice
    ''' on one instance counts its orders twice. todayTotalNe receives the subtotal after gift card
    ''' and discount amounts are removed. todayTotalGc and todayTotalGcS come from makeGCards, and
    ''' todayTotalCom from the per-hour comp lookups.
    ''' </summary>
    Public todayTotalNe As Double = 0
    Public todayTotalTa As Double = 0
    Public todayTotalGr As Double = 0
    Public todayTotalGc As Double = 0
    Public todayTotalGcS As Integer = 0
    Public todayTotalDi As Double = 0
    Public todayTotalCom As Double = 0

    ''' <summary>
    ''' Counts order rows whose method column is not P. compileSalesData selects no P rows, so there
    ''' it equals the rows read. compileAccountData reads P rows but skips them here.
    ''' </summary>
    Public todayOrdersCount As Double = 0
    ' Variables for payin/out/Tips area
    Public numCats As Integer = 0
    ''' <summary>
    ''' Allocated by compileCatSales with numCats + 2 slots and indexed directly by category_id. The
    ''' top slot holds the label "Custom items/ Fees".
    ''' </summary>
    Public catNameArray() As String
    Public todayCatSales() As Double
    Public todayCatSalesCount() As Integer
    ''' <summary>
    ''' Pay-in and pay-out totals come from compileInsOuts, todayFees from compileFeesCollected, and
    ''' the tender amounts and counts below from compilePaymentMethodData. todayPayOuts accumulates
    ''' negative grand_total values, so it stays zero or negative.
    ''' </summary>
    Public todayPayIns As Double = 0
    Public todayPayOuts As Double = 0
    Public todayFees As Double = 0
    Public todayNumTrans As Integer = 0
    Public todayCash As Double = 0
    Public todayCashCount As Integer = 0
    Public todayCredit As Double = 0
    Public todayCreditCount As Integer = 0
    Public todayCheck As Double = 0
    Public todayCheckCount As Integer = 0
    Public todayGcard As Double = 0
    Public todayGcardCount As Integer = 0
    Public todayGcert As Double = 0
    Public todayGcertCount As Integer = 0
    Public todayEbt As Double = 0
    Public todayEbtCount As Integer = 0
    Public todayTips As Double = 0
    Public todayTipsCount As Integer = 0
    ' For order_method related stuff
    Public todayBar As Double = 0
    ''' <summary>
    ''' The order-method groups from here to the account group are filled only by
    ''' compileOrderMethodData. Each group has a grand total, an order count, a discount, a subtotal
    ''' and a tax, and the routing block in that method fixes which method letter feeds which group.
    ''' </summary>
    Public todayBarCount As Integer = 0
    Public todayBarDiscount As Double = 0
    Public todayBarSub As Double = 0
    Public todayBarTax As Double = 0

    Public todayDelivery As Double = 0
    Public todayDeliveryCount As Integer = 0
    Public todayDeliveryDiscount As Double = 0
    Public todayDeliverySub As Double = 0
    Public todayDeliveryTax As Double = 0

    Public todayDinein As Double = 0
    Public todayDineinCount As Integer = 0
    Public todayDineinDiscount As Double = 0
    Public todayDineinSub As Double = 0
    Public todayDineinTax As Double = 0

    Public todayDrivethru As Double = 0
    Public todayDrivethruCount As Integer = 0
    Public todayDrivethruDiscount As Double = 0
    Public todayDrivethruSub As Double = 0
    Public todayDrivethruTax As Double = 0

    Public todayForhere As Double = 0
    Public todayForhereCount As Integer = 0
    Public todayForhereDiscount As Double = 0
    Public todayForhereSub As Double = 0
    Public todayForhereTax As Double = 0

    Public todayOnline As Double = 0
    Public todayOnlineCount As Integer = 0
    Public todayOnlineDiscount As Double = 0
    Public todayOnlineSub As Double = 0
    Public todayOnlineTax As Double = 0

    Public todayResdeps As Double = 0
    Public todayResdepsCount As Integer = 0
    Public todayResdepsDiscount As Double = 0
    Public todayResdepsSub As Double = 0
    Public todayResdepsTax As Double = 0

    Public todayTable As Double = 0
    Public todayTableCount As Integer = 0
    Public todayTableDiscount As Double = 0
    Public todayTableSub As Double = 0
    Public todayTableTax As Double = 0

    Public todayTakeout As Double = 0
    Public todayTakeoutCount As Integer = 0
    Public todayTakeoutDiscount As Double = 0
    Public todayTakeoutSub As Double = 0
    Public todayTakeoutTax As Double = 0

    Public todayTogo As Double = 0
    Public todayTogoCount As Integer = 0
    Public todayTogoDiscount As Double = 0
    Public todayTogoSub As Double = 0
    Public todayTogoTax As Double = 0

    Public todayAccounts As Double = 0
    Public todayAccountsCount As Integer = 0
    Public todayAccountsDiscount As Double = 0
    Public todayAccountsSub As Double = 0
    Public todayAccountsTax As Double = 0

    Public todayTransactions As Integer = 0

    'comp staff data
    Public numEmps As Integer
    ''' <summary>
    ''' Per-employee arrays indexed by employee_id and sized numEmps + 1. compileCompData,
    ''' compilePostSIR and compilePreSIR each reallocate every array in this group, including the
    ''' Post-SIR, Pre-SIR and coupon arrays, so only the figures from the last of them called
    ''' survive on the instance.
    ''' </summary>
    Public mgrNameArray() As String
    Public empNameArray() As String
    Public todayMgrCompArray() As Double
    Public todayEmpCompArray() As Double
    Public todayMgrCompCount() As Integer
    Public todayEmpCompCount() As Integer

    'Post-SIR data
    Public todayMgrPostSIRArray() As Double
    Public todayEmpPostSIRArray() As Double
    Public todayMgrPostSIRCount() As Integer
    Public todayEmpPostSIRCount() As Integer
    ''' <summary>
    ''' Scalar removal totals are added to per row and are not touched by the array reallocations,
    ''' so they keep growing across calls.
    ''' </summary>
    Public todayPostSIR As Double
    Public todayPostSIRCount As Integer

    'Pre-SIR data
    Public todayMgrPreSIRArray() As Double
    Public todayEmpPreSIRArray() As Double
    Public todayMgrPreSIRCount() As Integer
    Public todayEmpPreSIRCount() As Integer
    Public todayPreSIR As Double
    Public todayPreSIRcount As Integer

    'Today coupon data
    Public allCoupArray() As Double

    'Result string for the results
    Public resultsStr As String = ""
    ''' <summary>
    ''' Progress counters. In range mode the compile methods add their main query's row count to
    ''' totalRows before reading, and most of them increment currentRow per row read. Every
    ''' ReportProgress call passes 0, so any progress figure has to come from these two fields.
    ''' </summary>
    Public totalRows As Integer = 0
    Public currentRow As Integer = 0

    ' Where string
    Private whereString As String

    ''' <summary>
    ''' Shared Query helper built from the constructor's connection string. Every batched INSERT or
    ''' UPDATE string in this class is executed through its NonQuery method.
    ''' </summary>
    Dim noReturn As Query

    ' Variables to hold the various incoming arguments to the function
    ' likely only some will be used each time the function is called
    ' depending on what method of running it is employed
    Dim hourTotals As Double = 0
    ''' <summary>
    ''' Hour key of the category row currently being written, rebuilt by compileCatSales for each
    ''' sales row it reads.
    ''' </summary>
    Dim SqlDateStr As String

    ''' <summary>
    ''' Counts the rows stored for one order in orders_credit when type is "credit", or in
    ''' orders_gc_trans when type is "gcard". The order id is appended to the SQL unquoted, so it
    ''' must be numeric. A result of zero means the order has no detail rows in that table.
    ''' </summary>
    Private Function countNumTrans(ByVal type, ByVal orderID) 'Method to count the number of transactions in a day.
        Dim myQueryCount As Integer
        Dim QueryCount As String
        Dim query As Query
        Dim dbName As String
        ' compilePaymentMethodData is the only caller and passes only "credit" or "gcard".
        If (type = "credit") Then
            dbName = "orders_credit"
        ElseIf (type = "gcard") Then
            dbName = "orders_gc_trans"

        End If
        QueryCount = "SELECT COUNT(order_id) FROM " & dbName & _
                    " WHERE order_id = " & orderID & ";"
        query = New Query(myConnString)
        myQueryCount = query.SelectInteger(QueryCount, 0)
        Return myQueryCount
    End Function


    ''' <summary>
    ''' Stores the connection string and the end-of-day id that every inserted row carries in
    ''' eod_id, and builds the shared noReturn helper. The now field is filled by its initializer
    ''' during the same construction, so it marks when this instance was created.
    ''' </summary>
    Sub New(ByVal constr As String, ByVal eodID As Integer)
        ' Constructor for the class to init the variables that are needed
        ' from within the class meant to treated as read only
        ' the first is the connection string so that the datachecking functions
        ' can always make new connections without needing to pass it from the
        ' external apps
        myConnString = constr
        endOfDayID = eodID
        noReturn = New Query(constr)
    End Sub

    ' actual calculator functions
    ' functions to calculate and organize data
    ' start with functions to get the raw data
    ' and then functions to work through it

    'compile the main gross/net/discount data
    'rel 07-24-08 -v-
    Public Sub compileSalesData(Optional ByVal isEod As Boolean = True, Optional ByVal startDate As String = "", Optional ByVal endDate As String = "", Optional ByVal bgWorker As System.ComponentModel.BackgroundWorker = Nothing)
        ' Builds hourly_gross rows, one per clock hour, from completed orders with methods B, V,
        ' T, D, L, A, U, F or G. In EOD mode it reads orders whose eod_status is still O. In range
        ' mode, given both dates and a worker, it first deletes hourly_gross rows for the range
        ' and then reads orders dated within it. Each order's figures are added to the hour
        ' fields, and gift card item sums are subtracted. An insert is issued whenever the hour
        ' changes and once more after the loop.
        Dim connectCon As SqlConnection
        Dim hourString As String

        ' set the where into string
        '  only set once, and to save time shoot it back out to the
        ' object member field
        If isEod = False Then
            ' Oh ok, for my daily it is the daily values, so yea.
            ' I'll go get the return string for my own single day
            If startDate <> "" And endDate <> "" And Not IsNothing(bgWorker) Then
                ' Doubling single quotes keeps each date inside its quoted SQL literal. The same
                ' escaped strings feed both the delete and the where clause.
                startDate = startDate.Replace("'", "''")
                endDate = endDate.Replace("'", "''")
                ' go through the existing rows that conflict with this range and delete them all
                Dim delStr As String
                ' BETWEEN includes both ends, so hourly rows stamped exactly at startDate or
                ' endDate are removed too. This clears the range before fresh rows are inserted
                ' for it.
                delStr = "DELETE FROM hourly_gross WHERE for_datetime BETWEEN '" + startDate + "' AND '" + endDate + "'"

                ' make a where string to use in the main data collecting sql statement
                Me.whereString = "(order_datetime BETWEEN '" + startDate + "' AND '" + endDate + "')"
                ' start pinging the user.
                Me.resultsStr += vbNewLine + "Checking for conflicting rows." + vbNewLine
                ' The progress handler receives 0 every time, so it has to read resultsStr and the
                ' row counters from this object to show anything.
                bgWorker.ReportProgress(0)

                ' delet any old rows that conflict with this period
                Try
                    ' open the connection
                    Dim connCon As New SqlConnection(myConnString)
                    connCon.Open()
                    Dim myCommand As New SqlCommand(delStr, connCon)
                    ' A DELETE run through ExecuteReader returns no result rows. RecordsAffected
                    ' on the reader still reports how many rows were removed, and that count feeds
                    ' the message below.
                    Dim dReader As SqlDataReader = myCommand.ExecuteReader()
                    Dim rowsDeleted As Integer = dReader.RecordsAffected()
                    ' handle if the rows are deleted
                    If rowsDeleted > 0 Then
                        Me.resultsStr += "Overriding " + CStr(rowsDeleted) + " Rows." + vbNewLine
                    Else
                        ' say we didnt find any
                        Me.resultsStr += "No Conflicts, Moving On." + vbNewLine
                    End If
                    ' cleanup
                    dReader.Close()
                    myCommand.Dispose()
                    connCon.Close()
                Catch ex As System.Exception
                    ' error
                    Me.resultsStr = "Exception: " + ex.Message + vbNewLine + _
                        "Source: " + ex.Source + vbNewLine
                End Try

                ' then say we will move on to the main event
                bgWorker.ReportProgress(0)

            Else
            End If

        Else
            ' now I'll just work with the eod_status
            whereString = "eod_status = 'O'"

        End If

        ' ok now it functioning the same
        Dim bDate As String = ""
        ' Main query, limited to completed orders. The loop reads columns by position: 0 subtotal,
        ' 1 to 4 year, month, day and hour, 5 tax, 6 grand total, 7 row_id, 8 discount, 9 method,
        ' 10 order_id. Rows arrive in row_id order. An hour produces a single insert only if its
        ' orders are consecutive in that order; an hour that reappears later starts another row.
        Dim queryString As String = "SELECT subtotal, YEAR(order_datetime) AS year, " + _
        "MONTH(order_datetime) AS month, DAY(order_datetime) AS day, DATEPART(hh, order_datetime) AS hour, " + _
        "taxtotal, grand_total, row_id, discount, method, order_id FROM orders WHERE status = 'C' AND " + _
        whereString + " AND (method = 'B'" +
        " OR method = 'V'" +
        " OR method = 'T'" +
        " OR method = 'D'" +
        " OR method = 'L'" +
        " OR method = 'A'" +
        " OR method = 'U'" +
        " OR method = 'F'" +
        " OR method = 'G') ORDER BY row_id ASC;"
        ' Running sum of gift card item amounts across all orders read so far. It is declared
        ' Integer, so each sum added to it is rounded to a whole number. It is used only in the
        ' progress text.
        Dim transCountF As Integer = 0 ' counter for the rolling gift card total
        Try
            connectCon = New SqlConnection(myConnString)
            connectCon.Open()
            If Not isEod Then
                Dim tempQuery As New Query(myConnString)
                ' Range mode only. The row count of the same query is added to totalRows before
                ' the reader starts, so currentRow can be compared against it.
                Me.totalRows += tempQuery.NumRows(queryString)
                Me.resultsStr += "Approx " + CStr(Me.totalRows) + " to calculate." + vbNewLine
                bgWorker.ReportProgress(0)
            End If
            myCommand = New SqlCommand(queryString, connectCon)
            myReader = myCommand.ExecuteReader()
            ' A second connection is needed because the first is held by the open reader. It is
            ' opened and closed around each per-hour comp lookup.
            Dim connectCon2 As New SqlConnection(myConnString)
            Dim myCommand2 As New SqlCommand
            Dim numOrderMeth As Integer = 0

            'Start to parse through the results returned.
            Do While myReader.Read
                ' Column 9 is the order method, not a row id. An order counts toward
                ' todayOrdersCount unless its method is P, and this query never selects P.
                Dim thisRowID As String = CType(myReader.GetValue(9), String)
                ' currentRow moves in both modes here, whereas most other methods count rows only
                ' in range mode.
                Me.currentRow += 1
                If Not (thisRowID = "P") Then
                    Me.todayOrdersCount += 1
                End If
                ' get the other column so we can look up the data in the pending_order directly
                Dim pendingId As Object = myReader.GetValue(10)

                Dim gcSalesStr As String
                ' Builds a key of the form year-month-day hour:00:00 from the separate integer
                ' columns, with no zero padding, so hour 9 gives " 9:00:00". The comp queries
                ' rebuild the same unpadded shape in SQL, which is why their string comparison
                ' matches.
                hourString = CStr(myReader.GetValue(1)) + "-" + CStr(myReader.GetValue(2)) + "-" + CStr(myReader.GetValue(3)) + " " + CStr(myReader.GetValue(4)) + ":00:00"

                Dim hourTotalString As String = myReader.GetValue(4)
                'get the values from the first order query and deal with those.
                Dim total As Double = myReader.GetValue(0)
                Dim taxTotal As Double = myReader.GetValue(5)
                Dim grandTotal As Double = myReader.GetValue(6)
                Dim discountTotal As Double = myReader.GetValue(8)
                ' Recomputed values used by the reconciliation checks and the _cc columns. With
                ' subtotal 10, tax 1, discount 1 and grand total 10: grandTotalCC = 10 + 1 − 1 =
                ' 10, taxTotalCC = 10 + 1 − 10 = 1, nettotal = 10 + 1 − 1 = 10, and
                ' discountTotalCC = −(10 − 1 − 10) = 1. Each matches its stored counterpart.
                Dim grandTotalCC As Double = grandTotal + discountTotal - taxTotal
                Dim taxTotalCC As Double = grandTotal + discountTotal - total
                Dim nettotal As Double = total + taxTotal - discountTotal
                Dim discountTotalCC As Double = (grandTotal - taxTotal - total) * -1
                Dim thisRow As String = CType(myReader.GetValue(7), String)
                Dim totalGCAmount As Double
                ' Sums the prices of this order's pending_order rows that carry a gift card id.
                ' The sum is fetched twice: once to add to the running count and once as this
                ' order's own amount to deduct below.
                gcSalesStr = "SELECT SUM(price) FROM pending_order WHERE giftcard_id != 0 AND id = " & pendingId
                Dim tempQuery As New Query(myConnString)
                transCountF += tempQuery.SelectDecimal(gcSalesStr, 0)
                totalGCAmount = tempQuery.SelectDecimal(gcSalesStr, 0)

                ' if I have a new hour, I want to change the prev date and reset the data fields as well
                If prevDate <> hourString And prevDate <> "0000-00-00 00:00:00" Then
                    ' 7-24-08 -v-
                    Dim query As String
                    ' Comps are summed from orders_comps for the whole closing hour, not per
                    ' order. datetime_inserted is rebuilt into the same unpadded string as
                    ' prevDate and the two strings are compared.
                    query = "SELECT SUM(comp) FROM orders_comps WHERE (CONVERT(varchar(max),YEAR(datetime_inserted)) + '-' + " + _
                    "CONVERT(varchar(max),MONTH(datetime_inserted)) + '-' + CONVERT(varchar(max),DAY(datetime_inserted)) + ' ' + " + _
                    "CONVERT(varchar(max),DATEPART(hh, datetime_inserted)) + ':00:00') = '" + prevDate + "';"
                    Dim period_reader2 As SqlDataReader
                    connectCon2.Open()
                    myCommand2 = New SqlCommand(query, connectCon2)
                    period_reader2 = myCommand2.ExecuteReader()
                    ' SUM over no matching rows returns one row holding NULL, so the NULL test is
                    ' what turns an hour without comps into 0.
                    If period_reader2.Read() And Not period_reader2.IsDBNull(0) Then
                        hourComps = period_reader2.GetValue(0)
                    Else
                        hourComps = 0
                    End If
                    connectCon2.Close()
                    ' The insert that follows writes the following values. grosstotal takes the
                    ' summed grand totals and grosstotal_cc the summed recomputed nettotal.
                    ' nettotal takes the subtotal left after gift card and discount deductions,
                    ' and nettotal_cc the equally reduced grandTotalCC. Then come the hour's
                    ' comps, its order count and the eod id.
                    Me.todayTotalCom += hourComps
                    ' 7-24-08 -^-

                    bDate += "INSERT INTO hourly_gross (for_datetime, grosstotal, grosstotal_cc, flags, " + _
                    "datetime_added, taxtotal, taxtotal_cc, nettotal, nettotal_cc, discounts, discountscc, comps, orders_count, eod_id) VALUES ('" + _
                    prevDate + "', " + _
                    CStr(Me.hourGrosstotals) + ", " + _
                    CStr(Me.hourGrosstotalsCC) + ", '" + _
                    Me.flaggedRows + "', '" + _
                    CStr(Me.now) + "', " + _
                    CStr(Me.hourTaxtotals) + ", " + _
                    CStr(Me.hourTaxtotalsCC) + ", " + _
                    CStr(Me.hourNettotals) + ", " + _
                    CStr(Me.hourNettotalsCC) + ", " + _
                    CStr(Me.hourDiscounttotals) + ", " + _
                    CStr(Me.hourDiscounttotalscc) + ", " + _
                    CStr(Me.hourComps) + ", " + _
                    CStr(Me.orderCounter) + ", " + _
                    CStr(Me.endOfDayID) + _
                    ");"
                    ' do the actual transaction here
                    noReturn.NonQuery(bDate)
                    ' Clearing the buffer after each flush leaves only the closing hour's insert
                    ' for the check after the loop.
                    bDate = ""
                    ' reset comp tallies
                    Me.hourNettotals = 0
                    Me.hourNettotalsCC = 0
                    Me.hourTaxtotals = 0
                    Me.hourTaxtotalsCC = 0
                    Me.hourGrosstotals = 0
                    Me.hourGrosstotalsCC = 0
                    Me.hourDiscounttotals = 0
                    Me.hourDiscounttotalscc = 0
                    Me.orderCounter = 0

                    Me.flaggedRows = ""
                    If Not isEod Then
                        numOrderMeth = 0
                        bgWorker.ReportProgress(0)
                    End If

                End If
                ' 7-31-08 -v-
                ' Switched to FormatNumber to prevent mish-matched numbers due to precision differences
                If FormatNumber(grandTotal, 2) <> FormatNumber(nettotal, 2) Then
                    Me.flaggedRows += thisRow + "GT,"
                    If Not isEod Then
                        Me.resultsStr += "(gross)Potential issue on row: " + thisRow + vbNewLine
                    End If
                End If
                If FormatNumber(total, 2) <> FormatNumber(grandTotalCC, 2) Then
                    Me.flaggedRows += thisRow + "NT,"
                    If Not isEod Then
                        Me.resultsStr += "(net)Potential issue on row: " + thisRow + vbNewLine
                    End If
                End If
                ' The deductions come after the checks, so reconciliation uses the stored figures.
                ' With subtotal 10, discount 1 and gift card items of 5, total becomes 10 − (5 +
                ' 1) = 4, and grandTotalCC drops by the same 6.
                total -= totalGCAmount + discountTotal
                grandTotalCC -= totalGCAmount + discountTotal
                ' This message is appended in EOD mode as well, and it shows the running
                ' transCountF rather than this order's gift card amount.
                If totalGCAmount > 0 Then
                    Me.resultsStr += "Gift Card Total: " + CType(transCountF, String) + vbNewLine
                End If
                '7-31-08 -^-
                ' did not change row...add the current totals to the rodup and move along...
                Me.hourGrosstotals += grandTotal
                Me.hourGrosstotalsCC += nettotal
                Me.hourTaxtotals += taxTotal
                Me.hourTaxtotalsCC += taxTotalCC
                Me.hourNettotals += total
                Me.hourNettotalsCC += grandTotalCC
                Me.hourDiscounttotals += discountTotal
                Me.hourDiscounttotalscc += discountTotalCC

                ' Day totals grow per order, independent of when hour rows are flushed.
                ' todayTotalNe receives the reduced subtotal.
                Me.todayTotalGr += grandTotal
                Me.todayTotalNe += total
                Me.todayTotalTa += taxTotal
                Me.todayTotalDi += discountTotal

                Me.orderCounter += 1

                numOrderMeth += 1
                If Not isEod Then
                    bgWorker.ReportProgress(0)
                End If

                ' set the prev date back to the new date
                prevDate = hourString
            Loop
            ' do my last go at it all here.  Then are all done
            '7-24-08 -v-
            Dim query2 As String
            ' After the loop, the comp sum is read for hourString. It holds the last row's hour,
            ' the same value prevDate now holds.
            query2 = "SELECT SUM(comp) FROM orders_comps WHERE (CONVERT(varchar(max),YEAR(datetime_inserted)) + '-' + " + _
                "CONVERT(varchar(max),MONTH(datetime_inserted)) + '-' + CONVERT(varchar(max),DAY(datetime_inserted)) + ' ' + " + _
                "CONVERT(varchar(max),DATEPART(hh, datetime_inserted)) + ':00:00') = '" + hourString + "';"
            Dim period_reader3 As SqlDataReader
            connectCon2.Open()
            myCommand2 = New SqlCommand(query2, connectCon2)
            period_reader3 = myCommand2.ExecuteReader()
            If period_reader3.Read() And Not period_reader3.IsDBNull(0) Then
                hourComps = period_reader3.GetValue(0)
            Else
                hourComps = 0
            End If
            connectCon2.Close()
            Me.todayTotalCom += hourComps
            '7-24-08 -^-

            If Not prevDate = "0000-00-00 00:00:00" Then
                ' make sure it has more than 0-00 00:00:00 says it existed
                bDate += "INSERT INTO hourly_gross (for_datetime, grosstotal, grosstotal_cc, flags, " + _
                "datetime_added, taxtotal, taxtotal_cc, nettotal, nettotal_cc, discounts, discountscc, comps, orders_count, eod_id) VALUES ('" + _
                prevDate + "', " + _
                CStr(Me.hourGrosstotals) + ", " + _
                CStr(Me.hourGrosstotalsCC) + ", '" + _
                Me.flaggedRows + "', '" + _
                CStr(Me.now) + "', " + _
                CStr(Me.hourTaxtotals) + ", " + _
                CStr(Me.hourTaxtotalsCC) + ", " + _
                CStr(Me.hourNettotals) + ", " + _
                CStr(Me.hourNettotalsCC) + ", " + _
                CStr(Me.hourDiscounttotals) + ", " + _
                CStr(Me.hourDiscounttotalscc) + ", " + _
                CStr(Me.hourComps) + ", " + _
                CStr(Me.orderCounter) + ", " + _
                CStr(Me.endOfDayID) + _
                ");"
            End If

            ' Do a final check..
            ' If I added any records, do them now
            If Not bDate = "" Then
                ' insert the rows here
                noReturn.NonQuery(bDate)
                bDate = ""
            End If

            ' The main reader is closed only after the final insert has been sent through the
            ' separate noReturn helper.
            myCommand.Dispose()
            myReader.Close()

            If Not isEod Then
                bgWorker.ReportProgress(0)
            End If
        Catch ex As SqlException
            ' Only SqlException is caught here. The log receives the statement buffer pending at
            ' the failure, and any other exception type leaves the method after the Finally block
            ' runs.
            ErrorLog.AppEventLog(ex, bDate)
            If Not isEod Then
                Me.resultsStr += "Exception: " + ex.Message + vbNewLine + "Source: " + ex.Source + vbNewLine
            End If
        Finally
            ' cleanup
            If Not IsNothing(myCommand) Then myCommand.Dispose()
            ' Disposing closes the main connection whether or not the try body reached its end.
            connectCon.Dispose()
        End Try
        If Not isEod Then
            ' The closing banner and last progress report run even after a caught exception, so
            ' resultsStr then ends with both the error text and "Report End".
            Me.resultsStr += vbNewLine + vbNewLine + vbNewLine + "Report End" + vbNewLine + vbNewLine + vbNewLine

            bgWorker.ReportProgress(0)

        End If
    End Sub

    'rel 07-24-08 -^-

    'compile the giftcard data, organized differently, so not to "Mess up" the main gross/nets
    Public Sub makeGCards(Optional ByVal isEod As Boolean = True, Optional ByVal startDate As String = "", Optional ByVal endDate As String = "", Optional ByRef bgWorker As System.ComponentModel.BackgroundWorker = Nothing)
        '************************************************************************************************************************'
        'rel 2-19-07 -v- changes to include the start date and end date in the check for hourly_gross
        'Also to be more complient.

        '----Rel 2-28-2007
        'changed ">=" to "!=" in query string.
        '>= was causing problems when time changes were implemented.
        '************************************************************************************************************************'
        '----Rel 07-24-2008 -v-
        'Last Changed to be compilant w/ EOD calculations

        ' I make one long concatentation string
        ' and in so doing will consilidate the statements and make them more consice.
        Dim connectCon As SqlConnection
        ' Writes hourly_giftcard_sales rows, one per clock hour, for completed pending_order rows
        ' that carry a gift card id. Each row sums their price and counts them, and every row also
        ' adds to todayTotalGc and todayTotalGcS. Range mode filters on datetime_inserted rather
        ' than order_datetime. Unlike compileSalesData, this method resets prevDate itself before
        ' reading.
        Dim gcHourTotal As Double
        Dim gcHourTotalCC As Double
        Dim gcHourCount As Integer = 0
        If Not isEod Then
            If startDate <> "" And endDate <> "" And Not IsNothing(bgWorker) Then
                startDate = startDate.Replace("'", "''")
                endDate = endDate.Replace("'", "''")
                Dim delStr As String
                ' Range mode clears hourly_giftcard_sales for the range first, so rerunning a
                ' range replaces its hours rather than adding a second set.
                delStr = "DELETE FROM hourly_giftcard_sales WHERE for_datetime BETWEEN '" + startDate + "' AND '" + endDate + "'"
                ' The filter column differs from compileSalesData's because pending_order is
                ' stamped by datetime_inserted.
                Me.whereString = "(datetime_inserted BETWEEN '" + startDate + "' AND '" + endDate + "')"

                ' start pinging the user.
                Me.resultsStr += vbNewLine + "Checking for conflicting rows." + vbNewLine
                bgWorker.ReportProgress(0)

                ' delet any old rows that conflict with this period
                Try
                    ' open the connection
                    Dim connCon As New SqlConnection(myConnString)
                    connCon.Open()
                    Dim myCommand As New SqlCommand(delStr, connCon)
                    Dim dReader As SqlDataReader = myCommand.ExecuteReader()
                    Dim rowsDeleted As Integer = dReader.RecordsAffected()
                    ' handle if the rows are deleted
                    If rowsDeleted > 0 Then
                        ' Each message is appended to what the earlier sections of a multi-method
                        ' run already wrote. The catch below replaces the whole string instead.
                        Me.resultsStr = Me.resultsStr + "Overriding " + CStr(rowsDeleted) + " Rows." + vbNewLine
                    Else
                        ' say we didnt find any
                        Me.resultsStr += "No Conflicts, Moving On." + vbNewLine
                    End If
                    ' cleanup
                    dReader.Close()
                    myCommand.Dispose()
                    connCon.Close()
                Catch ex As System.Exception
                    ' error
                    Me.resultsStr = "Exception: " + ex.Message + vbNewLine + _
                        "Source: " + ex.Source + vbNewLine
                End Try

                ' then say we will move on to the main event
                bgWorker.ReportProgress(0)

            Else
            End If

        Else
            ' In EOD mode the filter targets pending_order rows still marked open. This assumes
            ' pending_order carries its own eod_status column.
            Me.whereString = "eod_status = 'O'"

        End If

        Dim pStatusHistory As String = ""
        ' Columns are read by position: 0 price, 1 to 4 year, month, day and hour of
        ' datetime_inserted, 5 unique_id. The query has no ORDER BY, so an hour becomes one insert
        ' only when the server returns that hour's rows together.
        Dim queryString As String = "SELECT price, YEAR(datetime_inserted), MONTH(datetime_inserted), DAY(datetime_inserted), DATEPART(hh, datetime_inserted), unique_id FROM pending_order WHERE giftcard_id != 0 AND status = 'C' AND " + whereString + ""

        Dim bDate As String = "" ' catch the final conctenation statement and go for it in one fell swoop
        ' Resetting here stops an hour left over from an earlier method from being taken as this
        ' loop's previous hour.
        Me.prevDate = "0000-00-00 00:00:00"
        ' handle the gift card comp totals
        Try
            'open a connection that will be made into a reader
            connectCon = New SqlConnection(myConnString)
            connectCon.Open()

            If Not isEod Then
                Dim tempQuery As New Query(myConnString)
                Me.totalRows += tempQuery.NumRows(queryString)
                Me.resultsStr += "Approx " + CStr(Me.totalRows) + " to calculate." + vbNewLine
                bgWorker.ReportProgress(0)
            End If

            'get the my SQL query based on the above create into a command for a reader to take.
            myCommand = New SqlCommand(queryString, connectCon)

            myReader = myCommand.ExecuteReader()

            ' With no rows, the whole aggregation, including the closing insert, is skipped. The
            ' reader is then closed only in Finally.
            If myReader.HasRows Then
                'start to parse through the results returned by the query.
                Do While myReader.Read
                    ' Surmise all of the time splits
                    Dim hourDate As String = CStr(myReader.GetValue(1)) + "-" + CStr(myReader.GetValue(2)) + "-" + CStr(myReader.GetValue(3)) + " " + CStr(myReader.GetValue(4)) + ":00:00"

                    ' The price of one pending_order row is the gift card sale amount.
                    Dim total As Double = myReader.GetValue(0)

                    ' if I have a new hour, I want to change the prev date and reset the data fields as well
                    If Me.prevDate <> hourDate And Me.prevDate <> "0000-00-00 00:00:00" Then

                        ' Built from the closing hour's tallies before they are zeroed.
                        ' datetime_added carries the instance timestamp shared by every method.
                        ' The flags column receives pStatusHistory, which nothing in this method
                        ' fills.
                        bDate += "INSERT INTO hourly_giftcard_sales (for_datetime, gc_sells_total, gc_sells_totalcc, flags, " + _
                        "datetime_added, gc_sells_count, eod_id) VALUES ('" + _
                        Me.prevDate + "', " + _
                        CStr(gcHourTotal) + ", " + _
                        CStr(gcHourTotalCC) + ", '" + _
                        pStatusHistory + "', '" + _
                        CStr(Me.now) + "', " + _
                        CStr(gcHourCount) + ", " + _
                        CStr(Me.endOfDayID) + _
                        ");"

                        ' reset comp tallies
                        gcHourTotal = 0
                        gcHourTotalCC = 0
                        gcHourCount = 0

                        ' Each hour is flushed on its own, so bDate holds at most one statement
                        ' here.
                        noReturn.NonQuery(bDate)
                        bDate = ""
                    End If

                    ' did not change row...add the current totals to the rodup and move along...
                    Me.todayTotalGcS += 1
                    gcHourCount += 1

                    gcHourTotal += total
                    Me.todayTotalGc += total

                    ' set the prev date back to the new date
                    Me.prevDate = hourDate
                    ' Progress counters move only in range mode here, unlike compileSalesData,
                    ' which counts rows in both modes.
                    If Not isEod Then
                        Me.currentRow += 1
                        bgWorker.ReportProgress(0)
                    End If
                Loop
                ' do my last go at it all here.  Then are all done
                If Not Me.prevDate = "0000-00-00 00:00:00" Then
                    ' make sure it has more than 0-00 00:00:00 says it existed
                    bDate += "INSERT INTO hourly_giftcard_sales (for_datetime, gc_sells_total, gc_sells_totalcc, flags, " + _
                "datetime_added, gc_sells_count, eod_id) VALUES ('" + _
                    Me.prevDate + "', " + _
                    CStr(gcHourTotal) + ", " + _
                    CStr(gcHourTotalCC) + ", '" + _
                    pStatusHistory + "', '" + _
                    CStr(Me.now) + "', " + _
                    CStr(gcHourCount) + ", " + _
                    CStr(Me.endOfDayID) + _
                    ");"
                End If


                ' Do a final check..
                ' If I added any records, do them now
                If Not bDate = "" Then
                    ' insert the rows here
                    noReturn.NonQuery(bDate)
                    bDate = ""
                End If

                myReader.Close()
                connectCon.Close()
            End If

        Catch ex As SqlException
            ' The pending insert text is logged with the exception. Rows already flushed for
            ' earlier hours stay in the table.
            ErrorLog.AppEventLog(ex, bDate)
            If Not isEod Then
                Me.resultsStr += "Exception: " + ex.Message + vbNewLine + "Source: " + ex.Source + vbNewLine
            End If
        Finally
            ' cleanup
            If Not IsNothing(myCommand) Then myCommand.Dispose()
            connectCon.Dispose()
            ' Finally closes the reader again. On the no-row path this is the only place it is
            ' closed.
            If Not IsNothing(myReader) Then myReader.Close()
        End Try
        If Not isEod Then
            Me.resultsStr += "Report End" + vbNewLine + vbNewLine + vbNewLine
            bgWorker.ReportProgress(0)
        End If
    End Sub 'make gcards ends.

    'compile the category sales data
    'rel 07-24-08 -v-
    Public Sub compileCatSales(Optional ByVal isEod As Boolean = True, Optional ByVal startDate As String = "", Optional ByVal endDate As String = "", Optional ByVal bgWorker As System.ComponentModel.BackgroundWorker = Nothing)

        ' Splits completed item sales into per-hour category totals in hourly_category_sales. It
        ' first sizes the category arrays from the highest category_id. Then, for each category in
        ' menu_report_category, it runs one grouped query over items and their options and inserts
        ' one row per hour. A second query collects items whose id is not positive, is missing
        ' from menu_items, or maps to a category that no longer exists, and inserts them with
        ' cat_id -1.
        Dim connectCon As SqlConnection
        ' this guy's doing the where into while and where behind
        ' so I need a temp where str to get the options
        Dim whereOptions As String
        ' handle the category sales per pending_order row's report_category fields
        ' 1st, the ones that DO have a valid category.
        ' least likely case, but most final. can assume we want these the most
        ' 2nd, the ones that have category ID's that do not exist.  in case they
        ' got deleted somewhere along the way.  This should be a small array...
        ' 3rd this is the order rows that have a default category of -1 meaning
        ' they ahve been marked un-sold especially if the itemID = -1
        ' 4th will be the item fees and custom items. that do not belong to a cat
        ' and item_id like fee will be in them.
        ' the code in the actuall loop section will take care of the rest of their
        ' functionality.
        If Not isEod Then
            ' oh ok, for my daily it is the daily values, so yea.
            ' I'll go get the return string for my own single day
            If startDate <> "" And endDate <> "" And Not IsNothing(bgWorker) Then
                startDate = startDate.Replace("'", "''")
                endDate = endDate.Replace("'", "''")
                ' go through the existing rows that conflict with this range and delete them all
                Dim delStr As String
                ' This delete uses for_date, while the other hourly tables in this class are
                ' cleared by for_datetime.
                delStr = "DELETE FROM hourly_category_sales WHERE for_date BETWEEN '" + startDate + "' AND '" + endDate + "'"

                ' the where for the orders and the where for the options
                Me.whereString = "(datetime_sold BETWEEN '" + startDate + "' AND '" + endDate + "')"
                whereOptions = "(pending_order.datetime_sold BETWEEN '" + startDate + "' AND '" + endDate + "')"

                ' start pinging the user.
                Me.resultsStr += vbNewLine + "Checking for conflicting rows." + vbNewLine
                bgWorker.ReportProgress(0)

                ' delet any old rows that conflict with this period
                Try
                    ' open the connection
                    Dim connCon As New SqlConnection(myConnString)
                    connCon.Open()
                    Dim myCommand As New SqlCommand(delStr, connCon)
                    Dim dReader As SqlDataReader = myCommand.ExecuteReader()
                    Dim rowsDeleted As Integer = dReader.RecordsAffected()
                    ' handle if the rows are deleted
                    If rowsDeleted > 0 Then
                        Me.resultsStr += "Overriding " + CStr(rowsDeleted) + " Rows." + vbNewLine
                    Else
                        ' say we didnt find any
                        Me.resultsStr += "No Conflicts, Moving On." + vbNewLine
                    End If
                    ' cleanup
                    dReader.Close()
                    myCommand.Dispose()
                    connCon.Close()
                Catch ex As System.Exception
                    ' error
                    Me.resultsStr = "Exception: " + ex.Message + vbNewLine + _
                        "Source: " + ex.Source + vbNewLine
                End Try

                ' then say we will move on to the main event
                bgWorker.ReportProgress(0)

            Else
            End If

        Else
            Me.whereString = "eod_status = 'O'"
            whereOptions = "pending_order.eod_status = 'O'"

        End If
        ' Both fields are reset so a value left by an earlier method is not taken as this method's
        ' previous hour.
        Me.prevDate = "0000-00-00 00:00:00"
        Me.flaggedRows = ""

        Dim catCountQuery As String
        Dim tempQuery As Query
        ' TOP 1 by descending id gives the largest category_id, not a count. The arrays are sized
        ' from it, so any id from 0 up to that value indexes them directly.
        catCountQuery = "SELECT TOP 1 category_id FROM menu_report_category " + _
            "ORDER BY category_id DESC"

        tempQuery = New Query(Me.myConnString)

        Dim bDate As String = ""

        ' Ordered by name, but each name is stored at the index of its id, so the array follows id
        ' order whatever the row order.
        Dim reportQuery As String = _
            "SELECT category_id, category_name " + _
            "FROM menu_report_category " + _
            "ORDER BY category_name ASC;"

        ' Used only to count rows for progress. It counts every pending_order row in the filter,
        ' not only completed ones, so totalRows is an estimate here.
        Dim orderQuery As String = _
            "SELECT unique_id FROM pending_order WHERE " + _
            whereString + ";"
        Try
            connectCon = New SqlConnection(myConnString)
            connectCon.Open()
            If Not isEod Then
                Dim tempQuery2 As New Query(myConnString)
                Me.totalRows += tempQuery2.NumRows(orderQuery)
                bgWorker.ReportProgress(0)
            End If

            ' set and get the number of cats currently existing
            Me.numCats = tempQuery.SelectInteger(catCountQuery, 0)
            ' A size of numCats + 2 gives indexes 0 through numCats + 1. Every existing id fits,
            ' and the extra top slot is reserved for the custom items and fees label.
            Me.catNameArray = New String(Me.numCats + 1) {}
            Me.todayCatSales = New Double(Me.numCats + 1) {}
            Me.todayCatSalesCount = New Integer(Me.numCats + 1) {}
            Me.catNameArray(Me.numCats + 1) = "Custom items/ Fees"


            myCommand = New SqlCommand(reportQuery, connectCon)
            myReader = myCommand.ExecuteReader()

            ' The category reader holds connectCon, so the per-category sales queries run on
            ' connectCon2. Each sales reader is closed before the next category's command runs,
            ' because a connection allows one open reader unless its connection string enables
            ' multiple active result sets.
            Dim connectCon2 As New SqlConnection(myConnString)
            connectCon2.Open()

            Dim connectCon3 As New SqlConnection(myConnString)
            connectCon3.Open()

            ' Categories are processed one at a time. Each category's hourly rows are inserted
            ' before the next category's query runs.
            Do While myReader.Read
                ' Indexing the catnamearray by the numbers in category id will ensure
                ' the array systematically populates in order of the categories
                ' and prevents needless sorting

                ' 1st thing, populate the category name array here
                Me.catNameArray(myReader.GetValue(0)) = myReader.GetValue(1)
                ' 2nd thing, start checking if a row exists..
                Dim salesQueryStr As String

                ' The inner UNION ALL adds quantity × price for the category's items and quantity
                ' × option price for their completed options, each grouped by hour. The outer
                ' query sums both halves per hour. For two of an item at 3 with a 0.50 option, the
                ' hour gets 6 + 1 = 7. Results are ordered by year, month, day and hour.
                salesQueryStr = "SELECT SUM(total), hr, yr, mo, dy FROM (" & _
                "SELECT SUM(quantity * price) AS total, DATEPART(hh, datetime_sold) as hr, " & _
                "DATEPART(dd, datetime_sold) as dy, DATEPART(mm, datetime_sold) as mo, DATEPART(yyyy, datetime_sold) as yr " & _
                "FROM pending_order " & _
                " WHERE " & whereString & " " & _
                " AND status = 'C' " & _
                " AND itemID IN (SELECT item_id FROM menu_items WHERE report_category = '" & _
                myReader.GetValue(0) & "') " & _
                "GROUP BY DATEPART(yyyy, datetime_sold), DATEPART(mm, datetime_sold), DATEPART(dd, datetime_sold), DATEPART(hh, datetime_sold) " & _
                "UNION ALL " & _
                "SELECT SUM(pending_order.quantity * pending_options.price) AS total, DATEPART(hh, pending_order.datetime_sold) as hr, " & _
                "DATEPART(dd, pending_order.datetime_sold) as dy, DATEPART(mm, pending_order.datetime_sold) as mo, DATEPART(yyyy, pending_order.datetime_sold) as yr  " & _
                "FROM pending_order,  pending_options  " & _
                "WHERE " & whereOptions & " " & _
                " AND pending_order.status = 'C' " & _
                " AND pending_options.unique_id = pending_order.unique_id " & _
                " AND pending_order.itemID IN (SELECT item_id FROM menu_items WHERE report_category = '" & _
                myReader.GetValue(0) & "') " & _
                " AND pending_options.status = 'C' " & _
                "GROUP BY DATEPART(yyyy, pending_order.datetime_sold), DATEPART(mm, pending_order.datetime_sold), " & _
                "DATEPART(dd, pending_order.datetime_sold), DATEPART(hh, pending_order.datetime_sold)) " & _
                "a GROUP BY hr, dy, mo, yr ORDER BY yr, mo, dy, hr;"

                ' The full SQL text is appended to resultsStr in both modes, so in EOD runs the
                ' string grows with every category.
                Me.resultsStr += "Sales Query: " + salesQueryStr


                Dim mySalesCommand As New SqlCommand(salesQueryStr, connectCon2)
                If Not isEod Then
                    ' A timeout of 0 lets the grouped query run without limit in range mode, where
                    ' long date spans can make it slow. EOD mode keeps the command's default
                    ' timeout.
                    mySalesCommand.CommandTimeout = 0
                End If
                Dim mySalesReader As SqlDataReader = mySalesCommand.ExecuteReader()
                ' get the number to use
                Dim numToUse As Integer = myReader.GetValue(0)
                If mySalesReader.HasRows Then
                    Do While mySalesReader.Read
                        ' Built as year-month-day hour from columns 2, 3, 4 and 1, because the
                        ' query lists hr before yr, mo and dy.
                        Me.SqlDateStr = CStr(mySalesReader.GetValue(2)) + "-" + CStr(mySalesReader.GetValue(3)) + "-" + CStr(mySalesReader.GetValue(4)) + " " + CStr(mySalesReader.GetValue(1)) + ":00:00"
                        ' handle the no more row condition or end of database result set
                        Dim catTotal As Double = mySalesReader.GetValue(0)
                        ' ok define my insert str.
                        Dim insertString As String = "INSERT INTO hourly_category_sales (for_date, cat_id, total, datetime_added, eod_id) VALUES ('" + _
                        SqlDateStr + "', " + _
                        CStr(numToUse) + "," + _
                        CStr(catTotal) + ", '" + _
                         CStr(Me.now) + "', " + _
                         CStr(Me.endOfDayID) + ");"

                        ' Each hour's row is inserted as soon as it is read. bDate therefore holds
                        ' one statement at a time, and the check after the loops normally finds it
                        ' empty.
                        bDate += insertString

                        Me.resultsStr += "Insert Query: " + insertString
                        ' add the thing to the cat tally
                        Me.todayCatSales(numToUse) += catTotal
                        ' set vars for comparison
                        Me.hourTotals = 0
                        ' insert the rows
                        noReturn.NonQuery(bDate)
                        bDate = ""
                        ' track the amoutn of money in this group thing
                        Me.hourTotals += catTotal
                        ' handle the prev vars here
                        prevDate = Me.SqlDateStr
                        If Not isEod Then
                            Me.currentRow += 1
                            bgWorker.ReportProgress(0)
                        End If
                    Loop
                Else
                    ' no rows found so nothing to do.
                End If
                ' Closing the sales reader frees connectCon2 for the next category's query and,
                ' after the last category, for the leftover query.
                mySalesReader.Close()
            Loop

            ' ok, that is the set we have so far.
            ' ok start the 2nd loop of getting the items with no meanin to the database.
            Dim lostCatQuery As String
            ' the -1 in the insert string marks the loose items

            lostCatQuery = "SELECT SUM(total), hr, yr, mo, dy FROM (" + _
                        "SELECT SUM(quantity * price) AS total, DATEPART(hh, datetime_sold) as hr, " + _
                        "DATEPART(dd, datetime_sold) as dy, DATEPART(mm, datetime_sold) as mo, DATEPART(yyyy, datetime_sold) as yr " + _
                        "FROM pending_order " + _
                        " WHERE " + whereString + _
                        " AND status = 'C' " + _
                        " AND (itemID <= 0 OR itemID NOT IN (SELECT item_id FROM menu_items) OR itemID IN (SELECT item_id FROM menu_items WHERE report_category NOT IN (SELECT category_id FROM menu_report_category)))" + _
                        " GROUP BY DATEPART(yyyy, datetime_sold), DATEPART(mm, datetime_sold), DATEPART(dd, datetime_sold), DATEPART(hh, datetime_sold) " + _
                        "UNION ALL " + _
                        "SELECT SUM(pending_order.quantity * pending_options.price) AS total, DATEPART(hh, pending_order.datetime_sold) as hr, " + _
                        "DATEPART(dd, pending_order.datetime_sold) as dy, DATEPART(mm, pending_order.datetime_sold) as mo, DATEPART(yyyy, pending_order.datetime_sold) as yr  " + _
                        "FROM pending_order,  pending_options  " + _
                        "WHERE " + whereOptions + _
                        " AND pending_order.status = 'C' " + _
                        " AND pending_options.unique_id = pending_order.unique_id " + _
                        " AND (pending_order.itemID <= 0 OR itemID NOT IN (SELECT item_id FROM menu_items) OR pending_order.itemID IN (SELECT item_id FROM menu_items WHERE report_category NOT IN (SELECT category_id FROM menu_report_category))) " + _
                         " AND pending_options.status = 'C' " + _
                        "GROUP BY DATEPART(yyyy, pending_order.datetime_sold), DATEPART(mm, pending_order.datetime_sold), DATEPART(dd, pending_order.datetime_sold), DATEPART(hh, pending_order.datetime_sold) ) " + _
                        "a GROUP BY hr, dy, mo, yr ORDER BY yr, mo, dy, hr;"

            ' The leftover query runs on connectCon2 once the category loop has closed its last
            ' sales reader. Its sums are written with cat_id -1 and go only to the table; no slot
            ' of todayCatSales changes.
            Dim myCommand3 As New SqlCommand(lostCatQuery, connectCon2)
            If Not isEod Then
                myCommand3.CommandTimeout = 0
            End If
            Dim myReader3 As SqlDataReader = myCommand3.ExecuteReader()
            ' prevDate is reset because the category loop left it at the last hour of the last
            ' category.
            Me.prevDate = "0000-00-00 00:00:00"
            If myReader3.HasRows Then

                Do While myReader3.Read

                    ' The same column order as the category query, so the key is built from
                    ' columns 2, 3, 4 and 1.
                    Me.SqlDateStr = CStr(myReader3.GetValue(2)) + "-" + CStr(myReader3.GetValue(3)) + "-" + CStr(myReader3.GetValue(4)) + " " + CStr(myReader3.GetValue(1)) + ":00:00"

                    Dim catTotal As Double = myReader3.GetValue(0)
                    'ok define my insert str.
                    Dim insertString As String = "INSERT INTO hourly_category_sales (for_date, cat_id, total, datetime_added, eod_id) VALUES ('" + _
                    SqlDateStr + "', " + _
                    "-1," + _
                    CStr(catTotal) + ", '" + _
                    CStr(Me.now) + "', " + _
                    CStr(Me.endOfDayID) + ");"
                    ' the -1 is the value to make it for the loose items
                    ' handle the no more row condition or end of database result set
                    bDate += insertString
                    Me.resultsStr += "Insert Query: " + insertString
                    ' set vars for comparison
                    Me.hourTotals = 0
                    ' insert the rows
                    noReturn.NonQuery(bDate)
                    bDate = ""
                    ' track the amoutn of money in this group thing
                    Me.hourTotals += catTotal
                    ' handle the prev vars here
                    Me.prevDate = Me.SqlDateStr
                    If Not isEod Then
                        Me.currentRow += 1
                        bgWorker.ReportProgress(0)
                    End If

                Loop

            Else
                ' no rows found so nothing to do.
            End If

            ' The category reader is closed only now, after both query phases have finished with
            ' connectCon2.
            myReader.Close()
            myCommand.Dispose()
            If Not bDate = "" Then
                ' do a last check for garbage,  just incase
                noReturn.NonQuery(bDate)
                bDate = ""
            End If
            connectCon2.Close()
            connectCon3.Close()


        Catch ex As Exception
            ' This catch takes every exception type, where the other compile methods catch only
            ' SqlException. In range mode the stack trace is also added to the progress text.
            ErrorLog.AppEventLog(ex, bDate)
            If Not isEod Then
                Me.resultsStr += "Exception: " + ex.Message + vbNewLine + "Source: " + ex.Source + vbNewLine + "Trace: " + ex.StackTrace + vbNewLine
            End If
        Finally
            ' cleanup
            connectCon.Dispose()
        End Try
        If Not isEod Then
            Me.resultsStr += "Report End" + vbNewLine + vbNewLine + vbNewLine
            bgWorker.ReportProgress(0)
        End If

    End Sub

    'rel 07-24-08E -^-

    Private Sub ccCatSales(Optional ByVal isEod As Boolean = True, Optional ByVal startDate As String = "", Optional ByVal endDate As String = "", Optional ByVal bgWorker As System.ComponentModel.BackgroundWorker = Nothing)
        ' checks the category sales against the hourly gross totals
        Dim pStatusHistory As String = ""
        ' Reconciles category rows against hourly gross. For each hourly_gross row stamped with
        ' this instance's now value, it sums hourly_category_sales for the same hour. It then
        ' writes the hour's nettotal into totalcc on those category rows, with flags X when the
        ' sum differs and empty when it matches. It therefore needs compileSalesData or
        ' compileAccountData, and compileCatSales, to have run first on the same instance. There
        ' is no exception handling here.
        Dim catSalesQuery As String = ""
        Dim hourlyGrossQuery As String

        Dim hourlyGrossConn As New SqlConnection(myConnString)
        hourlyGrossConn.Open()
        ' flaggedRows is reused as the single flag value for each hour rather than as a list. The
        ' hourly_gross lookup below matches datetime_added against the text form of now, so it
        ' depends on the server reading that text back as the stored value.
        Me.flaggedRows = ""
        ' hourly_gross filtered on the current datetime of this function

        hourlyGrossQuery = "SELECT for_datetime, nettotal, (CONVERT(varchar(max),YEAR(for_datetime)) + '-' + " + _
                "CONVERT(varchar(max),MONTH(for_datetime)) + '-' + CONVERT(varchar(max),DAY(for_datetime)) + ' ' + " + _
                "CONVERT(varchar(max),DATEPART(hh, for_datetime)) + ':00:00') FROM hourly_gross WHERE datetime_added = '" + _
                CStr(Me.now) + "'"

        Dim cmdQC As String
        Dim qC As Query
        If Not isEod Then
            cmdQC = "SELECT entry_id FROM hourly_gross WHERE " + _
                "datetime_added = '" + CStr(Me.now) + "'"
            qC = New Query(Me.myConnString)
            ' Adds the number of hourly_gross rows from this run to totalRows. Each hour then
            ' moves currentRow by one.
            Me.totalRows += qC.NumRows(cmdQC)

        End If

        ' get the reader
        myCommand = New SqlCommand(hourlyGrossQuery, hourlyGrossConn)
        myReader = myCommand.ExecuteReader()

        Dim hourlyCatConn As New SqlConnection(myConnString)
        hourlyCatConn.Open()

        Do While myReader.Read
            Dim nettotal As Double = myReader.GetValue(1)
            ' Column 2 is the hour key rebuilt in SQL, in the same unpadded form used throughout
            ' this class.
            Dim sqlDateString As String = myReader.GetValue(2)
            ' defina my where and my query string.
            catSalesQuery = "SELECT SUM(total) FROM hourly_category_sales " + _
                "WHERE (CONVERT(varchar(max),YEAR(for_date)) + '-' + " + _
                "CONVERT(varchar(max),MONTH(for_date)) + '-' + CONVERT(varchar(max),DAY(for_date)) + ' ' + " + _
                "CONVERT(varchar(max),DATEPART(hh, for_date)) + ':00:00') = '" + sqlDateString + "';"
            ' The sum is not restricted by datetime_added or eod_id, so category rows from any run
            ' for that hour are included. com2 is typed Object, so ExecuteReader and Dispose are
            ' resolved by late binding.
            Dim com2 As Object = New SqlCommand(catSalesQuery, hourlyCatConn)
            Dim reader2 As SqlDataReader = com2.ExecuteReader()

            ' SUM returns exactly one row even when nothing matches, so the loop body runs once
            ' per hour. The NULL test separates hours that have no category rows.
            If reader2.HasRows Then
                Do While reader2.Read
                    ' check if the values.
                    If Not reader2.IsDBNull(0) Then
                        Dim sumOfTotal As Double = reader2.GetValue(0)
                        ' This is an exact comparison of doubles, with no rounding to cents, so a
                        ' sub-cent difference is enough to set X.
                        If sumOfTotal <> nettotal Then
                            Me.flaggedRows = "X"
                        Else
                            Me.flaggedRows = ""
                        End If
                        ' The UPDATE touches every category row of that hour. Each receives the
                        ' same hour-level nettotal in totalcc and the same flag.
                        pStatusHistory = pStatusHistory + "UPDATE hourly_category_sales SET totalcc = " + _
                            CStr(nettotal) + ", flags = '" + Me.flaggedRows + "'" + _
                            " WHERE (CONVERT(varchar(max),YEAR(for_date)) + '-' + " + _
                "CONVERT(varchar(max),MONTH(for_date)) + '-' + CONVERT(varchar(max),DAY(for_date)) + ' ' + " + _
                "CONVERT(varchar(max),DATEPART(hh, for_date)) + ':00:00') = '" + _
                sqlDateString + "'"

                        ' execute the statement
                        If Not pStatusHistory = "" Then
                            noReturn.NonQuery(pStatusHistory)
                            pStatusHistory = ""
                        End If

                    Else
                        ' can do a quick check here but I treat it as no item
                    End If
                    If Not isEod Then
                        Me.currentRow += 1
                        bgWorker.ReportProgress(0)
                    End If
                Loop
            End If
            com2.Dispose()
            reader2.Close()
        Loop

        ' The category-sum connection is closed after all hours are checked. The hourly_gross
        ' reader and its connection are closed next.
        hourlyCatConn.Close()
        myCommand.Dispose()
        myReader.Close()
        myCommand.Dispose()
        myReader.Close()
        hourlyGrossConn.Close()
        If Not isEod Then
            Me.resultsStr += "Report End" + vbNewLine + vbNewLine + vbNewLine
            bgWorker.ReportProgress(0)
        End If

    End Sub


    'compile money coming in and out at the pay ins
    Public Sub compileInsOuts(Optional ByVal isEod As Boolean = True, Optional ByVal startDate As String = "", Optional ByVal endDate As String = "", Optional ByVal bgWorker As System.ComponentModel.BackgroundWorker = Nothing)
        ' Totals pay-ins and pay-outs per hour from orders with method P into hourly_pay_insouts.
        ' Each grand_total is sorted by sign: positive values add to pay_ins, negative values to
        ' pay_outs, and zero goes to neither. With amounts 20, −5 and −3 in one hour, the row gets
        ' pay_ins 20 and pay_outs −8.
        Dim connectCon As SqlConnection
        If Not isEod Then
            If startDate <> "" And endDate <> "" And Not IsNothing(bgWorker) Then
                startDate = startDate.Replace("'", "''")
                endDate = endDate.Replace("'", "''")
                Dim delStr As String
                ' Range mode clears hourly_pay_insouts for the range before new rows are built.
                delStr = "DELETE FROM hourly_pay_insouts WHERE for_datetime BETWEEN '" + startDate + "' AND '" + endDate + "'"
                ' P orders are filtered by order_datetime, the same column compileSalesData uses.
                Me.whereString = "(order_datetime BETWEEN '" + startDate + "' AND '" + endDate + "')"

                ' start pinging the user.
                Me.resultsStr += vbNewLine + "Checking for conflicting rows." + vbNewLine
                bgWorker.ReportProgress(0)

                ' delet any old rows that conflict with this period
                Try
                    ' open the connection
                    Dim connCon As New SqlConnection(myConnString)
                    connCon.Open()
                    Dim myCommand As New SqlCommand(delStr, connCon)
                    Dim dReader As SqlDataReader = myCommand.ExecuteReader()
                    Dim rowsDeleted As Integer = dReader.RecordsAffected()
                    ' handle if the rows are deleted
                    If rowsDeleted > 0 Then
                        Me.resultsStr += "Overriding " + CStr(rowsDeleted) + " Rows." + vbNewLine
                    Else
                        ' say we didnt find any
                        Me.resultsStr += "No Conflicts, Moving On." + vbNewLine
                    End If
                    ' cleanup
                    dReader.Close()
                    myCommand.Dispose()
                    connCon.Close()
                Catch ex As System.Exception
                    ' error
                    Me.resultsStr = "Exception: " + ex.Message + vbNewLine + _
                        "Source: " + ex.Source + vbNewLine
                End Try

                ' then say we will move on to the main event
                bgWorker.ReportProgress(0)
            Else
            End If

        Else
            Me.whereString = "eod_status = 'O'"

        End If

        Dim pStatusHistory As String = ""

        ' Here the hour key is built in SQL as a single string column. The query has no ORDER BY,
        ' so each hour gives one row only if its orders arrive together.
        Dim queryString As String = "SELECT grand_total, (CONVERT(varchar(max),YEAR(order_datetime)) + '-' + " + _
                "CONVERT(varchar(max),MONTH(order_datetime)) + '-' + CONVERT(varchar(max),DAY(order_datetime)) + ' ' + " + _
                "CONVERT(varchar(max),DATEPART(hh, order_datetime)) + ':00:00'), notes FROM orders" + _
                " WHERE method = 'P' AND " + whereString + ""

        Dim payIns As Double = 0
        Dim payOuts As Double = 0
        Dim myPO As Double = 0
        ' Reset so the first P order is not compared against an hour left by an earlier method.
        Me.prevDate = "0000-00-00 00:00:00"
        Try
            connectCon = New SqlConnection(myConnString)
            connectCon.Open()
            If Not isEod Then
                Dim tempQuery As New Query(myConnString)
                Me.totalRows += tempQuery.NumRows(queryString)
                bgWorker.ReportProgress(0)
            End If
            myCommand = New SqlCommand(queryString, connectCon)
            myReader = myCommand.ExecuteReader()
            Do While myReader.Read
                Dim currentDate As String = myReader.GetValue(1)
                myPO = CType(myReader.GetValue(0), Double)

                ' When the hour changes, the previous hour's sums are written and added to the day
                ' totals before the current order is counted.
                If Me.prevDate <> currentDate And Me.prevDate <> "0000-00-00 00:00:00" Then
                    ' totals done, insert updates here
                    pStatusHistory += "INSERT INTO hourly_pay_insouts (for_datetime, pay_ins, pay_outs, datetime_ran, eod_id) VALUES ('" + _
                        Me.prevDate + "', " + _
                        CStr(payIns) + ", " + _
                        CStr(payOuts) + ", '" + _
                        CStr(Me.now) + "', " + _
                        CStr(Me.endOfDayID) + ");"

                    ' Day totals take the hour's sums at each hour change and once more after the
                    ' loop, so each order's amount is counted once.
                    Me.todayPayIns += payIns
                    Me.todayPayOuts += payOuts

                    ' execute the insert statement
                    noReturn.NonQuery(pStatusHistory)
                    pStatusHistory = ""

                    ' reset the vars
                    payIns = 0
                    payOuts = 0

                    Me.flaggedRows = ""

                End If

                ' add up the pay ins and outs
                If myPO > 0 Then
                    ' Pay-outs keep their negative sign rather than being turned into positive
                    ' amounts.
                    payIns += myPO
                ElseIf myPO < 0 Then
                    payOuts += myPO
                End If
                ' Stored after the amount is added, so the next row compares against this order's
                ' hour.
                Me.prevDate = currentDate
                If Not isEod Then
                    Me.currentRow += 1
                    bgWorker.ReportProgress(0)
                End If

            Loop
            ' last time fix
            ' insert updates here
            If Not Me.prevDate = "0000-00-00 00:00:00" Then

                ' Closing hour. The day totals below are added whether or not any row existed;
                ' with no rows they add zero.
                pStatusHistory += "INSERT INTO hourly_pay_insouts (for_datetime, pay_ins, pay_outs, datetime_ran, eod_id) VALUES ('" + _
                    Me.prevDate + "', " + _
                    CStr(payIns) + ", " + _
                    CStr(payOuts) + ", '" + _
                    CStr(Me.now) + "', " + _
                    CStr(Me.endOfDayID) + ");"

            End If
            ' flush the last row before finishing
            Me.todayPayIns += payIns
            Me.todayPayOuts += payOuts
            payIns = 0
            payOuts = 0


            ' The reader is closed before the final insert runs on the separate noReturn helper.
            myCommand.Dispose()
            myReader.Close()
            ' last chance for debugging statement
            If Not pStatusHistory = "" Then
                noReturn.NonQuery(pStatusHistory)
                pStatusHistory = ""
            End If
            connectCon.Close()
        Catch ex As SqlException
            ErrorLog.AppEventLog(ex, pStatusHistory)
            If Not isEod Then
                Me.resultsStr += "Exception: " + ex.Message + vbNewLine + "Source: " + ex.Source + vbNewLine
            End If
        Finally
            ' cleanup
            If Not IsNothing(myCommand) Then myCommand.Dispose()
            connectCon.Dispose()
        End Try
        If Not isEod Then
            Me.resultsStr += "Report End" + vbNewLine + vbNewLine + vbNewLine
            bgWorker.ReportProgress(0)
        End If
    End Sub


    'compile the fees collected
    Public Sub compileFeesCollected(Optional ByVal isEod As Boolean = True, Optional ByVal startDate As String = "", Optional ByVal endDate As String = "", Optional ByVal bgWorker As System.ComponentModel.BackgroundWorker = Nothing)
        ' Sums the price of completed pending_order rows whose item_name ends in "Fee" into
        ' hourly_fees rows, one per hour, and adds each hour to todayFees. LIKE '%Fee' accepts any
        ' prefix but nothing after Fee, so a name ending in "Fees" does not match. Whether case
        ' matters depends on the database collation.
        Dim connectCon As SqlConnection
        If Not isEod Then
            If startDate <> "" And endDate <> "" And Not IsNothing(bgWorker) Then
                startDate = startDate.Replace("'", "''")
                endDate = endDate.Replace("'", "''")
                Dim delStr As String
                delStr = "DELETE FROM hourly_fees WHERE for_datetime BETWEEN '" + startDate + "' AND '" + endDate + "'"
                ' Fees are filtered by datetime_inserted, matching the column used to build their
                ' hour key.
                Me.whereString = "(datetime_inserted BETWEEN '" + startDate + "' AND '" + endDate + "')"

                ' start pinging the user.
                Me.resultsStr += vbNewLine + "Checking for conflicting rows." + vbNewLine
                bgWorker.ReportProgress(0)

                ' delet any old rows that conflict with this period
                Try
                    ' open the connection
                    Dim connCon As New SqlConnection(myConnString)
                    connCon.Open()
                    Dim myCommand As New SqlCommand(delStr, connCon)
                    Dim dReader As SqlDataReader = myCommand.ExecuteReader()
                    Dim rowsDeleted As Integer = dReader.RecordsAffected()
                    ' handle if the rows are deleted
                    If rowsDeleted > 0 Then
                        Me.resultsStr += "Overriding " + CStr(rowsDeleted) + " Rows." + vbNewLine
                    Else
                        ' say we didnt find any
                        Me.resultsStr += "No Conflicts, Moving On." + vbNewLine
                    End If
                    ' cleanup
                    dReader.Close()
                    myCommand.Dispose()
                    connCon.Close()
                Catch ex As System.Exception
                    ' error
                    Me.resultsStr = "Exception: " + ex.Message + vbNewLine + _
                        "Source: " + ex.Source + vbNewLine
                End Try

                ' then say we will move on to the main event
                bgWorker.ReportProgress(0)
            Else
            End If

        Else
            Me.whereString = "eod_status = 'O'"

        End If

        Dim pStatusHistory As String = ""

        ' Column 0 is the fee price and column 1 the hour key. No ORDER BY, so an hour's fees must
        ' arrive together to form a single row.
        Dim queryString As String = "SELECT price, (CONVERT(varchar(max),YEAR(datetime_inserted)) + '-' + " + _
                "CONVERT(varchar(max),MONTH(datetime_inserted)) + '-' + CONVERT(varchar(max),DAY(datetime_inserted)) + ' ' + " + _
                "CONVERT(varchar(max),DATEPART(hh, datetime_inserted)) + ':00:00') FROM pending_order" + _
                " WHERE " + Me.whereString + " AND item_name LIKE '%Fee' AND status = 'C'"

        Dim totalFees As Double = 0
        Me.prevDate = "0000-00-00 00:00:00"
        Try
            ' start the daily sales stuff....
            connectCon = New SqlConnection(myConnString)
            connectCon.Open()
            If Not isEod Then
                Dim tempQuery As New Query(myConnString)
                Me.totalRows += tempQuery.NumRows(queryString)
                bgWorker.ReportProgress(0)
            End If
            myCommand = New SqlCommand(queryString, connectCon)
            myReader = myCommand.ExecuteReader()
            Do While myReader.Read
                Dim currentDate As String = myReader.GetValue(1)
                Dim currentFee As Double = myReader.GetValue(0)
                ' On an hour change the previous hour's fee sum is written and added to todayFees
                ' before the current fee is counted.
                If Me.prevDate <> currentDate And Me.prevDate <> "0000-00-00 00:00:00" Then
                    ' totals done, insert updates here
                    pStatusHistory += "INSERT INTO hourly_fees (for_datetime, total_fees, datetime_ran, eod_id) VALUES ('" + _
                        Me.prevDate + "', " + _
                        CStr(totalFees) + ", '" + _
                        CStr(Me.now) + "', " + _
                        CStr(Me.endOfDayID) + ");"

                    Me.todayFees += totalFees
                    totalFees = 0
                    ' execute the insert statement
                    noReturn.NonQuery(pStatusHistory)
                    pStatusHistory = ""
                    Me.flaggedRows = ""

                End If
                ' add up all the fees to the main var float
                totalFees += currentFee
                ' The current fee has already been added, so the next row compares against this
                ' fee's hour.
                Me.prevDate = currentDate
                If Not isEod Then
                    Me.currentRow += 1
                    bgWorker.ReportProgress(0)
                End If
            Loop
            ' last time fix
            ' get the last bit inserted too
            If Not Me.prevDate = "0000-00-00 00:00:00" Then
                pStatusHistory += "INSERT INTO hourly_fees (for_datetime, total_fees, datetime_ran, eod_id) VALUES ('" + _
                        Me.prevDate + "', " + _
                        CStr(totalFees) + ", '" + _
                        CStr(Me.now) + "', " + _
                        CStr(Me.endOfDayID) + ");"

            End If
            ' flush the last row before finishing
            Me.todayFees += totalFees

            ' The closing hour's fees were added to todayFees just above, whether or not any row
            ' was read.
            totalFees = 0
            Me.flaggedRows = ""

            ' At most the closing hour's insert remains in the buffer here.
            If Not pStatusHistory = "" Then
                noReturn.NonQuery(pStatusHistory)
                pStatusHistory = ""
            End If

            myCommand.Dispose()
            myReader.Close()
            connectCon.Close()
        Catch ex As SqlException
            ErrorLog.AppEventLog(ex, pStatusHistory)
            If Not isEod Then
                Me.resultsStr += "Exception: " + ex.Message + vbNewLine + "Source: " + ex.Source + vbNewLine
            End If
        Finally
            ' cleanup
            If Not IsNothing(myCommand) Then myCommand.Dispose()
            connectCon.Dispose()
        End Try
        If Not isEod Then
            Me.resultsStr += "Report End" + vbNewLine + vbNewLine + vbNewLine
            bgWorker.ReportProgress(0)
        End If
    End Sub

    'compile the paymenth data
    Public Sub compilePaymentMethodData(Optional ByVal isEod As Boolean = True, Optional ByVal startDate As String = "", Optional ByVal endDate As String = "", Optional ByVal bgWorker As System.ComponentModel.BackgroundWorker = Nothing)
        ' Splits completed sales orders, using the same nine methods as compileSalesData, into
        ' per-hour tender totals and counts in hourly_pay_types: cash, credit, check, gift card,
        ' gift certificate and tips. Amounts are summed as read, and each tender has its own
        ' counting rule, described at its branch. Day totals take each hour's figures, and
        ' todayNumTrans grows per counted payment.
        Dim connectCon As SqlConnection
        If Not isEod Then
            If startDate <> "" And endDate <> "" And Not IsNothing(bgWorker) Then
                startDate = startDate.Replace("'", "''")
                endDate = endDate.Replace("'", "''")
                Dim delStr As String
                ' Range mode clears hourly_pay_types for the range before rebuilding it.
                delStr = "DELETE FROM hourly_pay_types WHERE for_datetime BETWEEN '" + startDate + "' AND '" + endDate + "'"
                Me.whereString = "(order_datetime BETWEEN '" + startDate + "' AND '" + endDate + "')"

                ' start pinging the user.
                Me.resultsStr += vbNewLine + "Checking for conflicting rows." + vbNewLine
                bgWorker.ReportProgress(0)

                ' delet any old rows that conflict with this period
                Try
                    ' open the connection
                    Dim connCon As New SqlConnection(myConnString)
                    connCon.Open()
                    Dim myCommand As New SqlCommand(delStr, connCon)
                    Dim dReader As SqlDataReader = myCommand.ExecuteReader()
                    Dim rowsDeleted As Integer = dReader.RecordsAffected()
                    ' handle if the rows are deleted
                    If rowsDeleted > 0 Then
                        Me.resultsStr += "Overriding " + CStr(rowsDeleted) + " Rows." + vbNewLine
                    Else
                        ' say we didnt find any
                        Me.resultsStr += "No Conflicts, Moving On." + vbNewLine
                    End If
                    ' cleanup
                    dReader.Close()
                    myCommand.Dispose()
                    connCon.Close()
                Catch ex As System.Exception
                    ' error
                    Me.resultsStr = "Exception: " + ex.Message + vbNewLine + _
                        "Source: " + ex.Source + vbNewLine
                End Try

                ' then say we will move on to the main event
                bgWorker.ReportProgress(0)
            Else
            End If

        Else
            Me.whereString = "eod_status = 'O'"

        End If

        Dim pStatusHistory As String = ""
        ' Columns by position: 0 cash, 1 credit, 2 check, 3 gift card, 4 gift certificate, 5 ebt,
        ' 6 tips, 7 hour key, 8 order_id. No ORDER BY here either, so getting a single row per
        ' hour depends on the server's row order.
        Dim queryString As String = "SELECT cash_paid, credit_paid, check_paid, giftcard_paid, " + _
            "giftcert_paid, ebt_paid, tips, (CONVERT(varchar(max),YEAR(order_datetime)) + '-' + " + _
                "CONVERT(varchar(max),MONTH(order_datetime)) + '-' + CONVERT(varchar(max),DAY(order_datetime)) + ' ' + " + _
                "CONVERT(varchar(max),DATEPART(hh, order_datetime)) + ':00:00'), order_id FROM orders" + _
        " WHERE status = 'C' AND " + whereString + " AND (method = 'B'" + _
        " OR method = 'V'" + _
        " OR method = 'T'" + _
        " OR method = 'D'" + _
        " OR method = 'L'" + _
        " OR method = 'A'" + _
        " OR method = 'U'" + _
        " OR method = 'F'" + _
        " OR method = 'G') ;"

        Dim cash As Double = 0
        Dim cashTrans As Integer = 0
        Dim credit As Double = 0
        Dim creditTrans As Integer = 0
        Dim check As Double = 0
        Dim checkTrans As Integer = 0
        Dim gcard As Double = 0
        Dim gcardTrans As Integer = 0
        Dim gcert As Double = 0
        Dim gcertTrans As Integer = 0
        Dim ebt As Double = 0
        Dim ebtTrans As Integer = 0
        Dim tips As Double = 0
        Dim tipsTrans As Integer = 0
        ' Reset so the first order is not compared against an hour left by an earlier method.
        Me.prevDate = "0000-00-00 00:00:00"
        Try
            connectCon = New SqlConnection(myConnString)
            connectCon.Open()
            If Not isEod Then
                Dim tempQuery As New Query(myConnString)
                Me.totalRows += tempQuery.NumRows(queryString)
                bgWorker.ReportProgress(0)
            End If
            myCommand = New SqlCommand(queryString, connectCon)
            myReader = myCommand.ExecuteReader()

            Do While myReader.Read
                Dim hourDate As String = myReader.GetValue(7)
                Dim cashPaid As Double = myReader.GetValue(0)
                Dim creditPaid As Double = myReader.GetValue(1)
                Dim checkPaid As Double = myReader.GetValue(2)
                Dim giftcardPaid As Double = myReader.GetValue(3)
                Dim giftcertPaid As Double = myReader.GetValue(4)
                Dim tipPaid As Double = myReader.GetValue(6)
                ' The order id is passed to countNumTrans for the credit and gift card counts.
                Dim orderID As Integer = myReader.GetValue(8)
                ' On an hour change, the previous hour's amounts and counts are written and folded
                ' into the day totals before the current order is added.
                If Me.prevDate <> hourDate And Me.prevDate <> "0000-00-00 00:00:00" Then
                    ' totals done, insert updates here
                    pStatusHistory += "INSERT INTO hourly_pay_types (for_datetime, cash, cash_count, credit, credit_count, checks, check_count, gcard, gcard_count, gcert, gcert_count, tips, tips_count, datetime_ran, eod_id) VALUES ('" + _
                        Me.prevDate + "', " + _
                        CStr(cash) + ", " + _
                        CStr(cashTrans) + ", " + _
                        CStr(credit) + ", " + _
                        CStr(creditTrans) + ", " + _
                        CStr(check) + ", " + _
                        CStr(checkTrans) + ", " + _
                        CStr(gcard) + ", " + _
                        CStr(gcardTrans) + ", " + _
                        CStr(gcert) + ", " + _
                        CStr(gcertTrans) + ", " + _
                        CStr(tips) + ", " + _
                        CStr(tipsTrans) + ", '" + _
                        CStr(Me.now) + "', " + _
                        CStr(Me.endOfDayID) + ");"

                    ' Day totals take the finished hour's sums here and the last hour's sums after
                    ' the loop.
                    Me.todayCash += cash
                    Me.todayCashCount += cashTrans
                    Me.todayCredit += credit
                    Me.todayCreditCount += creditTrans
                    Me.todayCheck += check
                    Me.todayCheckCount += checkTrans
                    Me.todayGcard += gcard
                    Me.todayGcardCount += gcardTrans
                    Me.todayGcert += gcert
                    Me.todayGcertCount += gcertTrans
                    Me.todayTips += tips
                    Me.todayTipsCount += tipsTrans

                    ' reset agg var
                    cash = 0
                    cashTrans = 0
                    credit = 0
                    creditTrans = 0
                    check = 0
                    checkTrans = 0
                    gcard = 0
                    gcardTrans = 0
                    gcert = 0
                    gcertTrans = 0
                    tips = 0
                    tipsTrans = 0
                    flaggedRows = ""
                    ' The hour's insert runs after the tallies are zeroed; the string was built
                    ' before that, so it holds the closing values.
                    If Not pStatusHistory = "" Then
                        noReturn.NonQuery(pStatusHistory)
                        pStatusHistory = ""
                    End If
                End If

                ' add up the payments
                cash += cashPaid
                ' Cash, checks and gift certificates each count one transaction per order with a
                ' positive amount, however many payments made it up.
                If cashPaid > 0 Then
                    cashTrans += 1
                    Me.todayNumTrans += 1
                End If
                credit += creditPaid
                If creditPaid > 0 Then
                    ' Credit counts come from orders_credit. An order with credit_paid but no
                    ' detail rows counts as 1; otherwise it counts its number of rows. With two
                    ' orders_credit rows, creditTrans and todayNumTrans each gain 2. countNumTrans
                    ' runs a fresh query on every call, up to three per order here.
                    If Me.countNumTrans("credit", orderID) < 1 Then
                        Me.todayNumTrans += 1
                        creditTrans += 1
                    Else
                        Me.todayNumTrans += Me.countNumTrans("credit", orderID)
                        creditTrans += Me.countNumTrans("credit", orderID)
                    End If
                End If
                check += checkPaid
                If checkPaid > 0 Then
                    checkTrans += 1
                    Me.todayNumTrans += 1
                End If
                gcard += giftcardPaid
                If giftcardPaid > 0 Then
                    ' Gift card payments follow the same counting rule, using orders_gc_trans
                    ' rows.
                    If Me.countNumTrans("gcard", orderID) < 1 Then
                        Me.todayNumTrans += 1
                        gcardTrans += 1
                    Else
                        Me.todayNumTrans += Me.countNumTrans("gcard", orderID)
                        gcardTrans += Me.countNumTrans("gcard", orderID)
                    End If
                End If
                gcert += giftcertPaid
                If giftcertPaid > 0 Then
                    gcertTrans += 1
                    Me.todayNumTrans += 1
                End If
                tips += tipPaid
                ' Tips are counted per order with a positive tip but do not add to todayNumTrans.
                If tipPaid > 0 Then
                    tipsTrans += 1
                End If
                ' Stored after all tenders are added, so the next row compares against this
                ' order's hour.
                Me.prevDate = hourDate
                If Not isEod Then
                    Me.currentRow += 1
                    bgWorker.ReportProgress(0)
                End If

            Loop
            ' last time fix
            ' get the last bit inserted too
            If Not Me.prevDate = "0000-00-00 00:00:00" Then
                ' Closing hour, written only if at least one order was read. The day totals below
                ' are added either way.
                pStatusHistory += "INSERT INTO hourly_pay_types (for_datetime, cash, cash_count, credit, credit_count, checks, check_count, gcard, gcard_count, gcert, gcert_count, tips, tips_count, datetime_ran, eod_id) VALUES ('" + _
                    Me.prevDate + "', " + _
                    CStr(cash) + ", " + _
                    CStr(cashTrans) + ", " + _
                    CStr(credit) + ", " + _
                    CStr(creditTrans) + ", " + _
                    CStr(check) + ", " + _
                    CStr(checkTrans) + ", " + _
                    CStr(gcard) + ", " + _
                    CStr(gcardTrans) + ", " + _
                    CStr(gcert) + ", " + _
                    CStr(gcertTrans) + ", " + _
                    CStr(tips) + ", " + _
                    CStr(tipsTrans) + ", '" + _
                    CStr(Me.now) + "', " + _
                    CStr(Me.endOfDayID) + ");"

            End If
            ' flush the last row before finishing
            Me.todayCash += cash
            Me.todayCashCount += cashTrans
            Me.todayCredit += credit
            Me.todayCreditCount += creditTrans
            Me.todayCheck += check
            Me.todayCheckCount += checkTrans
            Me.todayGcard += gcard
            Me.todayGcardCount += gcardTrans
            Me.todayGcert += gcert
            Me.todayGcertCount += gcertTrans
            Me.todayTips += tips
            Me.todayTipsCount += tipsTrans

            ' reset agg var
            cash = 0
            cashTrans = 0
            credit = 0
            creditTrans = 0
            check = 0
            checkTrans = 0
            gcard = 0
            gcardTrans = 0
            gcert = 0
            gcertTrans = 0
            tips = 0
            tipsTrans = 0
            flaggedRows = ""
            ' The reader is closed before the final insert is sent through noReturn.
            myCommand.Dispose()
            myReader.Close()
            ' last chance for debugging statement
            If Not pStatusHistory = "" Then
                noReturn.NonQuery(pStatusHistory)
                pStatusHistory = ""
            End If
            connectCon.Close()
        Catch ex As SqlException
            ErrorLog.AppEventLog(ex, pStatusHistory)
            If Not isEod Then
                Me.resultsStr += "Exception: " + ex.Message + vbNewLine + "Source: " + ex.Source + vbNewLine
            End If
        Finally
            ' cleanup
            If Not IsNothing(myCommand) Then myCommand.Dispose()
            connectCon.Dispose()
        End Try
        If Not isEod Then
            Me.resultsStr += "Report End" + vbNewLine + vbNewLine + vbNewLine
            bgWorker.ReportProgress(0)
        End If
        ' Written to the console in both modes, after the final progress report.
        Console.WriteLine("Function Completed.")
    End Sub

    ' 7-29-08 -v-
    'get and compile the data for order method (B/D/A/F/G/L/U/V) values.
    Public Sub compileOrderMethodData(Optional ByVal isEod As Boolean = True, Optional ByVal startDate As String = "", Optional ByVal endDate As String = "", Optional ByVal bgWorker As System.ComponentModel.BackgroundWorker = Nothing)
        ' Splits orders per hour by order method into hourly_pay_methods, recording subtotal, tax,
        ' grand total, count and discount for each of eleven groups. Unlike the other sales
        ' methods, it has no method filter in SQL. Every order in the where clause that passes the
        ' status filter is read, and the letter routing below decides which group, if any,
        ' receives it.
        Dim connectCon As SqlConnection

        If Not isEod Then
            If startDate <> "" And endDate <> "" And Not IsNothing(bgWorker) Then
                startDate = startDate.Replace("'", "''")
                endDate = endDate.Replace("'", "''")
                Dim delStr As String
                ' Range mode clears hourly_pay_methods for the range before rebuilding it.
                delStr = "DELETE FROM hourly_pay_methods WHERE for_datetime BETWEEN '" + startDate + "' AND '" + endDate + "'"
                Me.whereString = "(order_datetime BETWEEN '" + startDate + "' AND '" + endDate + "')"

                ' start pinging the user.
                Me.resultsStr += vbNewLine + "Checking for conflicting rows." + vbNewLine
                bgWorker.ReportProgress(0)

                ' delet any old rows that conflict with this period
                Try
                    ' open the connection
                    Dim connCon As New SqlConnection(myConnString)
                    connCon.Open()
                    Dim myCommand As New SqlCommand(delStr, connCon)
                    Dim dReader As SqlDataReader = myCommand.ExecuteReader()
                    Dim rowsDeleted As Integer = dReader.RecordsAffected()
                    ' handle if the rows are deleted
                    If rowsDeleted > 0 Then
                        Me.resultsStr += "Overriding " + CStr(rowsDeleted) + " Rows." + vbNewLine
                    Else
                        ' say we didnt find any
                        Me.resultsStr += "No Conflicts, Moving On." + vbNewLine
                    End If
                    ' cleanup
                    dReader.Close()
                    myCommand.Dispose()
                    connCon.Close()
                Catch ex As System.Exception
                    ' error
                    Me.resultsStr = "Exception: " + ex.Message + vbNewLine + _
                        "Source: " + ex.Source + vbNewLine
                End Try

                ' then say we will move on to the main event
                bgWorker.ReportProgress(0)
            Else
            End If

        Else
            Me.whereString = "eod_status = 'O'"

        End If

        Dim pStatusHistory As String = ""

        ' add the vars for the total, count, disc, sub and tax column data for each method
        Dim barTotal As Double = 0
        Dim barCount As Integer = 0
        Dim barDisc As Double = 0
        Dim barSub As Double = 0
        Dim barTax As Double = 0

        Dim deliveryTotal As Double = 0
        Dim deliveryCount As Integer = 0
        Dim deliveryDisc As Double = 0
        Dim deliverySub As Double = 0
        Dim deliveryTax As Double = 0

        Dim diningTotal As Double = 0
        Dim diningCount As Integer = 0
        Dim diningDisc As Double = 0
        Dim diningSub As Double = 0
        Dim diningTax As Double = 0

        Dim drivethruTotal As Double = 0
        Dim drivethruCount As Integer = 0
        Dim drivethruDisc As Double = 0
        Dim drivethruSub As Double = 0
        Dim drivethruTax As Double = 0

        Dim forhereTotal As Double = 0
        Dim forhereCount As Integer = 0
        Dim forhereDisc As Double = 0
        Dim forhereSub As Double = 0
        Dim forhereTax As Double = 0

        Dim onlineTotal As Double = 0
        Dim onlineCount As Integer = 0
        Dim onlineDisc As Double = 0
        Dim onlineSub As Double = 0
        Dim onlineTax As Double = 0

        Dim resdepTotal As Double = 0
        Dim resdepCount As Integer = 0
        Dim resdepDisc As Double = 0
        Dim resdepSub As Double = 0
        Dim resdepTax As Double = 0

        Dim tableTotal As Double = 0
        Dim tableCount As Integer = 0
        Dim tableDisc As Double = 0
        Dim tableSub As Double = 0
        Dim tableTax As Double = 0

        Dim takeoutTotal As Double = 0
        Dim takeoutCount As Integer = 0
        Dim takeoutDisc As Double = 0
        Dim takeoutSub As Double = 0
        Dim takeoutTax As Double = 0

        Dim togoTotal As Double = 0
        Dim togoCount As Integer = 0
        Dim togoDisc As Double = 0
        Dim togoSub As Double = 0
        Dim togoTax As Double = 0

        Dim accountTotal As Double = 0
        Dim accountCount As Integer = 0
        Dim accountDiscount As Double = 0
        Dim accountSub As Double = 0
        Dim accountTax As Double = 0


        ' Used only to read the accounts setting that shapes the status filter.
        Dim checkQuery As New Query(Me.myConnString)

        Dim joineSettingString As String = ""
        ' If the accounts_cash_basis setting reads N, orders with status A are included as well as
        ' C; any other value keeps only C.
        If checkQuery.GetSetting("accounts_cash_basis", "settings_pos", False, "") = "N" Then ' account sales are on accrual basis, accounts remain sold until paid
            joineSettingString = "(status = 'C' OR status = 'A')"
        Else
            joineSettingString = "status = 'C'"
        End If

        ' Columns by position: 0 subtotal, 1 discount, 2 tax, 3 grand total, 4 method letter, 5
        ' hour key. No ORDER BY, so an hour's orders must arrive together for that hour to be
        ' written once.
        Dim queryString As String = "SELECT subtotal,discount,taxtotal,grand_total,method,(CONVERT(varchar(max),YEAR(order_datetime)) + '-' + " + _
                "CONVERT(varchar(max),MONTH(order_datetime)) + '-' + CONVERT(varchar(max),DAY(order_datetime)) + ' ' + " + _
                "CONVERT(varchar(max),DATEPART(hh, order_datetime)) + ':00:00') FROM orders WHERE " + _
                whereString + " AND " + joineSettingString + ";"

        Me.prevDate = "0000-00-00 00:00:00"
        Try
            connectCon = New SqlConnection(myConnString)
            connectCon.Open()
            If Not isEod Then
                Dim tempQuery As New Query(myConnString)
                Me.totalRows += tempQuery.NumRows(queryString)
                bgWorker.ReportProgress(0)
            End If
            myCommand = New SqlCommand(queryString, connectCon)
            myReader = myCommand.ExecuteReader()

            Do While myReader.Read
                Dim newDate As String = myReader.GetValue(5)

                ' Despite its name, this holds the order method letter that selects the group
                ' below.
                Dim paymentNoteRow As String = myReader.GetValue(4)
                Dim currentTotal As Double
                Dim currentDiscount As Double
                Dim currentTax As Double
                Dim currentGrand As Double

                ' subtotal goes to each group's sub, grand_total to its total, discount and
                ' taxtotal to their own columns. In the insert, each group's values are listed as
                ' sub, tax, total, count, discount, except the account group, which is listed as
                ' total, discount, sub, tax, count.
                currentTotal = myReader.GetValue(0)
                currentDiscount = myReader.GetValue(1)
                currentTax = myReader.GetValue(2)
                currentGrand = myReader.GetValue(3)


                ' insert an items here
                If Not Me.prevDate = newDate And Me.prevDate <> "0000-00-00 00:00:00" Then
                    ' make and execute the statement.
                    pStatusHistory += "INSERT INTO hourly_pay_methods " + _
                    "(for_datetime, dinein_sub,dinein_tax,dinein_total,dinein_count,dinein_discount," + _
                    "delivery_sub,delivery_tax,delivery_total,delivery_count,delivery_discount," + _
                    "bar_sub,bar_tax,bar_total,bar_count,bar_discount,table_sub,table_tax,table_total,table_count,table_discount," + _
                    "forhere_sub,forhere_tax,forhere_total,forhere_count,forhere_discount," + _
                    "togo_sub,togo_tax,togo_total,togo_count,togo_discount,drivethru_sub,drivethru_tax,drivethru_total,drivethru_count,drivethru_discount," + _
                    "resdeps_sub,resdeps_tax,resdeps_total,resdeps_count,resdeps_discount," + _
                    "online_sub,online_tax,online_total,online_count,online_discount," + _
                    "takeout_sub,takeout_tax,takeout_total,takeout_count,takeout_discount, " + _
                    "account_total, account_discount, account_sub, account_tax, account_count, " + _
                    "datetime_ran, eod_id) VALUES ('" + _
                    Me.prevDate + "'," + _
                    CStr(diningSub) + "," + _
                    CStr(diningTax) + "," + _
                    CStr(diningTotal) + "," + _
                    CStr(diningCount) + "," + _
                    CStr(diningDisc) + "," + _
                    CStr(deliverySub) + "," + _
                    CStr(deliveryTax) + "," + _
                    CStr(deliveryTotal) + "," + _
                    CStr(deliveryCount) + "," + _
                    CStr(deliveryDisc) + "," + _
                    CStr(barSub) + "," + _
                    CStr(barTax) + "," + _
                    CStr(barTotal) + "," + _
                    CStr(barCount) + "," + _
                    CStr(barDisc) + "," + _
                    CStr(tableSub) + "," + _
                    CStr(tableTax) + "," + _
                    CStr(tableTotal) + "," + _
                    CStr(tableCount) + "," + _
                    CStr(tableDisc) + "," + _
                    CStr(forhereSub) + "," + _
                    CStr(forhereTax) + "," + _
                    CStr(forhereTotal) + "," + _
                    CStr(forhereCount) + "," + _
                    CStr(forhereDisc) + "," + _
                    CStr(togoSub) + "," + _
                    CStr(togoTax) + "," + _
                    CStr(togoTotal) + "," + _
                    CStr(togoCount) + "," + _
                    CStr(togoDisc) + "," + _
                    CStr(drivethruSub) + "," + _
                    CStr(drivethruTax) + "," + _
                    CStr(drivethruTotal) + "," + _
                    CStr(drivethruCount) + "," + _
                    CStr(drivethruDisc) + "," + _
                    CStr(resdepSub) + "," + _
                    CStr(resdepTax) + "," + _
                    CStr(resdepTotal) + "," + _
                    CStr(resdepCount) + "," + _
                    CStr(resdepDisc) + "," + _
                    CStr(onlineSub) + "," + _
                    CStr(onlineTax) + "," + _
                    CStr(onlineTotal) + "," + _
                    CStr(onlineCount) + "," + _
                    CStr(onlineDisc) + "," + _
                    CStr(takeoutSub) + "," + _
                    CStr(takeoutTax) + "," + _
                    CStr(takeoutTotal) + "," + _
                    CStr(takeoutCount) + "," + _
                    CStr(takeoutDisc) + ", " + _
                    CStr(accountTotal) + ", " + _
                    CStr(accountDiscount) + ", " + _
                    CStr(accountSub) + ", " + _
                    CStr(accountTax) + "," + _
                    CStr(accountCount) + ",'" + _
                    CStr(Me.now) + "', " + _
                    CStr(Me.endOfDayID) + ");"
                    ' do the actual transaction here
                    noReturn.NonQuery(pStatusHistory)
                    ' After the flush the buffer is emptied, so the closing insert after the loop
                    ' is the only statement left in it. The day totals below take this hour's
                    ' group sums.
                    pStatusHistory = ""

                    ' add new tots to the day tots
                    Me.todayBar += barTotal
                    Me.todayBarCount += barCount
                    Me.todayBarDiscount += barDisc
                    Me.todayBarSub += barSub
                    Me.todayBarTax += barTax

                    Me.todayDelivery += deliveryTotal
                    Me.todayDeliveryCount += deliveryCount
                    Me.todayDeliveryDiscount += deliveryDisc
                    Me.todayDeliverySub += deliverySub
                    Me.todayDeliveryTax += deliveryTax

                    Me.todayDinein += diningTotal
                    Me.todayDineinCount += diningCount
                    Me.todayDineinDiscount += diningDisc
                    Me.todayDineinSub += diningSub
                    Me.todayDineinTax += diningTax


                    Me.todayDrivethru += drivethruTotal
                    Me.todayDrivethruDiscount += drivethruDisc
                    Me.todayDrivethruCount += drivethruCount
                    Me.todayDrivethruSub += drivethruSub
                    Me.todayDrivethruTax += drivethruTax

                    Me.todayForhere += forhereTotal
                    Me.todayForhereDiscount += forhereDisc
                    Me.todayForhereCount += forhereCount
                    Me.todayForhereSub += forhereSub
                    Me.todayForhereTax += forhereTax

                    Me.todayOnline += onlineTotal
                    Me.todayOnlineDiscount += onlineDisc
                    Me.todayOnlineCount += onlineCount
                    Me.todayOnlineSub += onlineSub
                    Me.todayOnlineTax += onlineTax

                    Me.todayResdeps += resdepTotal
                    Me.todayResdepsDiscount += resdepDisc
                    Me.todayResdepsCount += resdepCount
                    Me.todayResdepsSub += resdepSub
                    Me.todayResdepsTax += resdepTax

                    Me.todayTable += tableTotal
                    Me.todayTableDiscount += tableDisc
                    Me.todayTableCount += tableCount
                    Me.todayTableSub += tableSub
                    Me.todayTableTax += tableTax

                    Me.todayTakeout += takeoutTotal
                    Me.todayTakeoutCount += takeoutCount
                    Me.todayTakeoutDiscount += takeoutDisc
                    Me.todayTakeoutSub += takeoutSub
                    Me.todayTakeoutTax += takeoutTax

                    Me.todayTogo += togoTotal
                    Me.todayTogoDiscount += togoDisc
                    Me.todayTogoCount += togoCount
                    Me.todayTogoSub += togoSub
                    Me.todayTogoTax += togoTax

                    Me.todayAccounts += accountTotal
                    Me.todayAccountsCount += accountCount
                    Me.todayAccountsDiscount += accountDiscount
                    Me.todayAccountsSub += accountSub
                    Me.todayAccountsTax += accountTax


                    ' reset all of the vars
                    barTotal = 0
                    barDisc = 0
                    barCount = 0
                    barSub = 0
                    barTax = 0

                    deliveryTotal = 0
                    deliveryDisc = 0
                    deliveryCount = 0
                    deliverySub = 0
                    deliveryTax = 0

                    diningTotal = 0
                    diningDisc = 0
                    diningCount = 0
                    diningSub = 0
                    diningTax = 0

                    drivethruTotal = 0
                    drivethruDisc = 0
                    drivethruCount = 0
                    drivethruSub = 0
                    drivethruTax = 0

                    forhereTotal = 0
                    forhereDisc = 0
                    forhereCount = 0
                    forhereSub = 0
                    forhereTax = 0

                    onlineTotal = 0
                    onlineDisc = 0
                    onlineCount = 0
                    onlineSub = 0
                    onlineTax = 0

                    resdepTotal = 0
                    resdepDisc = 0
                    resdepCount = 0
                    resdepSub = 0
                    resdepTax = 0

                    tableTotal = 0
                    tableDisc = 0
                    tableCount = 0
                    tableSub = 0
                    tableTax = 0

                    takeoutTotal = 0
                    takeoutCount = 0
                    takeoutDisc = 0
                    takeoutSub = 0
                    takeoutTax = 0

                    togoTotal = 0
                    togoCount = 0
                    togoSub = 0
                    togoTax = 0
                    togoDisc = 0

                    accountTotal = 0
                    accountCount = 0
                    accountDiscount = 0
                    accountSub = 0
                    accountTax = 0

                End If

                ' put the statements here for what to add to another
                If paymentNoteRow = "D" Then
                    ' Routing letters: D dine-in, T takeout, V delivery, B bar, L table, F
                    ' for-here, G to-go, U drive-thru, A resdeps, S online, Y accounts. The
                    ' letters are exclusive, so at most one branch matches. A letter outside
                    ' these, such as P, is read and counted for progress but lands in no group.
                    diningTotal += currentGrand
                    diningSub += currentTotal
                    diningDisc += currentDiscount
                    diningTax += currentTax
                    diningCount += 1
                End If

                If paymentNoteRow = "T" Then
                    takeoutTotal += currentGrand
                    takeoutSub += currentTotal
                    takeoutDisc += currentDiscount
                    takeoutTax += currentTax
                    takeoutCount += 1
                End If

                If paymentNoteRow = "V" Then
                    deliveryTotal += currentGrand
                    deliverySub += currentTotal
                    deliveryDisc += currentDiscount
                    deliveryTax += currentTax
                    deliveryCount += 1
                End If

                If paymentNoteRow = "B" Then
                    barTotal += currentGrand
                    barSub += currentTotal
                    barDisc += currentDiscount
                    barTax += currentTax
                    barCount += 1
                End If

                If paymentNoteRow = "L" Then
                    tableTotal += currentGrand
                    tableSub += currentTotal
                    tableDisc += currentDiscount
                    tableTax += currentTax
                    tableCount += 1
                End If

                If paymentNoteRow = "F" Then
                    forhereTotal += currentGrand
                    forhereSub += currentTotal
                    forhereDisc += currentDiscount
                    forhereTax += currentTax
                    forhereCount += 1
                End If

                If paymentNoteRow = "G" Then
                    togoTotal += currentGrand
                    togoSub += currentTotal
                    togoDisc += currentDiscount
                    togoTax += currentTax
                    togoCount += 1
                End If

                If paymentNoteRow = "U" Then
                    drivethruTotal += currentGrand
                    drivethruSub += currentTotal
                    drivethruDisc += currentDiscount
                    drivethruTax += currentTax
                    drivethruCount += 1
                End If

                If paymentNoteRow = "A" Then
                    resdepTotal += currentGrand
                    resdepSub += currentTotal
                    resdepDisc += currentDiscount
                    resdepTax += currentTax
                    resdepCount += 1
                End If


                ' S and Y are not among the nine methods that compileSalesData and
                ' compilePaymentMethodData select. Online and account orders therefore appear in
                ' this breakdown but not in those tables.
                If paymentNoteRow = "S" Then
                    onlineTotal += currentGrand
                    onlineSub += currentTotal
                    onlineDisc += currentDiscount
                    onlineTax += currentTax
                    onlineCount += 1
                End If
                If paymentNoteRow = "Y" Then
                    accountTotal += currentGrand
                    accountSub += currentTotal
                    accountDiscount += currentDiscount
                    accountTax += currentTax
                    accountCount += 1
                End If

                If Not isEod Then
                    Me.currentRow += 1
                    bgWorker.ReportProgress(0)
                End If
                ' Set after routing, so the next row compares against this order's hour.
                Me.prevDate = newDate
            Loop
            ' last time fix
            ' get the last bit inserted too
            If Not Me.prevDate = "0000-00-00 00:00:00" Then
                ' Closing hour, written only when at least one order was read. Its group sums are
                ' then added to the day totals below.
                pStatusHistory += "INSERT INTO hourly_pay_methods " + _
                "(for_datetime, dinein_sub,dinein_tax,dinein_total,dinein_count,dinein_discount," + _
                "delivery_sub,delivery_tax,delivery_total,delivery_count,delivery_discount," + _
                "bar_sub,bar_tax,bar_total,bar_count,bar_discount,table_sub,table_tax,table_total,table_count,table_discount," + _
                "forhere_sub,forhere_tax,forhere_total,forhere_count,forhere_discount," + _
                "togo_sub,togo_tax,togo_total,togo_count,togo_discount,drivethru_sub,drivethru_tax,drivethru_total,drivethru_count,drivethru_discount," + _
                "resdeps_sub,resdeps_tax,resdeps_total,resdeps_count,resdeps_discount," + _
                "online_sub,online_tax,online_total,online_count,online_discount," + _
                "takeout_sub,takeout_tax,takeout_total,takeout_count,takeout_discount, " + _
                "account_total, account_discount, account_sub, account_tax, account_count, datetime_ran, eod_id) VALUES ('" + _
                Me.prevDate + "'," + _
                CStr(diningSub) + "," + _
                CStr(diningTax) + "," + _
                CStr(diningTotal) + "," + _
                CStr(diningCount) + "," + _
                CStr(diningDisc) + "," + _
                CStr(deliverySub) + "," + _
                CStr(deliveryTax) + "," + _
                CStr(deliveryTotal) + "," + _
                CStr(deliveryCount) + "," + _
                CStr(deliveryDisc) + "," + _
                CStr(barSub) + "," + _
                CStr(barTax) + "," + _
                CStr(barTotal) + "," + _
                CStr(barCount) + "," + _
                CStr(barDisc) + "," + _
                CStr(tableSub) + "," + _
                CStr(tableTax) + "," + _
                CStr(tableTotal) + "," + _
                CStr(tableCount) + "," + _
                CStr(tableDisc) + "," + _
                CStr(forhereSub) + "," + _
                CStr(forhereTax) + "," + _
                CStr(forhereTotal) + "," + _
                CStr(forhereCount) + "," + _
                CStr(forhereDisc) + "," + _
                CStr(togoSub) + "," + _
                CStr(togoTax) + "," + _
                CStr(togoTotal) + "," + _
                CStr(togoCount) + "," + _
                CStr(togoDisc) + "," + _
                CStr(drivethruSub) + "," + _
                CStr(drivethruTax) + "," + _
                CStr(drivethruTotal) + "," + _
                CStr(drivethruCount) + "," + _
                CStr(drivethruDisc) + "," + _
                CStr(resdepSub) + "," + _
                CStr(resdepTax) + "," + _
                CStr(resdepTotal) + "," + _
                CStr(resdepCount) + "," + _
                CStr(resdepDisc) + "," + _
                CStr(onlineSub) + "," + _
                CStr(onlineTax) + "," + _
                CStr(onlineTotal) + "," + _
                CStr(onlineCount) + "," + _
                CStr(onlineDisc) + "," + _
                CStr(takeoutSub) + "," + _
                CStr(takeoutTax) + "," + _
                CStr(takeoutTotal) + "," + _
                CStr(takeoutCount) + "," + _
                CStr(takeoutDisc) + ", " + _
                CStr(accountTotal) + ", " + _
                CStr(accountDiscount) + ", " + _
                CStr(accountSub) + ", " + _
                CStr(accountTax) + "," + _
                CStr(accountCount) + ",'" + _
                CStr(Me.now) + "', " + _
                CStr(Me.endOfDayID) + ");"

            End If

            ' flush the last row before finishing

            ' add new tots to the day tots
            Me.todayBar += barTotal
            Me.todayBarCount += barCount
            Me.todayBarDiscount += barDisc
            Me.todayBarSub += barSub
            Me.todayBarTax += barTax

            Me.todayDelivery += deliveryTotal
            Me.todayDeliveryCount += deliveryCount
            Me.todayDeliveryDiscount += deliveryDisc
            Me.todayDeliverySub += deliverySub
            Me.todayDeliveryTax += deliveryTax

            Me.todayDinein += diningTotal
            Me.todayDineinCount += diningCount
            Me.todayDineinDiscount += diningDisc
            Me.todayDineinSub += diningSub
            Me.todayDineinTax += diningTax

            Me.todayDrivethru += drivethruTotal
            Me.todayDrivethruDiscount += drivethruDisc
            Me.todayDrivethruCount += drivethruCount
            Me.todayDrivethruSub += drivethruSub
            Me.todayDrivethruTax += drivethruTax

            Me.todayForhere += forhereTotal
            Me.todayForhereDiscount += forhereDisc
            Me.todayForhereCount += forhereCount
            Me.todayForhereSub += forhereSub
            Me.todayForhereTax += forhereTax

            Me.todayOnline += onlineTotal
            Me.todayOnlineDiscount += onlineDisc
            Me.todayOnlineCount += onlineCount
            Me.todayOnlineSub += onlineSub
            Me.todayOnlineTax += onlineTax

            Me.todayResdeps += resdepTotal
            Me.todayResdepsDiscount += resdepDisc
            Me.todayResdepsCount += resdepCount
            Me.todayResdepsSub += resdepSub
            Me.todayResdepsTax += resdepTax

            Me.todayTable += tableTotal
            Me.todayTableDiscount += tableDisc
            Me.todayTableCount += tableCount
            Me.todayTableSub += tableSub
            Me.todayTableTax += tableTax

            Me.todayTakeout += takeoutTotal
            Me.todayTakeoutCount += takeoutCount
            Me.todayTakeoutDiscount += takeoutDisc
            Me.todayTakeoutSub += takeoutSub
            Me.todayTakeoutTax += takeoutTax

            Me.todayTogo += togoTotal
            Me.todayTogoDiscount += togoDisc
            Me.todayTogoCount += togoCount
            Me.todayTogoSub += togoSub
            Me.todayTogoTax += togoTax

            Me.todayAccounts += accountTotal
            Me.todayAccountsCount += accountCount
            Me.todayAccountsDiscount += accountDiscount
            Me.todayAccountsSub += accountSub
            Me.todayAccountsTax += accountTax


            ' reset all of the vars
            barTotal = 0
            barDisc = 0
            barCount = 0
            barSub = 0
            barTax = 0

            deliveryTotal = 0
            deliveryDisc = 0
            deliveryCount = 0
            deliverySub = 0
            deliveryTax = 0

            diningTotal = 0
            diningDisc = 0
            diningCount = 0
            diningSub = 0
            diningTax = 0

            drivethruTotal = 0
            accountDiscount = 0
            drivethruCount = 0
            drivethruSub = 0
            drivethruTax = 0

            forhereTotal = 0
            forhereDisc = 0
            forhereCount = 0
            forhereSub = 0
            forhereTax = 0

            onlineTotal = 0
            onlineDisc = 0
            onlineCount = 0
            onlineSub = 0
            onlineTax = 0

            resdepTotal = 0
            resdepDisc = 0
            resdepCount = 0
            resdepSub = 0
            resdepTax = 0

            tableTotal = 0
            tableDisc = 0
            tableCount = 0
            tableSub = 0
            tableTax = 0

            takeoutTotal = 0
            takeoutCount = 0
            takeoutDisc = 0
            takeoutSub = 0
            takeoutTax = 0

            togoTotal = 0
            togoCount = 0
            togoSub = 0
            togoTax = 0
            togoDisc = 0

            accountTotal = 0
            accountCount = 0
            accountDiscount = 0
            accountSub = 0
            accountTax = 0

            ' flaggedRows is cleared even though this method never adds to it, keeping the shared
            ' field empty for the next caller.
            flaggedRows = ""

            myCommand.Dispose()
            myReader.Close()
            ' last chance for debugging statement
            If Not pStatusHistory = "" Then
                noReturn.NonQuery(pStatusHistory)
                pStatusHistory = ""
            End If
            connectCon.Close()
        Catch ex As SqlException
            ErrorLog.AppEventLog(ex, pStatusHistory)
            If Not isEod Then
                Me.resultsStr = Me.resultsStr + "Exception: " + ex.Message + vbNewLine + "Source: " + ex.Source + vbNewLine
            End If
        Finally
            ' cleanup
            If Not IsNothing(myCommand) Then myCommand.Dispose()
            connectCon.Dispose()
        End Try
        If Not isEod Then

            Me.resultsStr += "Report End" + vbNewLine + vbNewLine + vbNewLine
            bgWorker.ReportProgress(0)
        End If
    End Sub ' 7-29-08 -^-

    'compile the comp data
    Public Sub compileCompData(Optional ByVal isEod As Boolean = True, Optional ByVal startDate As String = "", Optional ByVal endDate As String = "", Optional ByVal bgWorker As System.ComponentModel.BackgroundWorker = Nothing)
        ' Writes comp amounts per employee and per manager per day into daily_comp_report. Rows of
        ' orders_comps are read newest first and grouped by a day key ending in 00:00:00. At each
        ' day change, one m row per manager slot and one e row per employee slot that holds a name
        ' is inserted. Each day's sums then roll into the today arrays.
        Dim compVar As Double
        Dim empID As Integer
        Dim mgrID As Integer
        Dim connectCon As SqlConnection
        If Not isEod Then
            If startDate <> "" And endDate <> "" And Not IsNothing(bgWorker) Then
                startDate = startDate.Replace("'", "''")
                endDate = endDate.Replace("'", "''")
                Dim delStr As String
                ' Range mode clears daily_comp_report for the range first. The where clause
                ' qualifies datetime_inserted with orders_comps because employees is joined twice.
                delStr = "DELETE FROM daily_comp_report WHERE for_datetime BETWEEN '" + startDate + "' AND '" + endDate + "'"
                Me.whereString = "(orders_comps.datetime_inserted BETWEEN '" + startDate + "' AND '" + endDate + "')"

                ' start pinging the user.
                Me.resultsStr += vbNewLine + "Checking for conflicting rows." + vbNewLine
                bgWorker.ReportProgress(0)

                ' delet any old rows that conflict with this period
                Try
                    ' open the connection
                    Dim connCon As New SqlConnection(myConnString)
                    connCon.Open()
                    Dim myCommand As New SqlCommand(delStr, connCon)
                    Dim dReader As SqlDataReader = myCommand.ExecuteReader()
                    Dim rowsDeleted As Integer = dReader.RecordsAffected()
                    ' handle if the rows are deleted
                    If rowsDeleted > 0 Then
                        Me.resultsStr += "Overriding " + CStr(rowsDeleted) + " Rows." + vbNewLine
                    Else
                        ' say we didnt find any
                        Me.resultsStr += "No Conflicts, Moving On." + vbNewLine
                    End If
                    ' cleanup
                    dReader.Close()
                    myCommand.Dispose()
                    connCon.Close()
                Catch ex As System.Exception
                    ' error
                    Me.resultsStr = "Exception: " + ex.Message + vbNewLine + _
                        "Source: " + ex.Source + vbNewLine
                End Try

                ' then say we will move on to the main event
                bgWorker.ReportProgress(0)
            Else
            End If

        Else
            Me.whereString = "eod_status = 'O'"

        End If

        Dim pStatusHistory As String = ""

        Dim empCountQuery As String
        ' TOP 1 by descending id gives the highest active employee id, not a count. The arrays
        ' below are sized to it so ids 0 through that value index them directly. Every manager_id
        ' and employee_id in the comp rows must fall in that range, including ids of inactive
        ' employees.
        empCountQuery = "SELECT TOP 1 employee_id FROM employees WHERE active = 'Y'" + _
            " ORDER BY employee_id DESC"

        Dim totalComp As Double = 0

        Dim reportQuery As String
        ' Column 3 keeps only year, month and day, so grouping here is per day. Names are
        ' decrypted from the employees table joined once for the employee and once as emp2 for the
        ' manager. ISNULL turns a missing manager into an empty name. Ordered by datetime_inserted
        ' descending, so later days are written first.
        reportQuery = "SELECT orders_comps.manager_id, " + _
                             "orders_comps.employee_id, " + _
                             "orders_comps.comp, (CONVERT(varchar(max),YEAR(orders_comps.datetime_inserted)) + '-' + " + _
                "CONVERT(varchar(max),MONTH(orders_comps.datetime_inserted)) + '-' + CONVERT(varchar(max),DAY(orders_comps.datetime_inserted)) + ' 00:00:00'), " + _
                             "(CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',employees.fname))+' '+CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',employees.lname))) AS empName, " + _
                               "ISNULL((CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',emp2.fname))+' '+CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',emp2.lname))), '') AS mgrName " + _
                             "FROM orders_comps LEFT JOIN employees ON employees.employee_id = orders_comps.employee_id " + _
                             "LEFT JOIN employees AS emp2 ON " + _
                             " emp2.employee_id = orders_comps.manager_id " + _
                             "WHERE " + whereString + _
                             " ORDER BY datetime_inserted DESC;"

        Dim queryObject As New Query(Me.myConnString)

        ' set and get the number of emps currently existing
        Me.prevDate = "0000-00-00 00:00:00"
        Try
            connectCon = New SqlConnection(myConnString)
            connectCon.Open()
            If Not isEod Then
                Dim tempQuery2 As New Query(myConnString)
                Me.totalRows += tempQuery2.NumRows(reportQuery)
                bgWorker.ReportProgress(0)
            End If
            Me.numEmps = queryObject.SelectInteger(empCountQuery, 0)
            ' The local arrays hold the sums for the day being built, while the today arrays on
            ' the instance collect all days.
            Dim hourMgrCompArray As Double() = New Double(Me.numEmps) {}
            Dim hourEmpCompArray As Double() = New Double(Me.numEmps) {}
            Me.mgrNameArray = New String(Me.numEmps) {}
            Me.empNameArray = New String(Me.numEmps) {}
            ' This method also reallocates the Post-SIR, Pre-SIR and coupon arrays, discarding
            ' figures an earlier compilePostSIR or compilePreSIR call left in them.
            Me.todayMgrCompArray = New Double(Me.numEmps) {}
            Me.todayEmpCompArray = New Double(Me.numEmps) {}
            Me.todayMgrCompCount = New Integer(Me.numEmps) {}
            Me.todayEmpCompCount = New Integer(Me.numEmps) {}

            'Post-SIR
            Me.todayMgrPostSIRArray = New Double(Me.numEmps) {}
            Me.todayEmpPostSIRArray = New Double(Me.numEmps) {}
            Me.todayMgrPostSIRCount = New Integer(Me.numEmps) {}
            Me.todayEmpPostSIRCount = New Integer(Me.numEmps) {}

            'Pre-SIR
            Me.todayMgrPreSIRArray = New Double(Me.numEmps) {}
            Me.todayEmpPreSIRArray = New Double(Me.numEmps) {}
            Me.todayMgrPreSIRCount = New Integer(Me.numEmps) {}
            Me.todayEmpPreSIRCount = New Integer(Me.numEmps) {}

            'Coupons
            Me.allCoupArray = New Double(Me.numEmps) {}


            myCommand = New SqlCommand(reportQuery, connectCon)
            myReader = myCommand.ExecuteReader()

            Do While myReader.Read
                Dim newDate As String = myReader.GetValue(3)
                empID = myReader.GetValue(1)
                mgrID = myReader.GetValue(0)
                compVar = myReader.GetValue(2)
                Dim empNameQuery As String = myReader.GetValue(4)
                Dim mgrNameQuery As String = myReader.GetValue(5)

                ' A name is stored only if that exact string is not already in the array, and
                ' never for id 0. Stored names persist across days, so an id seen once gets an
                ' insert, with amount 0 if it had no comps, for every day closed afterwards. That
                ' includes the day being closed by the row that first brings its name in.
                If Array.IndexOf(Me.mgrNameArray, mgrNameQuery) = -1 And mgrID <> 0 Then
                    Me.mgrNameArray(mgrID) = mgrNameQuery
                End If

                If Array.IndexOf(Me.empNameArray, empNameQuery) = -1 And empID <> 0 Then
                    Me.empNameArray(empID) = empNameQuery
                End If

                ' Counts go up per comp row even for id 0, which never gets a name and so never
                ' gets an inserted row.
                Me.todayMgrCompCount(mgrID) += 1
                Me.todayEmpCompCount(empID) += 1

                ' check for time change
                If Me.prevDate <> newDate And Me.prevDate <> "0000-00-00 00:00:00" Then
                    ' Push the concatenated giant string into the database here
                    For i As Integer = 0 To Me.numEmps
                        ' Presence of a name is what marks a slot as active. Slot index i is
                        ' written as emp_id, with m for the manager sum and e for the employee
                        ' sum.
                        If Not IsNothing(Me.mgrNameArray(i)) Then
                            pStatusHistory += "INSERT INTO daily_comp_report (for_datetime, emp_id, type, amount, datetime_ran, eod_id) VALUES ('" + _
                            Me.prevDate + "', " + _
                            CStr(i) + ", " + _
                            "'m', " + _
                           CStr(hourMgrCompArray(i)) + _
                            ", '" + CStr(Me.now) + "'" + _
                            ", " + CStr(Me.endOfDayID) + _
                             ");"
                        End If
                        If Not IsNothing(Me.empNameArray(i)) Then
                            pStatusHistory += "INSERT INTO daily_comp_report (for_datetime, emp_id, type, amount, datetime_ran, eod_id) VALUES ('" + _
                            Me.prevDate + "', " + _
                            CStr(i) + ", " + _
                            "'e', " + _
                           CStr(hourEmpCompArray(i)) + _
                            ", '" + CStr(Me.now) + "'" + _
                            ", " + CStr(Me.endOfDayID) + _
                             ");"
                        End If

                    Next
                    ' The day's sums move into the today arrays before the local arrays are
                    ' replaced with fresh zeroed ones.
                    For i As Integer = 0 To Me.numEmps
                        Me.todayMgrCompArray(i) += hourMgrCompArray(i)
                        Me.todayEmpCompArray(i) += hourEmpCompArray(i)
                    Next
                    ' Flush the arrays
                    hourEmpCompArray = New Double(Me.numEmps) {}
                    hourMgrCompArray = New Double(Me.numEmps) {}
                    If Not pStatusHistory = "" Then
                        noReturn.NonQuery(pStatusHistory)
                        pStatusHistory = ""
                    End If
                    Me.flaggedRows = ""
                End If
                ' add up the comps
                hourMgrCompArray(mgrID) += compVar
                hourEmpCompArray(empID) += compVar
                Me.prevDate = newDate

                If Not isEod Then
                    Me.currentRow += 1
                    bgWorker.ReportProgress(0)
                End If
            Loop
            ' last time fix
            ' get the last bit inserted too
            If Not Me.prevDate = "0000-00-00 00:00:00" Then

                ' The closing day is written for every named slot, in the same way as at a day
                ' change.
                For i As Integer = 0 To Me.numEmps
                    If Not IsNothing(Me.mgrNameArray(i)) Then
                        pStatusHistory += "INSERT INTO daily_comp_report (for_datetime, emp_id, type, amount, datetime_ran, eod_id) VALUES ('" + _
                        Me.prevDate + "', " + _
                        CStr(i) + ", " + _
                        "'m', " + _
                        CStr(hourMgrCompArray(i)) + _
                        ", '" + CStr(Me.now) + "'" + _
                        ", " + CStr(Me.endOfDayID) + _
                         ");"
                    End If
                    If Not IsNothing(Me.empNameArray(i)) Then
                        pStatusHistory += "INSERT INTO daily_comp_report (for_datetime, emp_id, type, amount, datetime_ran, eod_id) VALUES ('" + _
                        Me.prevDate + "', " + _
                        CStr(i) + ", " + _
                        "'e', " + _
                       CStr(hourEmpCompArray(i)) + _
                        ", '" + CStr(Me.now) + "'" + _
                        ", " + CStr(Me.endOfDayID) + _
                         ");"
                    End If

                Next
            End If
            ' Flush the arrays
            For i As Integer = 0 To Me.numEmps
                Me.todayMgrCompArray(i) += hourMgrCompArray(i)
                Me.todayEmpCompArray(i) += hourEmpCompArray(i)
            Next
            hourEmpCompArray = New Double(Me.numEmps) {}
            hourMgrCompArray = New Double(Me.numEmps) {}
            Me.flaggedRows = ""
            ' flush the last row before finishing
            hourMgrCompArray(mgrID) += compVar
            hourEmpCompArray(empID) += compVar

            ' The reader is closed before the final batch of inserts runs through noReturn.
            myCommand.Dispose()
            myReader.Close()
            ' last chance for debugging statement
            If Not pStatusHistory = "" Then
                noReturn.NonQuery(pStatusHistory)
                pStatusHistory = ""
            End If
            connectCon.Close()
        Catch ex As SqlException
            ErrorLog.AppEventLog(ex, pStatusHistory)
            If Not isEod Then
                Me.resultsStr += "Exception: " + ex.Message + vbNewLine + "Source: " + ex.Source + vbNewLine
            End If
        Finally
            ' cleanup
            If Not IsNothing(myCommand) Then myCommand.Dispose()
            connectCon.Dispose()
        End Try
        If Not isEod Then
            Me.resultsStr += "Report End" + vbNewLine + vbNewLine + vbNewLine
            bgWorker.ReportProgress(0)
        End If
    End Sub

    'compile all Post-SIR orders.
    Public Sub compilePostSIR(Optional ByVal isEod As Boolean = True, Optional ByVal startDate As String = "", Optional ByVal endDate As String = "", Optional ByVal bgWorker As System.ComponentModel.BackgroundWorker = Nothing)
        ' Totals removals from orders_removals whose printed flag is Y into daily_post_sir, per
        ' employee and per manager per day. It follows the same day grouping, name-slot and insert
        ' rules as compileCompData. Every removal's price and count is also added to todayPostSIR,
        ' todayPostSIRCount and the per-id Post-SIR counters.
        Dim coupVar As Double
        Dim empID As Integer
        Dim mgrID As Integer
        Dim connectCon As SqlConnection
        Dim newDate As String
        If Not isEod Then
            If startDate <> "" And endDate <> "" And Not IsNothing(bgWorker) Then
                startDate = startDate.Replace("'", "''")
                endDate = endDate.Replace("'", "''")
                Dim delStr As String
                ' Range mode clears daily_post_sir for the range before rebuilding it.
                delStr = "DELETE FROM daily_post_sir WHERE for_datetime BETWEEN '" + startDate + "' AND '" + endDate + "'"
                ' The filter uses datetime_removed, qualified because employees is joined twice in
                ' the query.
                Me.whereString = "(orders_removals.datetime_removed BETWEEN '" + startDate + "' AND '" + endDate + "')"

                ' start pinging the user.
                Me.resultsStr += vbNewLine + "Checking for conflicting rows." + vbNewLine
                bgWorker.ReportProgress(0)

                ' delet any old rows that conflict with this period
                Try
                    ' open the connection
                    Dim connCon As New SqlConnection(myConnString)
                    connCon.Open()
                    Dim myCommand As New SqlCommand(delStr, connCon)
                    Dim dReader As SqlDataReader = myCommand.ExecuteReader()
                    Dim rowsDeleted As Integer = dReader.RecordsAffected()
                    ' handle if the rows are deleted
                    If rowsDeleted > 0 Then
                        Me.resultsStr += "Overriding " + CStr(rowsDeleted) + " Rows." + vbNewLine
                    Else
                        ' say we didnt find any
                        Me.resultsStr += "No Conflicts, Moving On." + vbNewLine
                    End If
                    ' cleanup
                    dReader.Close()
                    myCommand.Dispose()
                    connCon.Close()
                Catch ex As System.Exception
                    ' error
                    Me.resultsStr = "Exception: " + ex.Message + vbNewLine + _
                        "Source: " + ex.Source + vbNewLine
                End Try

                ' then say we will move on to the main event
                bgWorker.ReportProgress(0)
            Else
            End If

        Else
            Me.whereString = "eod_status = 'O'"

        End If

        Dim pStatusHistory As String = ""

        Dim totalComp As Double = 0

        ' Same shape as the comp query, over orders_removals: price is the amount, the day key
        ' comes from datetime_removed, and COALESCE gives an empty name when either join finds
        ' nothing. Only rows with printed = 'Y' are kept, newest first.
        Dim reportQuery As String

        reportQuery = "SELECT orders_removals.manager_id, " + _
                             "orders_removals.employee_id, " + _
                             "orders_removals.price, (CONVERT(varchar(max),YEAR(orders_removals.datetime_removed)) + '-' + " + _
                "CONVERT(varchar(max),MONTH(orders_removals.datetime_removed)) + '-' + CONVERT(varchar(max),DAY(orders_removals.datetime_removed)) + ' 00:00:00'), " + _
                             "COALESCE(CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',employees.fname))+' '+CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',employees.lname)), '') AS empName, " + _
                               "COALESCE(CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',emp2.fname))+' '+CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',emp2.lname)), '') AS mgrName " + _
                             "FROM orders_removals LEFT JOIN employees ON employees.employee_id = orders_removals.employee_id " + _
                             "LEFT JOIN employees AS emp2 ON " + _
                             " emp2.employee_id = orders_removals.manager_id " + _
                             "WHERE " + whereString + " AND printed = 'Y'" + _
                             " ORDER BY orders_removals.datetime_removed DESC;"

        Me.prevDate = "0000-00-00 00:00:00"
        Try
            connectCon = New SqlConnection(myConnString)
            connectCon.Open()


            Dim empCountQuery As String
            empCountQuery = "SELECT TOP 1 employee_id FROM employees WHERE active = 'Y'" + _
                " ORDER BY employee_id DESC"

            ' set and get the number of emps currently existing
            Dim queryObject As New Query(Me.myConnString)
            ' The highest active employee id sizes every per-employee array for this run, so each
            ' removal's ids must fall between 0 and it.
            Me.numEmps = queryObject.SelectInteger(empCountQuery, 0)
            If Not isEod Then
                Dim tempQuery2 As New Query(myConnString)
                Me.totalRows += tempQuery2.NumRows(reportQuery)
                bgWorker.ReportProgress(0)
            End If

            Dim hourMgrPostSIRArray As Double() = New Double(Me.numEmps) {}
            Dim hourEmpPostSIRArray As Double() = New Double(Me.numEmps) {}
            Me.mgrNameArray = New String(Me.numEmps) {}
            Me.empNameArray = New String(Me.numEmps) {}
            ' The comp arrays are reallocated here as well, so figures an earlier compileCompData
            ' left in them are cleared.
            Me.todayMgrCompArray = New Double(Me.numEmps) {}
            Me.todayEmpCompArray = New Double(Me.numEmps) {}
            Me.todayMgrCompCount = New Integer(Me.numEmps) {}
            Me.todayEmpCompCount = New Integer(Me.numEmps) {}

            'Post-SIR
            Me.todayMgrPostSIRArray = New Double(Me.numEmps) {}
            Me.todayEmpPostSIRArray = New Double(Me.numEmps) {}
            Me.todayMgrPostSIRCount = New Integer(Me.numEmps) {}
            Me.todayEmpPostSIRCount = New Integer(Me.numEmps) {}

            'Pre-SIR
            Me.todayMgrPreSIRArray = New Double(Me.numEmps) {}
            Me.todayEmpPreSIRArray = New Double(Me.numEmps) {}
            Me.todayMgrPreSIRCount = New Integer(Me.numEmps) {}
            Me.todayEmpPreSIRCount = New Integer(Me.numEmps) {}

            'Coupons
            Me.allCoupArray = New Double(Me.numEmps) {}

            myCommand = New SqlCommand(reportQuery, connectCon)
            myReader = myCommand.ExecuteReader()

            ' With no removals, nothing is inserted and the Post-SIR arrays stay freshly zeroed.
            If myReader.HasRows Then
                Do While myReader.Read
                    newDate = myReader.GetValue(3)
                    empID = myReader.GetValue(1)
                    mgrID = myReader.GetValue(0)
                    coupVar = myReader.GetValue(2)
                    Dim empNameQuery As String = myReader.GetValue(4)
                    ' GetString needs a non-null string; COALESCE in the query supplies an empty
                    ' one when the manager is missing.
                    Dim mgrNameQuery As String = myReader.GetString(5)


                    ' The scalar totals and per-id counts update per removal, before the day
                    ' check, so they include every row read.
                    Me.todayPostSIRCount += 1
                    Me.todayPostSIR += coupVar
                    Me.todayMgrPostSIRCount(mgrID) += 1
                    Me.todayEmpPostSIRCount(empID) += 1


                    ' Same name rule as compileCompData: a first-seen name fills the slot of its
                    ' id, and id 0 is skipped.
                    If Array.IndexOf(Me.mgrNameArray, mgrNameQuery) = -1 And mgrID <> 0 Then
                        Me.mgrNameArray(mgrID) = mgrNameQuery
                    End If

                    If Array.IndexOf(Me.empNameArray, empNameQuery) = -1 And empID <> 0 Then
                        Me.empNameArray(empID) = empNameQuery
                    End If


                    ' check for time change
                    If Me.prevDate <> newDate And Me.prevDate <> "0000-00-00 00:00:00" Then
                        ' Push the concatenated giant string into the database here

                        For i As Integer = 0 To Me.numEmps
                            ' Inserts go to every id that holds a name, carrying that id's sum for
                            ' the closing day, which may be 0.
                            If Not IsNothing(Me.mgrNameArray(i)) Then
                                pStatusHistory += "INSERT INTO daily_post_sir (for_datetime, emp_id, type, amount, datetime_ran, eod_id) VALUES ('" + _
                                Me.prevDate + "', " + _
                                CStr(i) + ", " + _
                                "'m', " + _
                                CStr(hourMgrPostSIRArray(i)) + _
                                ", '" + CStr(Me.now) + "'" + _
                                ", " + CStr(Me.endOfDayID) + _
                                 ");"
                            End If
                            If Not IsNothing(Me.empNameArray(i)) Then
                                pStatusHistory += "INSERT INTO daily_post_sir (for_datetime, emp_id, type, amount, datetime_ran, eod_id) VALUES ('" + _
                                Me.prevDate + "', " + _
                                CStr(i) + ", " + _
                                "'e', " + _
                                CStr(hourEmpPostSIRArray(i)) + _
                                ", '" + CStr(Me.now) + "'" + _
                                ", " + CStr(Me.endOfDayID) + _
                                 ");"
                            End If

                        Next

                        ' Here the flush runs before the day's sums move into the today arrays,
                        ' the reverse of compileCompData. Both steps still finish before the local
                        ' arrays are reset.
                        If Not pStatusHistory = "" Then
                            noReturn.NonQuery(pStatusHistory)
                            pStatusHistory = ""
                        End If
                        For i As Integer = 0 To Me.numEmps
                            Me.todayMgrPostSIRArray(i) += hourMgrPostSIRArray(i)
                            Me.todayEmpPostSIRArray(i) += hourEmpPostSIRArray(i)
                        Next

                        ' Flush the arrays
                        hourEmpPostSIRArray = New Double(Me.numEmps) {}
                        hourMgrPostSIRArray = New Double(Me.numEmps) {}

                        Me.flaggedRows = ""
                    End If
                    ' add up the removals
                    hourMgrPostSIRArray(mgrID) += coupVar
                    hourEmpPostSIRArray(empID) += coupVar
                    Me.prevDate = newDate

                    If Not isEod Then
                        Me.currentRow += 1
                        bgWorker.ReportProgress(0)
                    End If
                Loop
                ' last time fix
                ' get the last bit inserted too
                If Not Me.prevDate = "0000-00-00 00:00:00" Then
                    ' The closing day's rows, built only when at least one removal was read.
                    For i As Integer = 0 To Me.numEmps
                        If Not IsNothing(Me.mgrNameArray(i)) Then
                            pStatusHistory += "INSERT INTO daily_post_sir (for_datetime, emp_id, type, amount, datetime_ran, eod_id) VALUES ('" + _
                            Me.prevDate + "', " + _
                            CStr(i) + ", " + _
                            "'m', " + _
                            CStr(hourMgrPostSIRArray(i)) + _
                            ", '" + CStr(Me.now) + "'" + _
                            ", " + CStr(Me.endOfDayID) + _
                             ");"
                        End If
                        If Not IsNothing(Me.empNameArray(i)) Then
                            pStatusHistory += "INSERT INTO daily_post_sir (for_datetime, emp_id, type, amount, datetime_ran, eod_id) VALUES ('" + _
                            Me.prevDate + "', " + _
                            CStr(i) + ", " + _
                            "'e', " + _
                            CStr(hourEmpPostSIRArray(i)) + _
                            ", '" + CStr(Me.now) + "'" + _
                            ", " + CStr(Me.endOfDayID) + _
                             ");"
                        End If

                    Next
                End If
                ' Flush the arrays
                For i As Integer = 0 To Me.numEmps
                    Me.todayMgrPostSIRArray(i) += hourMgrPostSIRArray(i)
                    Me.todayEmpPostSIRArray(i) += hourEmpPostSIRArray(i)
                Next
                hourEmpPostSIRArray = New Double(Me.numEmps) {}
                hourMgrPostSIRArray = New Double(Me.numEmps) {}
                Me.flaggedRows = ""

                ' flush the last row before finishing
                hourMgrPostSIRArray(mgrID) += coupVar
                hourEmpPostSIRArray(empID) += coupVar
            End If
            ' The reader is closed before the remaining inserts are executed.
            myCommand.Dispose()
            myReader.Close()
            ' last chance for debugging statement
            If Not pStatusHistory = "" Then
                noReturn.NonQuery(pStatusHistory)
                pStatusHistory = ""
            End If
            connectCon.Close()
        Catch ex As SqlException
            ErrorLog.AppEventLog(ex, pStatusHistory)
            If Not isEod Then
                Me.resultsStr += "Exception: " + ex.Message + vbNewLine + "Source: " + ex.Source + vbNewLine
            End If
        Finally
            ' cleanup
            If Not IsNothing(myCommand) Then myCommand.Dispose()
            connectCon.Dispose()
        End Try
        If Not isEod Then
            Me.resultsStr += "Report End" + vbNewLine + vbNewLine + vbNewLine
            bgWorker.ReportProgress(0)
        End If
    End Sub


    'compile all pre-SIR orders.
    Public Sub compilePreSIR(Optional ByVal isEod As Boolean = True, Optional ByVal startDate As String = "", Optional ByVal endDate As String = "", Optional ByVal bgWorker As System.ComponentModel.BackgroundWorker = Nothing)
        ' Same day-by-day removal totals as compilePostSIR, for rows whose printed flag is N,
        ' written to daily_pre_sir and to the Pre-SIR counters. The closing flush sits inside the
        ' HasRows branch, so prevDate holds a day key there without a sentinel check. This method
        ' does not append "Report End" to resultsStr.
        Dim coupVar As Double
        Dim empID As Integer
        Dim mgrID As Integer
        Dim connectCon As SqlConnection
        If Not isEod Then
            If startDate <> "" And endDate <> "" And Not IsNothing(bgWorker) Then
                startDate = startDate.Replace("'", "''")
                endDate = endDate.Replace("'", "''")
                Dim delStr As String
                ' Range mode clears daily_pre_sir for the range before rebuilding it.
                delStr = "DELETE FROM daily_pre_sir WHERE for_datetime BETWEEN '" + startDate + "' AND '" + endDate + "'"
                Me.whereString = "(orders_removals.datetime_removed BETWEEN '" + startDate + "' AND '" + endDate + "')"

                ' start pinging the user.
                Me.resultsStr += vbNewLine + "Checking for conflicting rows." + vbNewLine
                bgWorker.ReportProgress(0)

                ' delet any old rows that conflict with this period
                Try
                    ' open the connection
                    Dim connCon As New SqlConnection(myConnString)
                    connCon.Open()
                    Dim myCommand As New SqlCommand(delStr, connCon)
                    Dim dReader As SqlDataReader = myCommand.ExecuteReader()
                    Dim rowsDeleted As Integer = dReader.RecordsAffected()
                    ' handle if the rows are deleted
                    If rowsDeleted > 0 Then
                        Me.resultsStr += "Overriding " + CStr(rowsDeleted) + " Rows." + vbNewLine
                    Else
                        ' say we didnt find any
                        Me.resultsStr += "No Conflicts, Moving On." + vbNewLine
                    End If
                    ' cleanup
                    dReader.Close()
                    myCommand.Dispose()
                    connCon.Close()
                Catch ex As System.Exception
                    ' error
                    Me.resultsStr = "Exception: " + ex.Message + vbNewLine + _
                        "Source: " + ex.Source + vbNewLine
                End Try

                ' then say we will move on to the main event
                bgWorker.ReportProgress(0)
            Else
            End If

        Else
            Me.whereString = "eod_status = 'O'"

        End If


        Dim pStatusHistory As String = ""

        Dim totalComp As Double = 0

        ' Identical to the Post-SIR query except for printed = 'N'.
        Dim reportQuery As String

        reportQuery = "SELECT orders_removals.manager_id, " + _
                             "orders_removals.employee_id, " + _
                             "orders_removals.price, (CONVERT(varchar(max),YEAR(orders_removals.datetime_removed)) + '-' + " + _
                "CONVERT(varchar(max),MONTH(orders_removals.datetime_removed)) + '-' + CONVERT(varchar(max),DAY(orders_removals.datetime_removed)) + ' 00:00:00'), " + _
                             "COALESCE(CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',employees.fname))+' '+CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',employees.lname)), '') AS empName, " + _
                               "COALESCE(CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',emp2.fname))+' '+CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',emp2.lname)), '') AS mgrName " + _
                             "FROM orders_removals LEFT JOIN employees ON employees.employee_id = orders_removals.employee_id " + _
                             "LEFT JOIN employees AS emp2 ON " + _
                             " emp2.employee_id = orders_removals.manager_id " + _
                             "WHERE " + whereString + " AND printed = 'N'" + _
                             " ORDER BY orders_removals.datetime_removed DESC;"

        Me.prevDate = "0000-00-00 00:00:00"


        Try
            connectCon = New SqlConnection(myConnString)
            connectCon.Open()
            ' Here the progress row count is taken before the employee lookup, the reverse of
            ' compilePostSIR. Neither order changes the totals.
            If Not isEod Then
                Dim tempQuery As New Query(myConnString)
                Me.totalRows += tempQuery.NumRows(reportQuery)
                bgWorker.ReportProgress(0)
            End If


            Dim empCountQuery As String
            empCountQuery = "SELECT TOP 1 employee_id FROM employees WHERE active = 'Y'" + _
                " ORDER BY employee_id DESC"

            ' set and get the number of emps currently existing
            Dim queryObject As New Query(Me.myConnString)
            Me.numEmps = queryObject.SelectInteger(empCountQuery, 0)


            ' The local day arrays are allocated here and again a few steps later, both times
            ' zeroed and sized to numEmps + 1.
            Dim hourMgrPreSIRArray As Double() = New Double(Me.numEmps) {}
            Dim hourEmpPreSIRArray As Double() = New Double(Me.numEmps) {}

            Me.allCoupArray = New Double(Me.numEmps) {}

            Me.mgrNameArray = New String(Me.numEmps) {}
            Me.empNameArray = New String(Me.numEmps) {}
            Me.todayMgrCompArray = New Double(Me.numEmps) {}
            Me.todayEmpCompArray = New Double(Me.numEmps) {}
            Me.todayMgrCompCount = New Integer(Me.numEmps) {}
            Me.todayEmpCompCount = New Integer(Me.numEmps) {}

            'Post-SIR
            Me.todayMgrPostSIRArray = New Double(Me.numEmps) {}
            Me.todayEmpPostSIRArray = New Double(Me.numEmps) {}
            Me.todayMgrPostSIRCount = New Integer(Me.numEmps) {}
            Me.todayEmpPostSIRCount = New Integer(Me.numEmps) {}

            'Pre-SIR
            Me.todayMgrPreSIRArray = New Double(Me.numEmps) {}
            Me.todayEmpPreSIRArray = New Double(Me.numEmps) {}
            Me.todayMgrPreSIRCount = New Integer(Me.numEmps) {}
            Me.todayEmpPreSIRCount = New Integer(Me.numEmps) {}

            hourEmpPreSIRArray = New Double(Me.numEmps) {}
            hourMgrPreSIRArray = New Double(Me.numEmps) {}

            'Coupons
            Me.allCoupArray = New Double(Me.numEmps) {}
            myCommand = New SqlCommand(reportQuery, connectCon)
            myReader = myCommand.ExecuteReader()


            If myReader.HasRows Then
                Do While myReader.Read
                    Dim newDate As String = myReader.GetValue(3)
                    empID = myReader.GetValue(1)
                    mgrID = myReader.GetValue(0)
                    coupVar = myReader.GetValue(2)
                    Dim empNameQuery As String = myReader.GetValue(4)
                    Dim mgrNameQuery As String
                    ' The IsDBNull test guards the manager name in addition to the COALESCE in the
                    ' query.
                    If Not IsDBNull(myReader.GetValue(5)) Then
                        mgrNameQuery = myReader.GetValue(5)
                    Else
                        mgrNameQuery = ""
                    End If

                    ' The scalar Pre-SIR totals and per-id counts include every removal row,
                    ' whether or not its id has a name slot.
                    Me.todayPreSIRcount += 1
                    Me.todayPreSIR += coupVar

                    Me.todayMgrPreSIRCount(mgrID) += 1
                    Me.todayEmpPreSIRCount(empID) += 1


                    ' Same name rule as the other per-employee methods: the first occurrence of a
                    ' name fills its id's slot, and id 0 never does.
                    If Array.IndexOf(Me.mgrNameArray, mgrNameQuery) = -1 And mgrID <> 0 Then
                        Me.mgrNameArray(mgrID) = mgrNameQuery
                    End If

                    If Array.IndexOf(Me.empNameArray, empNameQuery) = -1 And empID <> 0 Then
                        Me.empNameArray(empID) = empNameQuery
                    End If


                    ' check for time change
                    If Me.prevDate <> newDate And Me.prevDate <> "0000-00-00 00:00:00" Then
                        ' Push the concatenated giant string into the database here

                        For i As Integer = 0 To Me.numEmps
                            If Not IsNothing(Me.mgrNameArray(i)) Then
                                pStatusHistory += "INSERT INTO daily_pre_sir (for_datetime, emp_id, type, amount, datetime_ran, eod_id) VALUES ('" + _
                                Me.prevDate + "', " + _
                                CStr(i) + ", " + _
                                "'m', " + _
                                CStr(hourMgrPreSIRArray(i)) + _
                                ", '" + CStr(Me.now) + "'" + _
                                ", " + CStr(Me.endOfDayID) + _
                                 ");"
                            End If
                            If Not IsNothing(Me.empNameArray(i)) Then
                                pStatusHistory += "INSERT INTO daily_pre_sir (for_datetime, emp_id, type, amount, datetime_ran, eod_id) VALUES ('" + _
                                Me.prevDate + "', " + _
                                CStr(i) + ", " + _
                                "'e', " + _
                                CStr(hourEmpPreSIRArray(i)) + _
                                ", '" + CStr(Me.now) + "'" + _
                                ", " + CStr(Me.endOfDayID) + _
                                 ");"
                            End If

                        Next
                        If Not pStatusHistory = "" Then
                            noReturn.NonQuery(pStatusHistory)
                            pStatusHistory = ""
                        End If
                        ' 11-11-08
                        For i As Integer = 0 To Me.numEmps
                            Me.todayMgrPreSIRArray(i) += hourMgrPreSIRArray(i)
                            Me.todayEmpPreSIRArray(i) += hourEmpPreSIRArray(i)
                        Next

                        ' 11-11-08
                        ' Flush the arrays
                        hourEmpPreSIRArray = New Double(Me.numEmps) {}
                        hourMgrPreSIRArray = New Double(Me.numEmps) {}

                        Me.flaggedRows = ""


                    End If


                    ' add up the removals
                    hourMgrPreSIRArray(mgrID) += coupVar
                    hourEmpPreSIRArray(empID) += coupVar
                    ' 11-11-08

                    Me.prevDate = newDate

                    If Not isEod Then
                        Me.currentRow += 1
                        bgWorker.ReportProgress(0)
                    End If
                Loop
                ' last time fix

                For i As Integer = 0 To Me.numEmps
                    ' Closing day, written for every named slot with its sum for the last day
                    ' read.
                    If Not IsNothing(Me.mgrNameArray(i)) Then
                        pStatusHistory += "INSERT INTO daily_pre_sir (for_datetime, emp_id, type, amount, datetime_ran, eod_id) VALUES ('" + _
                        Me.prevDate + "', " + _
                        CStr(i) + ", " + _
                        "'m', " + _
                        CStr(hourMgrPreSIRArray(i)) + _
                        ", '" + CStr(Me.now) + "'" + _
                        ", " + CStr(Me.endOfDayID) + _
                         ");"
                    End If
                    If Not IsNothing(Me.empNameArray(i)) Then
                        pStatusHistory += "INSERT INTO daily_pre_sir (for_datetime, emp_id, type, amount, datetime_ran, eod_id) VALUES ('" + _
                        Me.prevDate + "', " + _
                        CStr(i) + ", " + _
                        "'e', " + _
                        CStr(hourEmpPreSIRArray(i)) + _
                        ", '" + CStr(Me.now) + "'" + _
                        ", " + CStr(Me.endOfDayID) + _
                         ");"
                    End If

                Next

                ' Flush the arrays
                For i As Integer = 0 To Me.numEmps
                    Me.todayMgrPreSIRArray(i) += hourMgrPreSIRArray(i)
                    Me.todayEmpPreSIRArray(i) += hourEmpPreSIRArray(i)
                Next
                hourEmpPreSIRArray = New Double(Me.numEmps) {}
                hourMgrPreSIRArray = New Double(Me.numEmps) {}
                Me.flaggedRows = ""

                ' flush the last row before finishing
                hourMgrPreSIRArray(mgrID) += coupVar
                hourEmpPreSIRArray(empID) += coupVar

            End If

            ' The reader is closed before the last day's inserts are executed.
            myCommand.Dispose()
            myReader.Close()
            ' last chance for debugging statement
            If Not pStatusHistory = "" Then
                noReturn.NonQuery(pStatusHistory)
                pStatusHistory = ""
            End If
            connectCon.Close()
        Catch ex As SqlException
            ErrorLog.AppEventLog(ex, pStatusHistory)
            If Not isEod Then
                Me.resultsStr += "Exception: " + ex.Message + vbNewLine + "Source: " + ex.Source + vbNewLine
            End If
        Finally
            ' cleanup
            If Not IsNothing(myCommand) Then myCommand.Dispose()
            connectCon.Dispose()
        End Try
        ' Range mode reports progress one last time without a closing banner.
        If Not isEod Then
            bgWorker.ReportProgress(0)
        End If
    End Sub

    'compile the deposits data
    Public Sub compileAccountData(Optional ByVal isEod As Boolean = True, Optional ByVal startDate As String = "", Optional ByVal endDate As String = "", Optional ByVal bgWorker As System.ComponentModel.BackgroundWorker = Nothing)
        ' Rebuilds hourly_gross like compileSalesData, but its query also takes method P orders.
        ' It zeroes prevDate, the hour fields and flaggedRows before reading, so it does not
        ' depend on earlier calls. P orders add to the hour figures and orderCounter but not to
        ' todayOrdersCount. Its rows carry the same eod_id and timestamp as compileSalesData's, so
        ' running both writes two sets of hourly_gross rows for the same hours, and both add to
        ' the day totals.
        Dim connectCon As SqlConnection
        Dim hourString As String
        If Not isEod Then
            If startDate <> "" And endDate <> "" And Not IsNothing(bgWorker) Then
                startDate = startDate.Replace("'", "''")
                endDate = endDate.Replace("'", "''")
                Dim delStr As String
                ' This clears hourly_gross, the same table compileSalesData clears and fills. In
                ' range mode, whichever of the two runs second deletes the rows the first wrote
                ' for the range.
                delStr = "DELETE FROM hourly_gross WHERE for_datetime BETWEEN '" + startDate + "' AND '" + endDate + "'"
                Me.whereString = "(order_datetime BETWEEN '" + startDate + "' AND '" + endDate + "')"

                ' start pinging the user.
                Me.resultsStr += vbNewLine + "Checking for conflicting rows." + vbNewLine
                bgWorker.ReportProgress(0)

                ' delet any old rows that conflict with this period
                Try
                    ' open the connection
                    Dim connCon As New SqlConnection(myConnString)
                    connCon.Open()
                    Dim myCommand As New SqlCommand(delStr, connCon)
                    Dim dReader As SqlDataReader = myCommand.ExecuteReader()
                    Dim rowsDeleted As Integer = dReader.RecordsAffected()
                    ' handle if the rows are deleted
                    If rowsDeleted > 0 Then
                        Me.resultsStr += "Overriding " + CStr(rowsDeleted) + " Rows." + vbNewLine
                    Else
                        ' say we didnt find any
                        Me.resultsStr += "No Conflicts, Moving On." + vbNewLine
                    End If
                    ' cleanup
                    dReader.Close()
                    myCommand.Dispose()
                    connCon.Close()
                Catch ex As System.Exception
                    ' error
                    Me.resultsStr = "Exception: " + ex.Message + vbNewLine + _
                        "Source: " + ex.Source + vbNewLine
                End Try

                ' then say we will move on to the main event
                bgWorker.ReportProgress(0)
            Else
            End If

        Else
            Me.whereString = "eod_status = 'O'"

        End If
        Dim pStatusHistory As String = ""

        ' Same column positions as compileSalesData's query, with method P added to the list.
        Dim queryString As String = "SELECT subtotal, YEAR(order_datetime) AS year, " + _
    "MONTH(order_datetime) AS month, DAY(order_datetime) AS day, DATEPART(hh, order_datetime) AS hour, " + _
    "taxtotal, grand_total, row_id, discount, method, order_id FROM orders WHERE status = 'C' AND " + _
    whereString + " AND (method = 'B'" + _
   " OR method = 'V'" + _
   " OR method = 'T'" + _
   " OR method = 'D'" + _
   " OR method = 'L'" + _
   " OR method = 'A'" + _
   " OR method = 'U'" + _
   " OR method = 'F'" + _
           " OR method = 'G'" + _
        " OR method = 'P') ORDER BY row_id ASC;"

        ' Resetting the shared hour state here means leftovers from compileSalesData or another
        ' method cannot leak into the first hour.
        Me.prevDate = "0000-00-00 00:00:00"
        Me.hourNettotals = 0
        Me.hourNettotalsCC = 0
        Me.hourTaxtotals = 0
        Me.hourTaxtotalsCC = 0
        Me.hourGrosstotals = 0
        Me.hourGrosstotalsCC = 0
        Me.hourDiscounttotals = 0
        Me.hourDiscounttotalscc = 0
        Me.orderCounter = 0
        Me.flaggedRows = ""
        Try
            connectCon = New SqlConnection(myConnString)
            connectCon.Open()

            If Not isEod Then
                Dim tempQuery As New Query(myConnString)
                Me.totalRows += tempQuery.NumRows(queryString)
                Me.resultsStr += "Approx " + CStr(Me.totalRows) + " to calculate." + vbNewLine
                bgWorker.ReportProgress(0)
            End If
            myCommand = New SqlCommand(queryString, connectCon)
            myReader = myCommand.ExecuteReader()

            Dim connectCon2 As New SqlConnection(myConnString)
            Dim myCommand2 As New SqlCommand
            Dim counter As Integer = 0
            Do While myReader.Read
                ' Column 9 is the method letter; P orders are read and totalled but left out of
                ' the order count.
                Dim thisRowID As String = CType(myReader.GetValue(9), String)

                Me.currentRow += 1
                If Not thisRowID = "P" Then
                    Me.todayOrdersCount += 1
                End If
                Dim pendingId As Object = myReader.GetValue(10)

                ' start at the sale, write down the time, total, taxtotal, gc total.
                hourString = CStr(myReader.GetValue(1)) + "-" + _
                    CStr(myReader.GetValue(2)) + "-" + _
                    CStr(myReader.GetValue(3)) + " " + _
                    CStr(myReader.GetValue(4)) + ":00:00"
                Dim hourTotalString As String = myReader.GetValue(4)
                'get the values from the first order query and deal with those.
                Dim total As Double = myReader.GetValue(0)
                Dim taxTotal As Double = myReader.GetValue(5)
                Dim grandTotal As Double = myReader.GetValue(6)
                Dim discountTotal As Double = myReader.GetValue(8)
                Dim grandTotalCC As Double = grandTotal + discountTotal - taxTotal
                Dim taxTotalCC As Double = grandTotal + discountTotal - total
                Dim nettotal As Double = total + taxTotal - discountTotal
                Dim discountTotalCC As Double = (grandTotal - taxTotal - total) * -1
                Dim thisRow As String = CType(myReader.GetValue(7), String)

                Dim gcSalesStr As String
                ' The gift card sum here reads item_price matched on order_id, where
                ' compileSalesData reads price matched on id. It is subtracted together with the
                ' discount before the checks below.
                gcSalesStr = "SELECT SUM(item_price) FROM pending_order WHERE giftcard_id <> 0 AND order_id = " + CStr(pendingId) + ";"
                Dim tempQuery As New Query(myConnString)
                ' Because the same gift card plus discount amount comes off both total and
                ' grandTotalCC, the NT check compares the two with that shift cancelled. The GT
                ' check uses only unreduced values, so both checks give the same outcome as in
                ' compileSalesData.
                total -= tempQuery.SelectDecimal(gcSalesStr, 0) + discountTotal
                grandTotalCC -= tempQuery.SelectDecimal(gcSalesStr, 0) + discountTotal

                ' if I have a new hour, I want to change the prev date and reset the data fields as well
                If Me.prevDate <> hourString And Me.prevDate <> "0000-00-00 00:00:00" Then
                    ' 7-24-08 -v-
                    Dim query As String
                    ' Comps for the closing hour are summed from orders_comps by comparing the
                    ' rebuilt unpadded hour string with prevDate. A NULL sum means no comps, which
                    ' becomes 0.
                    query = "SELECT SUM(comp) FROM orders_comps WHERE (CONVERT(varchar(max),YEAR(datetime_inserted)) + '-' + CONVERT(varchar(max),MONTH(datetime_inserted)) + '-' + CONVERT(varchar(max),DAY(datetime_inserted)) + ' ' + CONVERT(varchar(max),DATEPART(hh, datetime_inserted)) + ':00:00') = '" + Me.prevDate + "';"
                    Dim period_reader2 As SqlDataReader
                    connectCon2.Open()
                    myCommand2 = New SqlCommand(query, connectCon2)
                    period_reader2 = myCommand2.ExecuteReader()
                    If period_reader2.Read() And Not period_reader2.IsDBNull(0) Then
                        hourComps = period_reader2.GetValue(0)
                    Else
                        hourComps = 0
                    End If
                    connectCon2.Close()
                    Me.todayTotalCom += hourComps
                    ' 7-24-08 -^-

                    pStatusHistory += "INSERT INTO hourly_gross (for_datetime, grosstotal, grosstotal_cc, flags, " + _
                    "datetime_added, taxtotal, taxtotal_cc, nettotal, nettotal_cc, discounts, discountscc, comps, orders_count, eod_id) VALUES ('" + _
                    Me.prevDate + "', " + _
                    CStr(Me.hourGrosstotals) + ", " + _
                    CStr(Me.hourGrosstotalsCC) + ", '" + _
                    Me.flaggedRows + "', '" + _
                    CStr(Me.now) + "', " + _
                    CStr(Me.hourTaxtotals) + ", " + _
                    CStr(Me.hourTaxtotalsCC) + ", " + _
                    CStr(Me.hourNettotals) + ", " + _
                    CStr(Me.hourNettotalsCC) + ", " + _
                    CStr(Me.hourDiscounttotals) + ", " + _
                    CStr(Me.hourDiscounttotalscc) + ", " + _
                    CStr(Me.hourComps) + ", " + _
                    CStr(Me.orderCounter) + ", " + _
                    CStr(Me.endOfDayID) + _
                    ");"

                    ' do the actual transaction here
                    noReturn.NonQuery(pStatusHistory)
                    pStatusHistory = ""

                    ' reset comp tallies
                    Me.hourNettotals = 0
                    Me.hourNettotalsCC = 0
                    Me.hourTaxtotals = 0
                    Me.hourTaxtotalsCC = 0
                    Me.hourGrosstotals = 0
                    Me.hourGrosstotalsCC = 0
                    Me.hourDiscounttotals = 0
                    Me.hourDiscounttotalscc = 0
                    Me.orderCounter = 0

                    flaggedRows = ""
                    If Not isEod Then
                        counter = 0
                        bgWorker.ReportProgress(0)

                    End If
                End If

                ''rel 07-31-08 -v-
                ' Switched to FormatNumber to prevent mish-matched numbers due to precision differences
                If FormatNumber(grandTotal, 2) <> FormatNumber(nettotal, 2) Then
                    Me.flaggedRows += thisRow + "GT,"
                    If Not isEod Then
                        Me.resultsStr += "(gross)Potential issue on row: " + thisRow + vbNewLine
                    End If
                End If
                If FormatNumber(total, 2) <> FormatNumber(grandTotalCC, 2) Then
                    Me.flaggedRows += thisRow + "NT,"
                    If Not isEod Then
                        Me.resultsStr += "(net)Potential issue on row: " + thisRow + vbNewLine
                    End If
                End If
                '' 07-31-08 -^-

                ' did not change row...add the current totals to the rodup and move along...
                Me.hourGrosstotals += grandTotal
                Me.hourGrosstotalsCC += nettotal
                Me.hourTaxtotals += taxTotal
                Me.hourTaxtotalsCC += taxTotalCC
                Me.hourNettotals += total
                Me.hourNettotalsCC += grandTotalCC
                Me.hourDiscounttotals += discountTotal
                Me.hourDiscounttotalscc += discountTotalCC

                Me.todayTotalGr += grandTotal
                Me.todayTotalNe += total
                Me.todayTotalTa += taxTotal
                Me.todayTotalDi += discountTotal

                Me.orderCounter += 1

                counter += 1
                If Not isEod Then
                    bgWorker.ReportProgress(0)
                End If

                ' set the prev date back to the new date
                Me.prevDate = hourString
            Loop
            '7-24-08 -v-
            Dim query2 As String
            ' The last hour's comps are read for hourString, the hour of the final row, which
            ' equals prevDate here.
            query2 = "SELECT SUM(comp) FROM orders_comps WHERE (CONVERT(varchar(max),YEAR(datetime_inserted)) + '-' + CONVERT(varchar(max),MONTH(datetime_inserted)) + '-' + CONVERT(varchar(max),DAY(datetime_inserted)) + ' ' + CONVERT(varchar(max),DATEPART(hh, datetime_inserted)) + ':00:00') = '" + hourString + "';"
            Dim period_reader3 As SqlDataReader
            connectCon2.Open()
            myCommand2 = New SqlCommand(query2, connectCon2)
            period_reader3 = myCommand2.ExecuteReader()
            If period_reader3.Read() And Not period_reader3.IsDBNull(0) Then
                hourComps = period_reader3.GetValue(0)
            Else
                hourComps = 0
            End If
            connectCon2.Close()
            Me.todayTotalCom += hourComps
            '7-24-08 -^-

            ' insert last entry
            If Not Me.prevDate = "0000-00-00 00:00:00" Then

                ' Closing hour's insert, built only if at least one order was read.
                pStatusHistory += "INSERT INTO hourly_gross (for_datetime, grosstotal, grosstotal_cc, flags, " + _
                "datetime_added, taxtotal, taxtotal_cc, nettotal, nettotal_cc, discounts, discountscc, comps, orders_count, eod_id) VALUES ('" + _
                Me.prevDate + "', " + _
                CStr(Me.hourGrosstotals) + ", " + _
                CStr(Me.hourGrosstotalsCC) + ", '" + _
                Me.flaggedRows + "', '" + _
                CStr(Me.now) + "', " + _
                CStr(Me.hourTaxtotals) + ", " + _
                CStr(Me.hourTaxtotalsCC) + ", " + _
                CStr(Me.hourNettotals) + ", " + _
                CStr(Me.hourNettotalsCC) + ", " + _
                CStr(Me.hourDiscounttotals) + ", " + _
                CStr(Me.hourDiscounttotalscc) + ", " + _
                CStr(Me.hourComps) + ", " + _
                CStr(Me.orderCounter) + ", " + _
                CStr(Me.endOfDayID) + _
                ");"
            End If
            ' Do a final check..
            ' If I added any records, do them now
            If Not pStatusHistory = "" Then
                ' insert the rows here
                noReturn.NonQuery(pStatusHistory)
                pStatusHistory = ""
            End If

            ' The command and reader are released after the final insert. connectCon is left for
            ' Finally to dispose.
            myCommand.Dispose()
            myReader.Close()

            If Not isEod Then
                bgWorker.ReportProgress(0)
            End If

        Catch ex As SqlException
            ' error
            ErrorLog.AppEventLog(ex, pStatusHistory)
            If Not isEod Then
                Me.resultsStr += "Exception: " + ex.Message + vbNewLine + "Source: " + ex.Source + vbNewLine
            End If
        Finally
            ' cleanup
            If Not IsNothing(myCommand) Then myCommand.Dispose()
            ' Disposing closes the main connection on both the normal and the SqlException path.
            connectCon.Dispose()
        End Try
        If Not isEod Then
            Me.resultsStr += vbNewLine + vbNewLine + vbNewLine + "Report End" + vbNewLine + vbNewLine + vbNewLine

            bgWorker.ReportProgress(0)

        End If
    End Sub

End Class
