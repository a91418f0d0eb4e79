' Lets a user pick a date range and a set of reports in a checklist, then compiles each selected
' report through an hourlyDataCalculator, one report after another. The Run handler checks the
' dates and the selection, turns the dates into whole-day timestamp strings and records which
' items are checked. backgroundWorkerManager then gives each checked report a fresh calculator,
' starts the matching BackgroundWorker and pumps UI messages until that worker is done. Each
' worker's DoWork makes one calculator call, its ProgressChanged handler refreshes the
' current-report bar and label, and its RunWorkerCompleted handler logs any error and advances the
' total bar. Result text collects in the calculator's resultsStr and is moved into the results box
' with the newest text first.
Imports System.Data.Sql
Imports Microsoft.Win32
Imports MySql.Data.MySqlClient
Imports MELRATRA

''' <summary>
''' The calc field is the state shared between threads: worker code runs through it on a pool
''' thread, while the UI thread reads its currentRow, totalRows and resultsStr to update the bars
''' and the results box.
''' </summary>
Public Class frmDataCompiler
    'database connection variable
    Public myConnString As String = returnConnString()

    'encryption key for passwords, etc.
    Dim aes_key As String = "AES_KEY_PLACEHOLDER"

    'Progress Bars/Labels
    Dim startDate, endDate As String
    ''' <summary>
    ''' Holds one flag per checklist item and is filled by btnRun_Click from the checked states.
    ''' Index i here means the same report as item i in cklstReports and as the worker that
    ''' backgroundWorkerManager picks for i.
    ''' </summary>
    Dim checkReports() As Boolean
    ''' <summary>
    ''' Holds text waiting to be appended to the current-report label; UpdateCurrentReport appends
    ''' it and then clears it.
    ''' </summary>
    Dim updateCurrenReportStr As String = ""
    Dim resultsStr As String = ""
    ''' <summary>
    ''' Holds the number of reports selected for the current run, counted in btnRun_Click. Zero
    ''' means no run is in progress; the date pickers check for zero before re-enabling Run, and
    ''' updateTotal sets it back to zero after the last report.
    ''' </summary>
    Dim total2run As Integer = 0
    ''' <summary>
    ''' Counts the workers that have completed in this run. Every RunWorkerCompleted handler raises
    ''' it, including handlers for reports whose DoWork threw.
    ''' </summary>
    Dim totalRan As Integer = 0

    'variable to keep track of running/ending type dates
    Dim prevDate As String = "0000-00-00 00:00:00"

    'General Variables for Calculations
    Dim hourNettotals As Double = 0.00
    Dim hourNettotalsCC As Double = 0.00
    Dim hourTaxtotals As Double = 0.00
    Dim hourTaxtotalsCC As Double = 0.00
    Dim hourGrosstotals As Double = 0.00
    Dim hourGrosstotalsCC As Double = 0.00
    Dim hourDiscounttotals As Double = 0.00
    Dim hourDiscounttotalscc As Double = 0.00
    Dim flaggedRows As String = ""
    ''' <summary>
    ''' Taken once, when the form is constructed, and not refreshed for each run.
    ''' </summary>
    Dim now As DateTime = DateTime.Now
    Dim hourComps As Double = 0.00
    ''' <summary>
    ''' Depends on myConnString being declared above it, because field initializers run in
    ''' declaration order; calc further down depends on the same order.
    ''' </summary>
    Dim noReturn As New Query(myConnString)

    'SalesReport Variables
    Public todayTotalNe As Double = 0
    Public todayTotalTa As Double = 0
    Public todayTotalGr As Double = 0
    Public todayTotalGc As Double = 0
    Public todayTotalGcS As Integer = 0
    Public todayTotalDi As Double = 0
    Public todayTotalCom As Double = 0
    Public todayOrdersCount As Double = 0
    Public numCats As Integer = 0
    ''' <summary>
    ''' These arrays are declared without bounds, so each one is Nothing until it is ReDim'd or
    ''' assigned.
    ''' </summary>
    Public catNameArray() As String
    Public todayCatSales() As Double
    Public todayCatSalesCount() As Integer
    Public todayPayIns As Double = 0
    Public todayPayOuts As Double = 0
    Public todayFees As Double = 0
    Public todayNumTrans As Integer = 0
    ''' <summary>
    ''' From cash down to tips, each payment method pairs a Double amount with an Integer count.
    ''' </summary>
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
    ''' <summary>
    ''' From here down, each order type keeps five fields: total, count, discount, subtotal and tax.
    ''' </summary>
    Public todayBar As Double = 0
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

    'CompsReport Variables
    Public numEmps As Integer
    Public mgrNameArray() As String
    Public empNameArray() As String
    Public todayMgrCompArray() As Double
    Public todayEmpCompArray() As Double
    Public todayMgrCompCount() As Integer
    Public todayEmpCompCount() As Integer

    'Post/Prem Removal Report variables
    Public todayMgrPostSIRArray() As Double
    Public todayEmpPostSIRArray() As Double
    Public todayMgrPostSIRCount() As Integer
    Public todayEmpPostSIRCount() As Integer
    Public todayPostSIR As Double
    Public todayPostSIRCount As Integer

    Public todayMgrPreSIRArray() As Double
    Public todayEmpPreSIRArray() As Double
    Public todayMgrPreSIRCount() As Integer
    Public todayEmpPreSIRCount() As Integer
    Public todayPreSIR As Double
    Public todayPreSIRcount As Integer

    'Coupons variables
    Public allCoupArray() As Double

    'Account Report
    Dim calc As hourlyDataCalculator = New hourlyDataCalculator(myConnString, 0)

    ''' <summary>
    ''' This reads the connection settings under HKCU\SOFTWARE\MELRATRA. Any exception is written to
    ''' the results box if that box exists yet.
    ''' </summary>
    Function returnConnString() As String
        'get connection string from the registry
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
        ' Declared outside the Try so that the Finally block can close it on every path, including
        ' the early return and a caught exception.
        Dim regKey As RegistryKey = Nothing
        Try
            Dim serverStr As String
            Dim uidStr As String
            Dim pwdStr As String
            Dim dbaseStr As String
            ' Both keys are opened writable, and MELRATRA is created when it is missing, so the
            ' first run leaves an empty key behind and then takes the not-set branch below.
            regKey = key.OpenSubKey("MELRATRA", True) 'open key
            If IsNothing(regKey) Then
                regKey = key.CreateSubKey("MELRATRA")
            End If

            ' Or evaluates both sides. A missing server value comes back as Nothing, which VB
            ' treats as equal to an empty string, so a key without a server entry also takes this
            ' branch. The literal returned here becomes myConnString.
            If regKey.ValueCount = 0 Or regKey.GetValue("server") = "" Then
                Return "CONN NOT SET!"
            End If
            serverStr = regKey.GetValue("server")
            uidStr = regKey.GetValue("uid")
            pwdStr = regKey.GetValue("pwd")
            dbaseStr = regKey.GetValue("database")

            ' Closing here and again in Finally does no harm, because Close on a RegistryKey that
            ' is already closed does nothing.
            key.Close()
            regKey.Close()
        Catch ex As Exception
            If txtboxResults IsNot Nothing Then
                txtboxResults.Text &= "Exception: " & ex.Message & vbCrLf & "Source: " & ex.Source & vbCrLf
            End If
        Finally
            If regKey IsNot Nothing Then regKey.Close()
            If key IsNot Nothing Then key.Close()
        End Try
        ' Apart from the early return, the result always comes from
        ' MELRATRA.Security.returnConnStr, including after an exception has been caught and
        ' written out above.
        Return MELRATRA.Security.returnConnStr("")
    End Function

    ''' <summary>
    ''' Picks the table from type ("credit" or "gcard"), counts that table's rows for one order and
    ''' returns the integer from Query.SelectInteger. The parameters and the return have no types,
    ''' so they are Object and are compared late-bound.
    ''' </summary>
    Private Function countNumTrans(type, orderID)
        'this function returns the count of the number of transactions of this type for a particular orderID.
        Dim query As String
        If type = "credit" Then
            query = "orders_credit"
        ElseIf type = "gcard" Then
            query = "orders_gc_trans"
        End If
        ' The table variable is reused and overwritten with the full statement; for example,
        ' credit with order 42 gives SELECT COUNT(order_id) FROM orders_credit WHERE order_id =
        ' 42;
        query = "SELECT COUNT(order_id) FROM " & query & " WHERE order_id = " & orderID & ";"

        'open connection
        Dim conn As New Query(myConnString)
        Dim count As Integer
        count = conn.SelectInteger(query, 0)
        Return count
    End Function

    ''' <summary>
    ''' Puts the calculator's pending text, two line breaks and then the old box contents together,
    ''' so the newest results show at the top. It then clears the pending text so the same text is
    ''' not shown twice. It touches txtboxResults, so it is called only from UI-thread handlers.
    ''' </summary>
    Private Sub updateResults()
        txtboxResults.Text = calc.resultsStr & vbCrLf & vbCrLf & txtboxResults.Text
        calc.resultsStr = ""
    End Sub

    ''' <summary>
    ''' Each DoWork handler runs on a thread-pool thread and makes one call on calc, passing the
    ''' date strings set by btnRun_Click and its own worker. An exception thrown here reaches
    ''' RunWorkerCompleted as e.Error. This handler serves checklist item 0.
    ''' </summary>
    Private Sub bgworkerSalesData_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgworkerSalesData.DoWork
        calc.compileSalesData(False, startDate, endDate, bgworkerSalesData)
    End Sub

    ''' <summary>
    ''' Serves checklist item 1.
    ''' </summary>
    Private Sub bgworkerGiftCards_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgworkerGiftCards.DoWork
        calc.makeGCards(False, startDate, endDate, bgworkerGiftCards)
    End Sub

    ''' <summary>
    ''' Serves checklist item 2.
    ''' </summary>
    Private Sub bgworkerCatSales_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgworkerCatSales.DoWork
        calc.compileCatSales(False, startDate, endDate, bgworkerCatSales)
    End Sub

    ''' <summary>
    ''' Serves checklist item 3.
    ''' </summary>
    Private Sub bgworkerInsOuts_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgworkerInsOuts.DoWork
        calc.compileInsOuts(False, startDate, endDate, bgworkerInsOuts)
    End Sub

    ''' <summary>
    ''' Serves checklist item 4.
    ''' </summary>
    Private Sub bgworkerFeesCollected_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgworkerFeesCollected.DoWork
        calc.compileFeesCollected(False, startDate, endDate, bgworkerFeesCollected)
    End Sub

    ''' <summary>
    ''' Serves checklist item 5.
    ''' </summary>
    Private Sub bgworkerPaymentMethod_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgworkerPaymentMethod.DoWork
        calc.compilePaymentMethodData(False, startDate, endDate, bgworkerPaymentMethod)
    End Sub

    ''' <summary>
    ''' Serves checklist item 6.
    ''' </summary>
    Private Sub bgworkerOrderMethod_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgworkerOrderMethod.DoWork
        calc.compileOrderMethodData(False, startDate, endDate, bgworkerOrderMethod)
    End Sub

    ''' <summary>
    ''' Serves checklist item 7.
    ''' </summary>
    Private Sub bgworkerCompData_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgworkerCompData.DoWork
        calc.compileCompData(False, startDate, endDate, bgworkerCompData)
    End Sub

    ''' <summary>
    ''' Serves checklist item 8.
    ''' </summary>
    Private Sub bgworkerPostRemovals_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgworkerPostRemovals.DoWork
        calc.compilePostSIR(False, startDate, endDate, bgworkerPostRemovals)
    End Sub

    ''' <summary>
    ''' Serves checklist item 9.
    ''' </summary>
    Private Sub bgworkerPreRemovals_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgworkerPreRemovals.DoWork
        calc.compilePreSIR(False, startDate, endDate, bgworkerPreRemovals)
    End Sub

    ''' <summary>
    ''' Serves checklist item 10, the last index that backgroundWorkerManager maps to a worker.
    ''' </summary>
    Private Sub bgworkerAccountData_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgworkerAccountData.DoWork
        calc.compileAccountData(False, startDate, endDate, bgworkerAccountData)
    End Sub

    ''' <summary>
    ''' Copies the master box's state onto every item. Checking or unchecking single items does not
    ''' update checkAll, so the two can disagree.
    ''' </summary>
    Private Sub checkAll_CheckedChanged(sender As Object, e As EventArgs) Handles checkAll.CheckedChanged
        Dim checkState As Boolean = checkAll.Checked
        For i = 0 To cklstReports.Items.Count - 1
            cklstReports.SetItemChecked(i, checkState)
        Next
    End Sub

    ''' <summary>
    ''' A date change re-enables Run only when total2run is zero, that is, when no run is in
    ''' progress.
    ''' </summary>
    Private Sub datetimeStart_ValueChanged(sender As Object, e As EventArgs) Handles datetimeStart.ValueChanged
        If total2run = 0 Then btnRun.Enabled = True
    End Sub

    Private Sub datetimeEnd_ValueChanged(sender As Object, e As EventArgs) Handles datetimeEnd.ValueChanged
        If total2run = 0 Then btnRun.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows "currentRow of totalRows" and sets the bar to the percentage done. For example, 30 of
    ''' 120 gives 25, and 150 of 120 gives 125, which is capped at 100. With zero total rows the bar
    ''' is set to 100 and no division happens. The Double is converted implicitly to the bar's
    ''' Integer value.
    ''' </summary>
    Private Sub UpdateStatus()
        Try
            lblCurrentReport.Text = "Current Report Progress: (" & calc.currentRow & " of " & calc.totalRows & ")"
            If calc.totalRows > 0 Then
                Dim perDone As Double = ((calc.currentRow / calc.totalRows) * 100)
                If perDone > 100 Then perDone = 100
                pgbarCurrent.Value = perDone
            Else
                pgbarCurrent.Value = 100
            End If
            pgbarCurrent.Update()
        Catch ex As Exception
            ' An exception here, such as a value outside the bar's range, goes into the results
            ' box instead of reaching the caller.
            calc.resultsStr &= "Exception: " & ex.Message & vbCrLf & "Source: " & ex.Source & vbCrLf
            updateResults()
        End Try
    End Sub

    ''' <summary>
    ''' Appends the pending label text and clears it, so each piece of text is added only once.
    ''' </summary>
    Private Sub UpdateCurrentReport()
        lblCurrentReport.Text &= updateCurrenReportStr
        updateCurrenReportStr = ""
    End Sub

    ''' <summary>
    ''' Runs the checked reports strictly one at a time, in checklist order. For each report it
    ''' starts the matching worker and loops on Application.DoEvents while that worker is busy. The
    ''' UI thread therefore keeps painting and handling the workers' ProgressChanged and
    ''' RunWorkerCompleted events, but btnRun_Click does not return until every report has finished.
    ''' </summary>
    Private Sub backgroundWorkerManager(total2run As Integer)
        'variables to keep track of the number of reports to run and how many have run
        Dim ran As Integer = 0
        For i = 0 To cklstReports.Items.Count - 1
            If checkReports(i) Then
                ' Each report gets a new calculator so its counters and result text start empty.
                ' The worker and the completion logging use whatever calc holds when they run, so
                ' calc must be replaced only while no worker is busy.
                calc = New hourlyDataCalculator(myConnString, 0)
                'run the report based upon which box is checked.
                If i = 0 Then       'data 
                    bgworkerSalesData.RunWorkerAsync()
                    ' Waiting here keeps only one worker running at any moment, and keeps the next
                    ' calc replacement from happening during a report.
                    While bgworkerSalesData.IsBusy
                        Application.DoEvents()
                    End While
                End If
                If i = 1 Then       'giftcards
                    bgworkerGiftCards.RunWorkerAsync()
                    While bgworkerGiftCards.IsBusy
                        Application.DoEvents()
                    End While
                End If
                If i = 2 Then       'catsales
                    bgworkerCatSales.RunWorkerAsync()
                    While bgworkerCatSales.IsBusy
                        Application.DoEvents()
                    End While
                End If
                If i = 3 Then       'insouts
                    bgworkerInsOuts.RunWorkerAsync()
                    While bgworkerInsOuts.IsBusy
                        Application.DoEvents()
                    End While
                End If
                If i = 4 Then       'fees Collected
                    bgworkerFeesCollected.RunWorkerAsync()
                    While bgworkerFeesCollected.IsBusy
                        Application.DoEvents()
                    End While
                End If
                If i = 5 Then       'payment method
                    bgworkerPaymentMethod.RunWorkerAsync()
                    While bgworkerPaymentMethod.IsBusy
                        Application.DoEvents()
                    End While
                End If
                If i = 6 Then       'order method
                    bgworkerOrderMethod.RunWorkerAsync()
                    While bgworkerOrderMethod.IsBusy
                        Application.DoEvents()
                    End While
                End If
                If i = 7 Then       'comps
                    bgworkerCompData.RunWorkerAsync()
                    While bgworkerCompData.IsBusy
                        Application.DoEvents()
                    End While
                End If
                If i = 8 Then       'post rem
                    bgworkerPostRemovals.RunWorkerAsync()
                    While bgworkerPostRemovals.IsBusy
                        Application.DoEvents()
                    End While
                End If
                If i = 9 Then       'pre rem
                    bgworkerPreRemovals.RunWorkerAsync()
                    While bgworkerPreRemovals.IsBusy
                        Application.DoEvents()
                    End While
                End If
                If i = 10 Then      'account data
                    bgworkerAccountData.RunWorkerAsync()
                    While bgworkerAccountData.IsBusy
                        Application.DoEvents()
                    End While
                End If
                ' Flushes label text left over after the worker finished, then zeroes the row
                ' counters before the next report.
                If Not updateCurrenReportStr = "" Then
                    UpdateCurrentReport()
                End If
                calc.currentRow = 0
                calc.totalRows = 0
            End If
            ' This check runs for every item, selected or not, so text added after the last flush
            ' is still shown.
            If Not calc.resultsStr = "" Then
                updateResults()
            End If
        Next
        ' Final refresh of the current-report bar. With the counters zeroed it shows 0 of 0 and a
        ' full bar.
        UpdateStatus()
    End Sub

    ''' <summary>
    ''' Checks the inputs, fills checkReports and total2run, and then calls backgroundWorkerManager,
    ''' which keeps this handler running until every selected report is done.
    ''' </summary>
    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        'get dates from formatted strings in date pickers
        startDate = datetimeStart.Value.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture) & " 00:00:00"
        endDate = datetimeEnd.Value.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture) & " 23:59:59"

        'reset text box
        txtboxResults.Text = ""
        ' Clears progress left from an earlier run so the bars start from zero.
        calc.currentRow = 0
        calc.totalRows = 0
        total2run = 0
        totalRan = 0

        'get list of selected items
        ReDim checkReports(0 To cklstReports.Items.Count - 1)

        Dim runReports As Boolean = False
        'go through and fill an array with selected items
        Dim validated As Boolean
        ' Compares dates only, so a start and end on the same day pass. Both checks below still
        ' run, so both messages can appear together.
        If datetimeEnd.Value.Date < datetimeStart.Value.Date Then
            txtboxResults.Text &= "End Date is before Start Date.  Check this and try again." & vbCrLf
            validated = False
        Else
            validated = True
        End If
        ' Records each item's checked state and counts the selection; for example, items 0, 2 and
        ' 7 checked gives total2run = 3.
        For i = 0 To cklstReports.Items.Count - 1
            checkReports(i) = cklstReports.GetItemChecked(i)
            'determine if we want to run at all.
            If checkReports(i) Then
                runReports = True
                total2run += 1
            End If
        Next
        If Not runReports Then
            txtboxResults.Text &= "No Reports Selected." & vbCrLf
            validated = False
        End If

        'reset progress bars, after disabling the box and run buttons
        If validated Then
            ' Run stays disabled until updateTotal sees totalRan reach total2run.
            lblTotalProgress.Text = "Total Progress (0 of " & total2run & "):"
            btnRun.Enabled = False
            'run the reports one by one, then add a completion thing to each to update the total bar count
            backgroundWorkerManager(total2run)
        End If
    End Sub

    ''' <summary>
    ''' Sets the total bar to totalRan over total2run as a percentage; for example, 2 of 8 gives 25.
    ''' When the two are equal the run is over: both counters go back to zero, which also lets the
    ''' date pickers re-enable Run, and Run is enabled again here.
    ''' </summary>
    Private Sub updateTotal()
        Try
            lblTotalProgress.Text = "Total Progress (" & totalRan & " of " & total2run & "):"
            pgbarTotal.Value = ((totalRan / total2run) * 100)
            pgbarTotal.Update()
            If totalRan = total2run Then
                lblTotalProgress.Text = "All Done:"
                total2run = 0
                totalRan = 0
                calc.totalRows += 0
                btnRun.Enabled = True
            End If
        Catch ex As Exception
            resultsStr &= "Exception: " & ex.Message & vbCrLf & "Source: " & ex.Source & vbCrLf
            updateResults()
        End Try
    End Sub

    ''' <summary>
    ''' BackgroundWorker raises ProgressChanged on the UI thread, so this handler can touch
    ''' controls. It refreshes the current-report bar and flushes any pending label or results text.
    ''' All eleven ProgressChanged handlers below have the same body.
    ''' </summary>
    Private Sub bgworkerSalesData_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgworkerSalesData.ProgressChanged
        UpdateStatus()
        If Not updateCurrenReportStr = "" Then
            UpdateCurrentReport()
        End If
        If Not resultsStr = "" Then
            updateResults()
        End If
    End Sub

    Private Sub bgworkerCatSales_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgworkerCatSales.ProgressChanged
        UpdateStatus()
        If Not updateCurrenReportStr = "" Then
            UpdateCurrentReport()
        End If
        If Not resultsStr = "" Then
            updateResults()
        End If
    End Sub

    Private Sub bgworkerGiftCards_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgworkerGiftCards.ProgressChanged
        UpdateStatus()
        If Not updateCurrenReportStr = "" Then
            UpdateCurrentReport()
        End If
        If Not resultsStr = "" Then
            updateResults()
        End If
    End Sub

    Private Sub bgworkerInsOuts_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgworkerInsOuts.ProgressChanged
        UpdateStatus()
        If Not updateCurrenReportStr = "" Then
            UpdateCurrentReport()
        End If
        If Not resultsStr = "" Then
            updateResults()
        End If
    End Sub

    Private Sub bgworkerFeesCollected_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgworkerFeesCollected.ProgressChanged
        UpdateStatus()
        If Not updateCurrenReportStr = "" Then
            UpdateCurrentReport()
        End If
        If Not resultsStr = "" Then
            updateResults()
        End If
    End Sub

    Private Sub bgworkerPaymentMethod_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgworkerPaymentMethod.ProgressChanged
        UpdateStatus()
        If Not updateCurrenReportStr = "" Then
            UpdateCurrentReport()
        End If
        If Not resultsStr = "" Then
            updateResults()
        End If
    End Sub

    Private Sub bgworkerOrderMethod_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgworkerOrderMethod.ProgressChanged
        UpdateStatus()
        If Not updateCurrenReportStr = "" Then
            UpdateCurrentReport()
        End If
        If Not resultsStr = "" Then
            updateResults()
        End If
    End Sub

    Private Sub bgworkerCompData_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgworkerCompData.ProgressChanged
        UpdateStatus()
        If Not updateCurrenReportStr = "" Then
            UpdateCurrentReport()
        End If
        If Not resultsStr = "" Then
            updateResults()
        End If
    End Sub

    Private Sub bgworkerPostRemovals_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgworkerPostRemovals.ProgressChanged
        UpdateStatus()
        If Not updateCurrenReportStr = "" Then
            UpdateCurrentReport()
        End If
        If Not resultsStr = "" Then
            updateResults()
        End If
    End Sub

    Private Sub bgworkerPreRemovals_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgworkerPreRemovals.ProgressChanged
        UpdateStatus()
        If Not updateCurrenReportStr = "" Then
            UpdateCurrentReport()
        End If
        If Not resultsStr = "" Then
            updateResults()
        End If
    End Sub

    Private Sub bgworkerAccountData_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgworkerAccountData.ProgressChanged
        UpdateStatus()
        If Not updateCurrenReportStr = "" Then
            UpdateCurrentReport()
        End If
        If Not resultsStr = "" Then
            updateResults()
        End If
    End Sub

    ''' <summary>
    ''' e.Error holds the exception that DoWork threw, if any. It is appended to the current
    ''' calculator's text and shown at once. Every completion handler calls this before counting its
    ''' report.
    ''' </summary>
    Private Sub logWorkerError(e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If e.Error IsNot Nothing Then
            calc.resultsStr &= "Exception: " & e.Error.Message & vbCrLf & "Source: " & e.Error.Source & vbCrLf
            updateResults()
        End If
    End Sub

    ''' <summary>
    ''' Counts the report as run even when it failed, so the total bar can still reach "All Done".
    ''' Every completion handler below follows the same three steps.
    ''' </summary>
    Private Sub bgworkerGiftCards_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgworkerGiftCards.RunWorkerCompleted
        logWorkerError(e)
        totalRan += 1
        updateTotal()
    End Sub

    Private Sub bgworkerSalesData_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgworkerSalesData.RunWorkerCompleted
        logWorkerError(e)
        totalRan += 1
        updateTotal()
    End Sub

    Private Sub bgworkerCatSales_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgworkerCatSales.RunWorkerCompleted
        logWorkerError(e)
        totalRan += 1
        updateTotal()
    End Sub

    Private Sub bgworkerInsOuts_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgworkerInsOuts.RunWorkerCompleted
        logWorkerError(e)
        totalRan += 1
        updateTotal()
    End Sub

    Private Sub bgworkerFeesCollected_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgworkerFeesCollected.RunWorkerCompleted
        logWorkerError(e)
        totalRan += 1
        updateTotal()
    End Sub

    Private Sub bgworkerPaymentMethod_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgworkerPaymentMethod.RunWorkerCompleted
        logWorkerError(e)
        totalRan += 1
        updateTotal()
    End Sub

    Private Sub bgworkerOrderMethod_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgworkerOrderMethod.RunWorkerCompleted
        logWorkerError(e)
        totalRan += 1
        updateTotal()
    End Sub

    Private Sub bgworkerCompData_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgworkerCompData.RunWorkerCompleted
        logWorkerError(e)
        totalRan += 1
        updateTotal()
    End Sub

    Private Sub bgworkerPreRemovals_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgworkerPreRemovals.RunWorkerCompleted
        logWorkerError(e)
        totalRan += 1
        updateTotal()
    End Sub

    Private Sub bgworkerPostRemovals_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgworkerPostRemovals.RunWorkerCompleted
        logWorkerError(e)
        totalRan += 1
        updateTotal()
    End Sub

    Private Sub bgworkerAccountData_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgworkerAccountData.RunWorkerCompleted
        logWorkerError(e)
        totalRan += 1
        updateTotal()
    End Sub

    Private Sub frmDataCompiler_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
