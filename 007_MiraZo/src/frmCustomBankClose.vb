''' <summary>
''' Reconciles one employee's open till records into a bank-close summary showing payments, tips,
''' expected amounts per tender, sales per report category and fee-group shares. On load, the form
''' fills the employee name, builds both grids and then runs LoadBankDetails, CategorySales and
''' PopulateFeeGroups in that order. The fee-group step reads the totals the first step wrote into
''' the text boxes. Editing a tip box reruns Recalculate, which reads every figure back from the
''' text boxes and from mCreditTipsCO. Closing hands the figures to Order.CreateCustomServerReport,
''' may print the result, and returns OK to the caller, while the cancel button returns Cancel.
''' </summary>
Public Class frmCustomBankClose
    ''' <summary>
    ''' Shared query text that each method overwrites before every call, so its value only describes
    ''' the most recent query.
    ''' </summary>
    Private mSQL As String
    Private mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr)
    Private mConn As SqlClient.SqlConnection
    Private mCommand As SqlClient.SqlCommand
    Private mReader As SqlClient.SqlDataReader
    Private Printer As New MELRATRA.Printer(MELRATRA.Security.returnConnStr)
    Private Order As New MELRATRA.Orders(MELRATRA.Security.returnConnStr)
    Private User As New MELRATRA.User(MELRATRA.Security.returnConnStr)

    Public formMain As frmMain
    Public formLogin As frmLogin

    ''' <summary>
    ''' Every query filters by this employee, and in the till queries only rows with status 'O' are
    ''' counted.
    ''' </summary>
    Private mEmployeeID As Integer
    ''' <summary>
    ''' A value of zero makes PopulateFeeGroups skip all fee-group work and leaves the fee grid
    ''' empty.
    ''' </summary>
    Private mFeeGroupID As Integer
    ''' <summary>
    ''' The restaurant's cut of credit tips, set by LoadBankDetails and reused by Recalculate so
    ''' that edits do not have to query it again.
    ''' </summary>
    Private mCreditTipsCO As Decimal

    ''' <summary>
    ''' Stores the employee and fee group before Load runs, because every query in the load sequence
    ''' reads these fields.
    ''' </summary>
    Sub New(ByVal employeeID As Integer, ByVal feeGroup As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mEmployeeID = employeeID
        mFeeGroupID = feeGroup
    End Sub

    ''' <summary>
    ''' The order of the last three calls matters, because PopulateFeeGroups parses the text boxes
    ''' that LoadBankDetails fills.
    ''' </summary>
    Private Sub frmCustomBankClose_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Get the name of the person who is logging into the bank mgr
        mSQL = "SELECT CONVERT(varchar(max), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), " & _
        "CONVERT(varchar(max), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & mEmployeeID
        ' SelectString runs the same query twice and takes column 0 for the first name and column
        ' 1 for the last name.
        lblBank.Text = "Personal Bank: " & mQuery.SelectString(mSQL, 0) & " " & mQuery.SelectString(mSQL, 1)

        With dgvCat
            .BorderStyle = BorderStyle.FixedSingle
            .Columns.Add("cat", "Category")
            .Columns.Add("sales", "Sales")
            .Columns(1).Width = 140
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        End With

        With dgvFee
            .BorderStyle = BorderStyle.FixedSingle
            .Columns.Add("cat", "Category Name")
            .Columns.Add("sales", "Total")
            .Columns(1).Width = 140
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        End With

        LoadBankDetails()
        CategorySales()
        PopulateFeeGroups()
    End Sub

    Public Sub LoadBankDetails()
        'Get transactional sales data
        mSQL = "SELECT SUM(cash_paid) AS cash_paid, SUM(credit_paid) AS credit_paid, " & _
                    "SUM(check_paid) AS check_paid, SUM(giftcard_paid) AS giftcard_paid, " & _
                    "SUM(cash_tips) AS cash_tips, SUM(credit_tips) AS credit_tips, " & _
                    "SUM(check_tips) AS check_tips, SUM(giftcard_tips) AS giftcard_tips " & _
                    "FROM tills_employees WHERE employee_id = '" & mEmployeeID & "' " & _
                    "AND status = 'O'"
        ' Each SelectDecimal call reruns the query and reads one column by index, so indexes 0 to
        ' 3 here are the four payment sums.
        Dim TotalCashTrans As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim TotalCreditTrans As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim TotalCheckTrans As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim TotalGiftcardTrans As Decimal = mQuery.SelectDecimal(mSQL, 3)

        'Get the tips that are to go to the restaurant first
        'and then subtract those from the transactions above
        mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) " & _
                "FROM tills_employees WHERE employee_id = " & mEmployeeID & " AND status = 'O'" & _
                " AND invoice_id = 1"

        Dim TotalCashTips_R As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim TotalCreditTips_R As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim TotalCheckTips_R As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim TotalGiftcardTips_R As Decimal = mQuery.SelectDecimal(mSQL, 3)

        Dim TotalCashTips As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim TotalCreditTips As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim TotalCheckTips As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim TotalGiftcardTips As Decimal = mQuery.SelectDecimal(mSQL, 3)

        ' Only tips on invoice 1 are taken out of the transaction totals, and this happens before
        ' the invoice <> 1 tips are added below. For example, 500 cash paid with 20 cash tips on
        ' invoice 1 leaves 480.
        TotalCashTrans = TotalCashTrans - TotalCashTips_R
        TotalCreditTrans = TotalCreditTrans - TotalCreditTips_R
        TotalCheckTrans = TotalCheckTrans - TotalCheckTips_R
        TotalGiftcardTrans = TotalGiftcardTrans - TotalGiftcardTips_R

        'Get the tips that are going to the back bar
        mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) " & _
                        "FROM tills_employees WHERE employee_id = " & mEmployeeID & " AND status = 'O'" & _
                        " AND invoice_id <> 1"

        ' After these additions the _R totals hold the tips from all invoices, both invoice 1 and
        ' the others.
        TotalCashTips_R += mQuery.SelectDecimal(mSQL, 0)
        TotalCreditTips_R += mQuery.SelectDecimal(mSQL, 1)
        TotalCheckTips_R += mQuery.SelectDecimal(mSQL, 2)
        TotalGiftcardTips_R += mQuery.SelectDecimal(mSQL, 3)

        ' The setting acts as a multiplier on the combined credit tips. For example, 50 in credit
        ' tips with a setting of 0.03 gives 1.50, which is stored in mCreditTipsCO and taken off
        ' the displayed credit tips.
        Dim TotalCreditTips_CO As Decimal = TotalCreditTips_R * mQuery.GetSettingNum("credit_tip_per_rest", "settings_pos")
        mCreditTipsCO = TotalCreditTips_CO

        'Take away credit tips per restaurant from credit tips
        TotalCreditTips_R -= TotalCreditTips_CO

        ' Format with "c" rounds to currency and CDec turns the result back into a number, so each
        ' box holds a plain decimal string that later CDec calls in Recalculate, PopulateFeeGroups
        ' and btnClose_Click can parse.
        txtCashTrans.Text = CDec(Format(TotalCashTrans, "c"))
        txtCreditTrans.Text = CDec(Format(TotalCreditTrans, "c"))
        txtCheckTrans.Text = CDec(Format(TotalCheckTrans, "c"))
        txtGiftcardTrans.Text = CDec(Format(TotalGiftcardTrans, "c"))

        txtCashTips.Text = CDec(Format(TotalCashTips_R, "c"))
        txtCreditTips.Text = CDec(Format(TotalCreditTips_R, "c"))
        txtCheckTips.Text = CDec(Format(TotalCheckTips_R, "c"))
        txtGiftcardTips.Text = CDec(Format(TotalGiftcardTips_R, "c"))

        ' Expected cash is cash taken minus the non-cash tips paid out in cash. For example, 480
        ' cash with 48.50 credit, 0 check and 10 gift card tips gives 421.50.
        txtCashExp.Text = CDec(Format(TotalCashTrans - TotalCreditTips_R - TotalCheckTips_R - TotalGiftcardTips_R, "c"))
        ' The restaurant cut is added back here, so expected credit equals credit payments plus
        ' the full credit tips from before the split.
        txtCreditExp.Text = CDec(Format(TotalCreditTrans + TotalCreditTips_R + TotalCreditTips_CO, "c"))
        txtCheckExp.Text = CDec(Format(TotalCheckTrans + TotalCheckTips_R, "c"))
        txtGiftcardExp.Text = CDec(Format(TotalGiftcardTrans + TotalGiftcardTips_R, "c"))
    End Sub

    ''' <summary>
    ''' Handles clicks on the cash, check and gift card tip boxes. The number pad writes into
    ''' whichever box was clicked, and Recalculate runs even when the on-screen keyboard is turned
    ''' off.
    ''' </summary>
    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCashTips.Click, txtCheckTips.Click, txtGiftcardTips.Click
        If My.Settings.onscreen_keyboard = True Then
            Using formNumPad As New frmNumPad("", False, False)
                formNumPad.textBox = sender
                formNumPad.ShowDialog()
            End Using
        End If
        Recalculate()
    End Sub

    ''' <summary>
    ''' Rebuilds the expected amounts and the cash due from the current text box values, using the
    ''' same formulas as LoadBankDetails, so that manual tip edits carry through.
    ''' </summary>
    Private Sub Recalculate()
        ' The credit-tip split here is the restaurant share worked out in LoadBankDetails.
        Dim TotalCreditTips_CO As Decimal = mCreditTipsCO
        txtCashExp.Text = CDec(Format(CDec(txtCashTrans.Text) - CDec(txtCreditTips.Text) - CDec(txtCheckTips.Text) - CDec(txtGiftcardTips.Text), "c"))
        txtCreditExp.Text = CDec(Format(CDec(txtCreditTrans.Text) + CDec(txtCreditTips.Text) + TotalCreditTips_CO, "c"))
        txtCheckExp.Text = CDec(Format(CDec(txtCheckTrans.Text) + CDec(txtCheckTips.Text), "c"))
        txtGiftcardExp.Text = CDec(Format(CDec(txtGiftcardTrans.Text) + CDec(txtGiftcardTips.Text), "c"))
        ' Cash due is expected cash plus the fee-group total that PopulateFeeGroups left in
        ' txtFeeGroup.
        txtCashDue.Text = CDec(Format(CDec(txtCashExp.Text) + CDec(txtFeeGroup.Text), "c"))
    End Sub

    ''' <summary>
    ''' Fills the category grid with one row for each report category in name order, giving the
    ''' summed price plus options of items sold on this employee's open invoices.
    ''' </summary>
    Private Sub CategorySales()
        mSQL = "SELECT category_id, category_name FROM menu_report_category ORDER BY category_name"
        Try
            ' Uses its own connection for the reader, while the per-category sums go through
            ' mQuery during the loop.
            mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr())
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            Do While mReader.Read
                Dim report_name As String = mReader.GetString(1)
                Dim report_id As Integer = CInt(mReader.GetValue(0))
                ' Overwriting mSQL here does not affect the open reader, which already holds its
                ' own command. The category id is compared as a quoted value.
                mSQL = "SELECT SUM(price + options) FROM sales_items " & _
                        "WHERE item_id IN (SELECT item_id FROM menu_items WHERE report_category = '" & report_id & "') " & _
                        "AND invoice_id IN (SELECT invoice_id FROM tills_employees " & _
                        "WHERE employee_id = " & mEmployeeID & " AND status = 'O')"

                ' Every category gets a row, including those with no sales, whose value is
                ' whatever SelectDecimal returns for an empty sum.
                Dim sa() As String = {mReader.GetString(1), _
                                      Format(mQuery.SelectDecimal(mSQL, 0), "c")}
                dgvCat.Rows.Add(sa)
            Loop
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ' Rows added before a failure stay in the grid, and the error is logged without the
            ' query text.
            ErrorLog.AppEventLog(ex)
            mConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Moves the category grid's top visible row forward by one and stops at the last row.
    ''' </summary>
    Private Sub btnUp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp1.Click
        Dim currRow As Integer
        currRow = dgvCat.FirstDisplayedScrollingRowIndex
        If currRow < dgvCat.Rows.Count - 1 Then dgvCat.FirstDisplayedScrollingRowIndex = currRow + 1
    End Sub

    ''' <summary>
    ''' Moves the category grid's top visible row back by one and stops at the first row.
    ''' </summary>
    Private Sub btnDown1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown1.Click
        Dim currRow As Integer
        currRow = dgvCat.FirstDisplayedScrollingRowIndex
        If currRow > 0 Then dgvCat.FirstDisplayedScrollingRowIndex = currRow - 1
    End Sub

    ''' <summary>
    ''' Splits this employee's sales, fees, tips and gratuities across the fee-group categories by
    ''' stored percentages. It lists each non-zero share and adds them to the fee-group total and
    ''' the cash due.
    ''' </summary>
    Private Sub PopulateFeeGroups()
        dgvFee.Rows.Clear()
        If mFeeGroupID <> 0 Then
            Dim totalSales, totalTakeoutFees,
            totalDeliveryFees, totalCashTips,
            totalCreditTips, totalCheckTips,
            totalGiftcardTips, totalCashGrat,
            totalCreditGrat, totalCheckGrat,
            totalGiftcardGrat, totalCashDue As Decimal

            Dim rFeeGroupCatID As Integer
            Dim rFeeGroupCatName As String
            Dim rFeeGroupTot As Decimal
            Dim totalFeeGroup As Decimal

            ' Cash due starts from expected cash, and the whole fee-group total is later added to
            ' it.
            totalCashDue = txtCashExp.Text
            ' The revenue base is the four transaction totals after LoadBankDetails removed the
            ' invoice 1 tips.
            totalSales = CDec(txtCashTrans.Text) + CDec(txtCreditTrans.Text) + CDec(txtGiftcardTrans.Text) + CDec(txtCheckTrans.Text)

            ' Only pending-order lines named 'Takeout Fee' with status 'C' count, and only on
            ' orders whose invoices belong to this employee's open till rows.
            mSQL = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Takeout Fee' AND status = 'C' " & _
                        "AND id IN (SELECT order_id FROM orders WHERE invoice_id " & _
                        "IN (SELECT invoice_id FROM tills_employees " & _
                        "WHERE employee_id = " & mEmployeeID & " AND status = 'O'))"
            totalTakeoutFees = mQuery.SelectDecimal(mSQL, 0)

            mSQL = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Delivery Fee' AND status = 'C' " & _
                        "AND id IN (SELECT order_id FROM orders WHERE invoice_id " & _
                        "IN (SELECT invoice_id FROM tills_employees " & _
                        "WHERE employee_id = " & mEmployeeID & " AND status = 'O'))"
            totalDeliveryFees = mQuery.SelectDecimal(mSQL, 0)


            ''GET THE CASH, CREDIT, CHECK, GIFTCARD TIPS FOR BAR
            mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM " & _
                        "tills_employees WHERE employee_id = " & mEmployeeID & " AND status = 'O'" & _
                        " AND invoice_id <> 1"
            ' Here, tips from invoices other than 1 serve as the tip base, and invoice 1 tips
            ' serve as the gratuity base below.
            totalCashTips = mQuery.SelectDecimal(mSQL, 0)
            totalCreditTips = mQuery.SelectDecimal(mSQL, 1)
            totalCheckTips = mQuery.SelectDecimal(mSQL, 2)
            totalGiftcardTips = mQuery.SelectDecimal(mSQL, 3)

            ''GET THE CASH, CREDIT, CHECK, GIFTCARD GRATUITIES
            mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM " & _
                        "tills_employees WHERE employee_id = " & mEmployeeID & " AND status = 'O'" & _
                        " AND invoice_id = 1"
            totalCashGrat = mQuery.SelectDecimal(mSQL, 0)
            totalCreditGrat = mQuery.SelectDecimal(mSQL, 1)
            totalCheckGrat = mQuery.SelectDecimal(mSQL, 2)
            totalGiftcardGrat = mQuery.SelectDecimal(mSQL, 3)

            ' A separate reader walks the categories while the split percentages are read one at a
            ' time through mQuery.
            mSQL = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
            Try
                mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr())
                mConn.Open()
                mCommand = New SqlClient.SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader
                Do While mReader.Read
                    rFeeGroupCatID = CInt(mReader.GetValue(0))
                    rFeeGroupCatName = mReader.GetString(1)
                    ' The running share is reset for each category so that amounts never carry
                    ' over from the previous one.
                    rFeeGroupTot = 0

                    'Get the percentage of revenue for the fee group
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND " & _
                        "group_id = " & mFeeGroupID & " AND group_cat = " & rFeeGroupCatID
                    ' Each split type adds percentage divided by 100 times its base. For example,
                    ' a revenue split of 10 on 1,000 in sales adds 100, and the ten splits that
                    ' follow add in the same way.
                    rFeeGroupTot += (mQuery.SelectDecimal(mSQL, 0) / 100) * totalSales

                    'Get the percentage of takeout fees revenue for the fee group
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'takeout_fee' AND " & _
                        "group_id = " & mFeeGroupID & " AND group_cat = " & rFeeGroupCatID
                    rFeeGroupTot += (mQuery.SelectDecimal(mSQL, 0) / 100) * totalTakeoutFees

                    'Get the percentage of delivery fees revenue for the fee group
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'delivery_fee' AND " & _
                        "group_id = " & mFeeGroupID & " AND group_cat = " & rFeeGroupCatID
                    rFeeGroupTot += (mQuery.SelectDecimal(mSQL, 0) / 100) * totalDeliveryFees

                    'Get the percentage of cash tips for the fee group
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_tip' AND " & _
                        "group_id = " & mFeeGroupID & " AND group_cat = " & rFeeGroupCatID
                    rFeeGroupTot += (mQuery.SelectDecimal(mSQL, 0) / 100) * totalCashTips

                    'Get the percentage of credit tips for the fee group
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_tip' AND " & _
                        "group_id = " & mFeeGroupID & " AND group_cat = " & rFeeGroupCatID
                    rFeeGroupTot += (mQuery.SelectDecimal(mSQL, 0) / 100) * totalCreditTips

                    'Get the percentage of check tips for the fee group
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_tip' AND " & _
                        "group_id = " & mFeeGroupID & " AND group_cat = " & rFeeGroupCatID
                    rFeeGroupTot += (mQuery.SelectDecimal(mSQL, 0) / 100) * totalCheckTips

                    'Get the percentage of giftcard tips for the fee group
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_tip' AND " & _
                        "group_id = " & mFeeGroupID & " AND group_cat = " & rFeeGroupCatID
                    rFeeGroupTot += (mQuery.SelectDecimal(mSQL, 0) / 100) * totalGiftcardTips

                    'Get the percentage of cash gratuities for the fee group
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_gratuity' AND " & _
                        "group_id = " & mFeeGroupID & " AND group_cat = " & rFeeGroupCatID
                    rFeeGroupTot += (mQuery.SelectDecimal(mSQL, 0) / 100) * totalCashGrat

                    'Get the percentage of credit gratuities for the fee group
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_gratuity' AND " & _
                        "group_id = " & mFeeGroupID & " AND group_cat = " & rFeeGroupCatID
                    rFeeGroupTot += (mQuery.SelectDecimal(mSQL, 0) / 100) * totalCreditGrat

                    'Get the percentage of check gratuities for the fee group
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_gratuity' AND " & _
                        "group_id = " & mFeeGroupID & " AND group_cat = " & rFeeGroupCatID
                    rFeeGroupTot += (mQuery.SelectDecimal(mSQL, 0) / 100) * totalCheckGrat

                    'Get the percentage of giftcard gratuities for the fee group
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_gratuity' AND " & _
                        "group_id = " & mFeeGroupID & " AND group_cat = " & rFeeGroupCatID
                    rFeeGroupTot += (mQuery.SelectDecimal(mSQL, 0) / 100) * totalGiftcardGrat

                    ' Categories with a zero share are left out of the grid, yet adding their zero
                    ' to the totals changes nothing.
                    If rFeeGroupTot <> 0 Then
                        Dim sa() As String = {mReader.GetString(1), _
                                              Format(rFeeGroupTot, "c")}
                        dgvFee.Rows.Add(sa)
                    End If

                    ' Each category's share goes into both cash due and the fee-group total, so
                    ' cash due ends as expected cash plus the fee-group total.
                    totalCashDue += rFeeGroupTot
                    totalFeeGroup += rFeeGroupTot
                Loop
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                ' This log includes mSQL, which holds whichever query was last assigned when the
                ' failure happened.
                ErrorLog.AppEventLog(ex, mSQL)
                mConn.Dispose()
            End Try

            ' Recalculate reads this value back when it recomputes cash due after a tip edit.
            txtFeeGroup.Text = CDec(Format(totalFeeGroup, "c"))
            txtCashDue.Text = CDec(Format(totalCashDue, "c"))
        End If
    End Sub

    ''' <summary>
    ''' Sends the current box values to the report builder, so any manual tip edits are included.
    ''' formMain must be set by the caller, because its feeGroup is passed instead of mFeeGroupID.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The argument groups do not share one tender order, so any change here has to follow the
        ' method's parameter list.
        Dim s As String = Order.CreateCustomServerReport(mEmployeeID, formMain.feeGroup, CDec(txtCashTrans.Text), CDec(txtCreditTrans.Text), _
                                                         CDec(txtGiftcardTrans.Text), CDec(txtCheckTrans.Text), _
                                                         CDec(txtCashTips.Text), CDec(txtCreditTips.Text), _
                                                         CDec(txtCheckTips.Text), CDec(txtGiftcardTips.Text), _
                                                         CDec(txtCashExp.Text), CDec(txtCreditExp.Text), _
                                                         CDec(txtCheckExp.Text), CDec(txtGiftcardExp.Text))

        ' Printing happens only when the setting is exactly "Y", and the report is built either
        ' way.
        If mQuery.GetSetting("print_server_close", "settings_pos", False) = "Y" Then
            Printer.Print(My.Settings.station_printer, s, My.Settings.terminal)
        End If
        ' OK tells the caller that the close was confirmed, while Button1 returns Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaves without building or printing a report and returns Cancel.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Moves the fee grid's top visible row forward by one, in the same way btnUp1 does for the
    ''' category grid.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim currRow As Integer
        currRow = dgvFee.FirstDisplayedScrollingRowIndex
        If currRow < dgvFee.Rows.Count - 1 Then dgvFee.FirstDisplayedScrollingRowIndex = currRow + 1
    End Sub

    ''' <summary>
    ''' Moves the fee grid's top visible row back by one and stops at the first row.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim currRow As Integer
        currRow = dgvFee.FirstDisplayedScrollingRowIndex
        If currRow > 0 Then dgvFee.FirstDisplayedScrollingRowIndex = currRow - 1
    End Sub
End Class
