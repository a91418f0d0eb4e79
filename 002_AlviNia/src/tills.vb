' Records till payments and tips in a MySQL database, moves open balances between registers and
' employees, and builds receipt text for closing and transfer reports. A till row in
' tills_register is created by OpenTill, and the till_id it returns is what AddTill, AddTipsTill,
' CloseTill and the report functions take. Writes and single-value reads go through the Query
' helper. Reads that return many rows open their own MySqlConnection and reader, and issue more
' statements through mQuery for each row. Tip rows use invoice_id 1 for gratuity and 0 for other
' tips, and every report splits its totals on that value.
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' Every method builds its SQL by concatenation into the shared mSQL field. String arguments pass
''' through SqlText first; numeric arguments are inserted as they are.
''' </summary>
Public Class Tills
    ''' <summary>
    ''' Holds the statement most recently built. The catch blocks log this field, so a logged
    ''' statement may be an inner per-row query rather than the outer SELECT.
    ''' </summary>
    Private mSQL As String
    ''' <summary>
    ''' Runs every non-reader statement: NonQuery for writes, and
    ''' SelectInteger/SelectDecimal/SelectString with a column index for single values.
    ''' </summary>
    Private mQuery As Query
    Private mConnString As String
    ''' <summary>
    ''' Field initializers run before the constructor body, so this connection is replaced in New.
    ''' Each reader loop also assigns a fresh connection here before it opens it.
    ''' </summary>
    Private mConn As New MySqlConnection(mConnString)
    Private mCommand As MySqlCommand
    ''' <summary>
    ''' Instance fields shared by every method that reads rows directly, so only one such read per
    ''' instance can be in progress at a time.
    ''' </summary>
    Private mReader As MySqlDataReader
    Private mError As String
    ''' <summary>
    ''' Used in this class only for MakePrintString, which formats each label/value line of the
    ''' receipts.
    ''' </summary>
    Private mOrder As New Orders(mConnString)

    ''' <summary>
    ''' Stores the connection string that every later connection and the Query helper use.
    ''' </summary>
    Public Sub New(ByVal myConnString As String)
        mConnString = myConnString
        mConn = New MySqlConnection(mConnString)
        mQuery = New Query(mConnString)
    End Sub

    ''' <summary>
    ''' Returns Nothing unchanged, and otherwise returns the value escaped by
    ''' MySqlHelper.EscapeString so it can sit inside a single-quoted SQL literal.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Adds one payment row to tills_register_trans for a register till. The CloseTill and report
    ''' sums are built over these rows by till_id. The orderID and ticket arguments default to 0
    ''' when omitted.
    ''' </summary>
    Public Sub AddTill(ByVal tillID As Integer, ByVal terminal As String, ByVal employeeID As Integer, _
            ByVal cash As Decimal, ByVal credit As Decimal, ByVal check As Decimal, ByVal giftcard As Decimal, _
            ByVal invoiceID As Integer, Optional ByVal orderID As Integer = 0, Optional ByVal ticket As Integer = 0)

        ' The timestamp is 14 digits with the year first, so stored values sort in time order even
        ' when compared as text.
        Dim transDate As String = Microsoft.VisualBasic.Format(Microsoft.VisualBasic.Now, "yyyyMMddHHmmss")

        mSQL = "INSERT INTO tills_register_trans (till_id, terminal, employee_id, cash_paid, credit_paid, " & _
            "check_paid, giftcard_paid, invoice_id, trans_date, order_id, ticket) " & _
            "VALUES ('" & tillID & "','" & SqlText(terminal) & "','" & employeeID & "','" & cash & "','" & _
            credit & "','" & check & "','" & giftcard & "','" & invoiceID & "','" & transDate & "','" & _
            orderID & "','" & ticket & "')"

        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Adds a tips-only row to a register till. No paid columns are written, so the row adds to the
    ''' tip sums and not to sales. feeGroup is stored in fee_group.
    ''' </summary>
    Public Sub AddTipsTill(ByVal tillID As Integer, ByVal employeeID As Integer, _
            ByVal terminal As String, ByVal cash_tips As Decimal, ByVal credit_tips As Decimal, _
            ByVal check_tips As Decimal, ByVal giftcard_tips As Decimal, _
            Optional ByVal gratuity As Boolean = False, Optional ByVal feeGroup As Integer = 0)

        'if (tip is for gratuity at close, needs separate record for tips to be reported on separate sales categories
        Dim invoiceId As Integer
        ' invoice_id 1 marks gratuity rows. CloseTillReport selects those with invoice_id = 1 and
        ' other tips with invoice_id <> 1.
        If gratuity Then
            invoiceId = 1
        Else
            invoiceId = 0
        End If

        Dim transDate As String = Microsoft.VisualBasic.Format(Microsoft.VisualBasic.Now, "yyyyMMddHHmmss")

        mSQL = "INSERT INTO tills_register_trans (till_id, terminal,  employee_id, cash_tips, credit_tips, " & _
            "check_tips, giftcard_tips, trans_date, invoice_id, fee_group) " & _
            "VALUES ('" & tillID & "','" & SqlText(terminal) & "','" & employeeID & "','" & cash_tips & "','" & _
            credit_tips & "','" & check_tips & "','" & giftcard_tips & "','" & transDate & "','" & _
            invoiceId & "','" & feeGroup & "')"

        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Same as AddTill, but writes to tills_employees, which has no till_id. The amount is
    ''' therefore held against the employee rather than a register.
    ''' </summary>
    Public Sub AddEmployeeTill(ByVal terminal As String, ByVal employeeID As Integer, _
             ByVal cash As Decimal, ByVal credit As Decimal, ByVal check As Decimal, ByVal giftcard As Decimal, _
             ByVal invoiceID As Integer, Optional ByVal orderID As Integer = 0, Optional ByVal ticket As Integer = 0)

        Dim transDate As String = Microsoft.VisualBasic.Format(Microsoft.VisualBasic.Now, "yyyyMMddHHmmss")

        mSQL = "INSERT INTO tills_employees (terminal, employee_id, cash_paid, credit_paid, " & _
            "check_paid, giftcard_paid, trans_date, invoice_id, order_id, ticket) " & _
            "VALUES ('" & SqlText(terminal) & "','" & employeeID & "','" & cash & "','" & _
            credit & "','" & check & "','" & giftcard & "','" & transDate & "','" & invoiceID & "','" & orderID & _
            "','" & ticket & "')"

        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Tips-only row in tills_employees, using the same gratuity convention of invoice_id 1 or 0
    ''' that AddTipsTill uses.
    ''' </summary>
    Public Sub AddTipsUntilled(ByVal employeeID As Integer, ByVal terminal As String, ByVal cash_tips As Decimal, _
            ByVal credit_tips As Decimal, ByVal check_tips As Decimal, ByVal giftcard_tips As Decimal, _
            Optional ByVal invoice_id As Integer = 0, Optional ByVal gratuity As Boolean = False, _
            Optional ByVal feeGroup As Integer = 0)

        'if (tip is for gratuity at close, needs separate record for tips to be reported on separate sales categories

        If gratuity Then
            ' The optional invoice_id argument is replaced here in both branches, so whatever
            ' value the caller passes is never stored.
            invoice_id = 1
        Else
            invoice_id = 0
        End If

        Dim transDate As String = Microsoft.VisualBasic.Format(Microsoft.VisualBasic.Now, "yyyyMMddHHmmss")

        mSQL = "INSERT INTO tills_employees (employee_id, terminal, cash_tips, credit_tips, check_tips, " & _
            "giftcard_tips, trans_date, invoice_id, fee_group) " & _
            "VALUES ('" & employeeID & "','" & SqlText(terminal) & "','" & cash_tips & "','" & credit_tips & "','" & _
            check_tips & "','" & giftcard_tips & "','" & transDate & "','" & invoice_id & "','" & feeGroup & _
            "')"

        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Moves only an open till (status 'O') to a new terminal and register number by rewriting its
    ''' row. Tills with any other status keep their old terminal and register.
    ''' </summary>
    Public Sub ChangeRegister(ByVal fromTerminal As String, ByVal fromRegisterID As Integer, ByVal toTerminal As String, ByVal toRegisterID As Integer)
        mSQL = "UPDATE tills_register SET terminal = '" & SqlText(toTerminal) & "', register_id = '" & toRegisterID & "' WHERE terminal = '" & SqlText(fromTerminal) & "' " & _
            " AND register_id = '" & fromRegisterID & "' AND status = 'O'"
        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Copies the open register till's money columns into a tills_employees row for toEmployeeID,
    ''' then marks the register row with status 'T'. The terminal comes from the argument, not from
    ''' the selected row.
    ''' </summary>
    Public Sub ChangeRegisterToEmployee(ByVal fromTerminal As String, ByVal fromRegisterID As Integer, ByVal toEmployeeID As Integer)
        mSQL = "SELECT terminal, employee_id, cash_paid, credit_paid, giftcard_paid, check_paid, " & _
            "tips, trans_date, invoice_id FROM tills_register WHERE terminal = '" & SqlText(fromTerminal) & _
            "' AND register_id = '" & fromRegisterID & "' AND status = 'O'"

        ' Only MySqlException is caught. If the read or an insert fails, the status update below
        ' is skipped and the register row stays 'O'.
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()

            ' The column indexes 2 to 8 follow the SELECT list order. A row is inserted for each
            ' open row that matches, not just the first one.
            While mReader.Read() 'there will only be one row
                mSQL = "INSERT INTO tills_employees (terminal, employee_id, cash_paid, credit_paid, " & _
                    "giftcard_paid, check_paid, tips, trans_date, invoice_id) " & _
                    "VALUES ('" & SqlText(fromTerminal) & "','" & toEmployeeID & "','" & mReader.GetDecimal(2) & "','" & _
                    mReader.GetDecimal(3) & "','" & mReader.GetDecimal(4) & "','" & mReader.GetDecimal(5) & "','" & _
                    mReader.GetDecimal(6) & "','" & mReader.GetDecimal(7) & "','" & mReader.GetDecimal(8) & "')"
                mQuery.NonQuery(mSQL)
            End While

            ' The reader must finish before the status changes. The UPDATE and the SELECT both
            ' filter on status 'O', so reversing the order would leave nothing to copy.
            mReader.Close()
            mConn.Close()
            mConn.Dispose()

            ' Status 'T' takes the row out of the 'O' filter used by CheckTillOpen, GetTillUser
            ' and ChangeRegister.
            mSQL = "UPDATE tills_register SET status = 'T' WHERE terminal = '" & SqlText(fromTerminal) & _
                "' AND register_id = '" & fromRegisterID & "' AND status = 'O'"
            mQuery.NonQuery(mSQL)

        Catch e As MySql.Data.MySqlClient.MySqlException
            ' Releases the connection opened above before the error is passed to
            ' ErrorLog.AppEventLog.
            mConn.Dispose()
            ErrorLog.AppEventLog(e, "")
        End Try
    End Sub

    ''' <summary>
    ''' The reverse of ChangeRegisterToEmployee. Open tills_employees rows for fromEmployeeID are
    ''' copied into tills_register_trans under the target register's open till, and the employee
    ''' rows are then marked 'T'.
    ''' </summary>
    Public Sub ChangeEmployeeToRegister(ByVal fromEmployeeID As Integer, _
            ByVal toTerminal As String, ByVal toRegisterID As Integer)

        ' The target till is looked up before anything is copied. When the register has no open
        ' till this is 0, and the copied rows are stored with till_id 0.
        Dim toTillID As Integer = CheckTillOpen(toRegisterID, toTerminal)

        mSQL = "SELECT cash_paid, credit_paid, check_paid, giftcard_paid, tips, trans_date, invoice_id " & _
                "FROM tills_employees WHERE employee_id = '" & _
                fromEmployeeID & "' AND status = 'O'"

        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()

            ' Indexes 0 to 6 follow the SELECT list. fromEmployeeID is kept as employee_id, so the
            ' copied rows still show who took in the money.
            While mReader.Read() 'there will only be one row
                mSQL = "INSERT INTO tills_register_trans (till_id, terminal, register_id, employee_id, " &
                    "cash_paid, credit_paid, check_paid, giftcard_paid, " &
                    "tips, trans_date, invoice_id) " &
                    "VALUES ('" & toTillID & "','" & SqlText(toTerminal) & "','" & toRegisterID & "','" & fromEmployeeID & "','" & _
                    mReader.GetDecimal(0) & "','" & mReader.GetDecimal(1) & "','" & mReader.GetDecimal(2) & "','" & _
                    mReader.GetDecimal(3) & "','" & mReader.GetDecimal(4) & "','" & mReader.GetDecimal(5) & "','" & _
                    mReader.GetDecimal(6) & "')"
                mQuery.NonQuery(mSQL)
            End While

            mReader.Close()
            mConn.Close()
            mConn.Dispose()

            ' This runs after the reader is closed, for the same reason as in
            ' ChangeRegisterToEmployee: the SELECT and the UPDATE share the status 'O' filter.
            mSQL = "UPDATE tills_employees SET " &
                "status = 'T' WHERE employee_id = '" & fromEmployeeID & "' AND status = 'O'"
            mQuery.NonQuery(mSQL)

        Catch e As MySql.Data.MySqlClient.MySqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(e, "")
        End Try
    End Sub

    ''' <summary>
    ''' Reassigns every open tills_employees row from one employee to another in one UPDATE. Nothing
    ''' is copied or marked 'T'.
    ''' </summary>
    Public Sub ChangeEmployeeToEmployee(ByVal fromEmployeeID As Integer, ByVal toEmployeeID As Integer)
        mSQL = "UPDATE tills_employees SET employee_id = '" & toEmployeeID & "' WHERE employee_id = '" & fromEmployeeID & "' AND status = 'O'"
        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Returns the till_id of the open till on this terminal and register, or 0. It has no As
    ''' clause, so callers get the Integer boxed as an Object.
    ''' </summary>
    Public Function CheckTillOpen(ByVal registerID As Integer, ByVal terminal As String)

        mSQL = "SELECT till_id FROM tills_register WHERE terminal = '" & SqlText(terminal) & _
            "' AND register_id = '" & _
            registerID & "' and STATUS = 'O'"

        ' When the first lookup gives 0 the function returns 0. Otherwise the same query runs a
        ' second time and that value is returned.
        If mQuery.SelectInteger(mSQL, 0) <> 0 Then
            Return mQuery.SelectInteger(mSQL, 0)
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' True only when the active assignment row's user_id equals employeeID. Any other result from
    ''' SelectInteger gives False.
    ''' </summary>
    Public Function CheckTillUser(ByVal tillID As Integer, ByVal employeeID As Integer) As Boolean

        mSQL = "SELECT user_id FROM tills_register_users WHERE till_id = '" & _
            tillID & "' AND user_id = '" & employeeID & "' AND active = 'Y'"

        ' The query already filters on user_id, so this comparison only checks that a matching
        ' active row came back.
        If mQuery.SelectInteger(mSQL, 0) = employeeID Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function GetTillUser(ByVal employeeID As Integer, ByVal terminal As String)

        'get terminal's active till id if group till set
        If mQuery.GetSetting("group_till") = "Y" Then
            ' With group_till set to Y, any employee on the terminal gets that terminal's open
            ' till, whoever is assigned to it.
            mSQL = "SELECT till_id FROM tills_register WHERE status = 'O' AND terminal = '" & SqlText(terminal) & "'"

        Else
            ' Otherwise the employee must have an active tills_register_users row for a till that
            ' is open on this terminal.
            mSQL = "SELECT till_id FROM tills_register_users WHERE user_id = '" & _
                    employeeID & "' AND active = 'Y' AND till_id IN (SELECT till_id FROM tills_register " & _
                    "WHERE status = 'O' AND terminal = '" & SqlText(terminal) & "')"
        End If


        ' The result is the first column of the chosen query, so with several matches it depends
        ' on what SelectInteger returns for a multi-row result.
        Return mQuery.SelectInteger(mSQL, 0)

    End Function

    ''' <summary>
    ''' Inserts a new till row, then reads back its id. The returned value is the till_id that
    ''' AddTill, AddTipsTill and the close and report functions take.
    ''' </summary>
    Public Function OpenTill(ByVal terminal As String, ByVal registerID As Integer, _
            ByVal employeeID As Integer, ByVal startingFunds As Decimal)

        'open till and return tillID
        Dim transDate As String = Microsoft.VisualBasic.Format(Microsoft.VisualBasic.Now, "yyyyMMddHHmmss")


        ' No status is written here, so the new row gets the table's default status. CheckTillOpen
        ' and GetTillUser only find it when that default is 'O'.
        mSQL = "INSERT INTO tills_register (terminal, register_id, employee_id, open_date, starting_funds) " & _
            "VALUES ('" & SqlText(terminal) & "','" & registerID & "','" & employeeID & "','" & transDate & "','" & _
            startingFunds & "')"
        mQuery.NonQuery(mSQL)

        ' Takes the highest till_id for this terminal and register. That is the row just inserted
        ' as long as ids grow and no other insert for the same pair happens in between.
        mSQL = "SELECT MAX(till_id) AS tillID FROM tills_register WHERE terminal = '" & SqlText(terminal) & _
            "' AND register_id = '" & registerID & "'"
        Return mQuery.SelectInteger(mSQL, 0)
    End Function

    ''' <summary>
    ''' Locks the till, totals its transactions per tender, and writes one row to tills_register_log
    ''' with the same totals as both the read and the actual amounts.
    ''' </summary>
    Public Sub CloseTill(ByVal tillID As Integer)

        Dim transDate As String = Microsoft.VisualBasic.Format(Microsoft.VisualBasic.Now, "yyyyMMddHHmmss")

        'set status to locked
        mSQL = "UPDATE tills_register SET " & _
            "status = 'L', close_date = '" & transDate & _
            "' WHERE till_id = '" & tillID & "'"
        ' Status 'L' takes the till out of every status = 'O' lookup, so later AddTill calls need
        ' a till id that is still open.
        mQuery.NonQuery(mSQL)

        'get totals
        mSQL = "SELECT SUM(cash_paid - credit_tips - check_tips - giftcard_tips), SUM(credit_paid + credit_tips), " & _
                "SUM(check_paid + check_tips), SUM(giftcard_paid + giftcard_tips) FROM tills_register_trans WHERE till_id = " & tillID

        ' Non-cash tips are taken from cash and added to their own tender. Example: rows with
        ' cash_paid 100, credit_tips 5 and credit_paid 40 give cash 95 and credit 45. cash_tips is
        ' not part of any of the four sums.
        Dim cash As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim credit As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim check As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim giftcard As Decimal = mQuery.SelectDecimal(mSQL, 3)

        Dim employeeID As Integer

        ' The employee stored on the till row when it was opened is the one recorded in the log.
        mSQL = "SELECT employee_id FROM tills_register WHERE till_id = " & tillID
        employeeID = mQuery.SelectInteger(mSQL, 0)

        'store in log for countability reasons
        mSQL = "INSERT INTO tills_register_log (till_id, employee_id, date, cash_read, credit_read, " & _
                "check_read, giftcard_read, cash_act, credit_act, check_act, giftcard_act) " & _
                "VALUES (" & tillID & "," & employeeID & "," & _
                Microsoft.VisualBasic.Format(Microsoft.VisualBasic.Now, "yyyyMMddHHmmss") & "," & cash & "," & credit & "," & _
                check & "," & giftcard & "," & cash & "," & credit & "," & check & "," & giftcard & ")"
        ' The date is concatenated without quotes, so it is sent as a 14-digit number. The
        ' computed totals fill both the _read and _act columns.
        mQuery.NonQuery(mSQL)


    End Sub

    ''' <summary>
    ''' Builds the printable close-out report for a till. It can also write fee_groups_data rows:
    ''' when fee_group is not 0, each call inserts one row per fee category, so printing the same
    ''' till twice logs it twice.
    ''' </summary>
    Public Function CloseTillReport(ByVal terminal As String, ByVal registerID As Integer, ByVal employeeID As Integer, _
                ByVal chars As Integer, ByVal tillID As Integer, ByVal fee_group As Integer)

        Dim cash As Decimal
        Dim credit As Decimal
        Dim [check] As Decimal
        Dim giftcard As Decimal
        Dim tipsCash As Decimal
        Dim tipsCredit As Decimal
        Dim tipsCheck As Decimal
        Dim tipsGiftcard As Decimal

        Dim ctCash As Integer

        ' A one-character VB6 fixed-length string holding ASCII 27 (escape). It starts each
        ' printer control sequence placed in the receipt text.
        Dim esc As New FixedLengthString(1)
        Dim windowsDate As String = Microsoft.VisualBasic.Format(Microsoft.VisualBasic.Now, "g")
        Dim receipt As String
        esc.Value = Chr(27)

        ' Decrypts the first and last names with the configured settings key and joins them with a
        ' space.
        mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & employeeID & "'"
        Dim userName As String = mQuery.SelectString(mSQL, 0)


        mSQL = "SELECT SUM(cash_paid) AS cash_paid, SUM(credit_paid) AS credit_paid, SUM(check_paid) AS check_paid, " & _
                "SUM(giftcard_paid) AS giftcard_paid, SUM(cash_tips) AS cash_tips, SUM(credit_tips) AS credit_tips, " & _
                "SUM(check_tips) AS check_tips, SUM(giftcard_tips) AS giftcard_tips FROM tills_register_trans WHERE " & _
                "till_id = '" & tillID & "'"

        ' Only the four paid sums are read from this query. The tip columns it selects are fetched
        ' by the two queries that follow, one for gratuity and one for other tips.
        cash = mQuery.SelectDecimal(mSQL, 0)
        credit = mQuery.SelectDecimal(mSQL, 1)
        [check] = mQuery.SelectDecimal(mSQL, 2)
        giftcard = mQuery.SelectDecimal(mSQL, 3)

        mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_register_trans WHERE till_id = " & _
            tillID & " AND invoice_id = 1"
        ' Gratuity tips only (invoice_id = 1).
        tipsCash = mQuery.SelectDecimal(mSQL, 0)
        tipsCredit = mQuery.SelectDecimal(mSQL, 1)
        tipsCheck = mQuery.SelectDecimal(mSQL, 2)
        tipsGiftcard = mQuery.SelectDecimal(mSQL, 3)

        'readd non gratuity tips to totals for correct till subtotals.
        cash = cash - tipsCash
        ' Gratuity is moved out of the paid totals. Example: cash_paid sum 300 and gratuity cash
        ' tips 15 give cash 285.
        credit = credit - tipsCredit
        [check] = [check] - tipsCheck
        giftcard = giftcard - tipsGiftcard

        'remove tips for pulling from total
        mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_register_trans WHERE till_id = " & _
            tillID & " AND invoice_id <> 1"
        ' The tip totals become gratuity plus other tips. Continuing the example, 10 in other cash
        ' tips gives tipsCash 25.
        tipsCash += mQuery.SelectDecimal(mSQL, 0)
        tipsCredit += mQuery.SelectDecimal(mSQL, 1)
        tipsCheck += mQuery.SelectDecimal(mSQL, 2)
        tipsGiftcard += mQuery.SelectDecimal(mSQL, 3)

        ' Sales after the gratuity adjustment. The fee-group split applies its revenue percentages
        ' to this value.
        Dim totalSales As Decimal = cash + credit + [check] + giftcard

        'get total transactions
        mSQL = "SELECT COUNT(*) AS count FROM tills_register_trans WHERE till_id = '" & tillID & _
            "' AND invoice_id <> 0 AND cash_paid > 0"
        ' Counts rows that took cash, leaving out invoice_id 0, which is the value non-gratuity
        ' tip rows carry.
        ctCash = mQuery.SelectInteger(mSQL, 0)

        'credit additional transactions are any more than one credit transaction per order
        Dim ctCred As Integer
        ' Credit is counted per card charge rather than per till row. Each invoice with credit
        ' paid adds its number of non-giftcard orders_credit rows, so an invoice split over two
        ' cards counts 2.
        mSQL = "SELECT invoice_id FROM tills_register_trans WHERE till_id = '" & _
            tillID & "' AND invoice_id <> 0 AND credit_paid > 0"

        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()

            ' The per-invoice count runs through mQuery while this reader's connection is still
            ' open.
            While mReader.Read()
                mSQL = "SELECT COUNT(*) AS trans FROM orders_credit WHERE giftcard = 'N' AND invoice_id = " & _
                    mReader.GetString(0)
                ctCred += mQuery.SelectInteger(mSQL, 0)
            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

        Catch e As Exception
            ' Any exception is logged with the current mSQL, which may be the inner count query.
            ' The report continues with whatever ctCred had reached.
            ErrorLog.AppEventLog(e, mSQL)
            mConn.Dispose()
        End Try

        Dim ctCheck As Integer
        mSQL = "SELECT COUNT(*) AS count FROM tills_register_trans WHERE till_id = '" & _
            tillID & "' AND invoice_id <> 0 AND check_paid > 0"
        ctCheck = mQuery.SelectInteger(mSQL, 0)

        Dim ctGiftCard As Integer
        mSQL = "SELECT COUNT(*) AS count FROM tills_register_trans WHERE till_id = '" & _
            tillID & "' AND invoice_id <> 0 AND giftcard_paid > 0"
        ctGiftCard = mQuery.SelectInteger(mSQL, 0)

        Dim startingFunds As Decimal
        mSQL = "SELECT starting_funds FROM tills_register WHERE till_id = '" & _
            tillID & "'"
        ' The float entered when the till was opened by OpenTill.
        startingFunds = mQuery.SelectDecimal(mSQL, 0)


        Dim expectedCash As Decimal
        ' With tips_paycheck set to N, non-cash tips are paid out of the drawer. Example: cash
        ' 285, credit tips 12, check tips 0, giftcard tips 3 and starting funds 100 give 370. With
        ' any other value the result is 385.
        If mQuery.GetSetting("tips_paycheck") = "N" Then
            expectedCash = cash - tipsCredit - tipsCheck - tipsGiftcard + startingFunds
        Else
            expectedCash = cash + startingFunds
        End If

        ' Each non-cash tender is expected to hold its sales plus the tips charged on it, matching
        ' how CloseTill adds the tips to credit, check and giftcard.
        Dim expectedCredit As Decimal = credit + tipsCredit
        Dim expectedCheck As Decimal = [check] + tipsCheck
        Dim expectedGiftcard As Decimal = giftcard + tipsGiftcard

        ' The header text is wrapped in printer control sequences, each starting with the escape
        ' character.
        receipt = esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & "|3CTill Report" & vbCrLf & _
            "Terminal " & terminal & vbCrLf & _
            "Drawer #" & registerID & vbCrLf & "Till Reference # " & tillID & vbCrLf & vbCrLf

        ' Every body line goes through MakePrintString with the same width argument, so the labels
        ' and amounts line up across the receipt.
        receipt = receipt & esc.Value & "|N" & mOrder.MakePrintString(42, "Starting Funds", Microsoft.VisualBasic.Format(startingFunds, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Cash Transactions (" & ctCash & ")", Microsoft.VisualBasic.Format(cash, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Credit Transactions (" & ctCred & ")", Microsoft.VisualBasic.Format(credit, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Check Transactions (" & ctCheck & ")", Microsoft.VisualBasic.Format([check], "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Giftcard Transactions (" & ctGiftCard & ")", Microsoft.VisualBasic.Format(giftcard, "c")) & vbCrLf & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Cash Tips", Microsoft.VisualBasic.Format(tipsCash, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Credit Tips", Microsoft.VisualBasic.Format(tipsCredit, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Check Tips", Microsoft.VisualBasic.Format(tipsCheck, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Giftcard Tips", Microsoft.VisualBasic.Format(tipsGiftcard, "c")) & vbCrLf & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Expected Cash", Microsoft.VisualBasic.Format(expectedCash, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Expected Credit", Microsoft.VisualBasic.Format(expectedCredit, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Expected Check", Microsoft.VisualBasic.Format(expectedCheck, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Expected Giftcard", Microsoft.VisualBasic.Format(expectedGiftcard, "c")) & vbCrLf & vbCrLf

        Dim voids As Integer
        Dim voidTotal As Decimal

        ' A void is a row in this till whose invoice belongs to an order with status 'V' and
        ' eod_status 'O', and which has at least one negative paid column. The total adds all four
        ' paid columns, so it is usually negative.
        mSQL = "SELECT COUNT(*), SUM(cash_paid + credit_paid + check_paid + giftcard_paid) FROM tills_register_trans " & _
            "WHERE till_id = " & tillID & " AND invoice_id IN (SELECT invoice_id FROM orders WHERE status = 'V' AND eod_status = 'O') AND " & _
            "(cash_paid < 0 OR credit_paid < 0 OR check_paid < 0 OR giftcard_paid < 0)"
        voids = mQuery.SelectInteger(mSQL, 0)
        voidTotal = mQuery.SelectDecimal(mSQL, 1)

        receipt = receipt & esc.Value & "|N" & mOrder.MakePrintString(42, "Voids (" & voids & ")", Microsoft.VisualBasic.Format(voidTotal, "c")) & vbCrLf & vbCrLf

        'enter fee groups section
        If fee_group <> 0 Then
            ' This section runs only when a fee group was passed. It prints an amount due per fee
            ' category and logs each one to fee_groups_data.
            Dim feeGroupName As String
            ' The total due starts from the drawer's expected cash, and each category's share is
            ' added to it in the second loop.
            Dim totalDue As Decimal = expectedCash

            mSQL = "SELECT group_name FROM fee_groups WHERE group_id = " & fee_group
            feeGroupName = mQuery.SelectString(mSQL, 0)

            receipt = receipt & esc.Value & "|cA" & esc.Value & "|bCFee Group" & vbCrLf & esc.Value & "|cA" & _
                esc.Value & "|bC" & feeGroupName & vbCrLf & esc.Value & "|N"

            Dim takeoutFees As Decimal 'total takeout to be divided into categories and added to totalDue and fee groups
            Dim deliveryFees As Decimal 'total delivery to be divided into categories and added to totalDue and fee groups

            Dim tips As Decimal 'total amount tips non gratuity
            Dim creditTips As Decimal 'total credit amount of tips non gratuity
            Dim checkTips As Decimal 'and so on...
            Dim giftcardTips As Decimal
            Dim gratCash As Decimal
            Dim gratCredit As Decimal
            Dim gratCheck As Decimal
            Dim gratGiftcard As Decimal

            ' Adds up completed 'Takeout Fee' items on orders whose invoices appear in this till.
            ' The delivery query below does the same for 'Delivery Fee'.
            mSQL = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Takeout Fee' AND status = 'C' AND " & _
                "id IN (SELECT order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_register_trans " & _
                "WHERE till_id = " & tillID & "))"
            takeoutFees = mQuery.SelectDecimal(mSQL, 0)

            mSQL = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Delivery Fee' AND status = 'C' AND " & _
                "id IN (SELECT order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_register_trans " & _
                "WHERE till_id = " & tillID & "))"
            deliveryFees = mQuery.SelectDecimal(mSQL, 0)

            mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_register_trans " & _
                "WHERE till_id = " & tillID & " AND invoice_id <> 1"
            ' These four are the same non-gratuity sums already added into tipsCash and the
            ' others. They are kept separately here because the shortfall pass below changes them.
            tips = mQuery.SelectDecimal(mSQL, 0)
            creditTips = mQuery.SelectDecimal(mSQL, 1)
            checkTips = mQuery.SelectDecimal(mSQL, 2)
            giftcardTips = mQuery.SelectDecimal(mSQL, 3)

            mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_register_trans " & _
                "WHERE till_id = " & tillID & " AND invoice_id = 1"
            ' Gratuity sums, kept apart so each can have its own split percentage.
            gratCash = mQuery.SelectDecimal(mSQL, 0)
            gratCredit = mQuery.SelectDecimal(mSQL, 1)
            gratCheck = mQuery.SelectDecimal(mSQL, 2)
            gratGiftcard = mQuery.SelectDecimal(mSQL, 3)

            mSQL = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"

            ' First pass over the categories. The revenue share of every category is taken from
            ' creditTips, so the result may go negative. Example: totalSales 1000 with revenue
            ' splits of 10% and 5% takes 150 from creditTips.
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()

                While mReader.Read()

                    ' GetValue returns an Object, which is converted to Integer on assignment.
                    Dim catId As Integer = mReader.GetValue(0)
                    Dim catName As String = mReader.GetString(1)

                    Dim catSalesDue As Decimal = 0
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND group_id = " & fee_group & _
                        " AND group_cat = " & catId
                    ' The percentage is stored as a whole number, so 10 means one tenth of
                    ' totalSales.
                    catSalesDue = catSalesDue + ((mQuery.SelectDecimal(mSQL, 0) / 100) * totalSales)

                    'deduct totalFees from top of tips caused by people not entering cash gratuity
                    'percentages in fee and tip groups will not add up correctly,
                    'but expected total should always be revenue from sales category + deliveryFees + takeoutFees + tips
                    'and that is done here. the loop reduces exactly that

                    creditTips = creditTips - catSalesDue
                End While

                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()

            Catch ee As Exception
                ' If this pass fails partway through, creditTips keeps only the deductions made so
                ' far and the cascade below runs on that value.
                ErrorLog.AppEventLog(ee, mSQL)
                mConn.Dispose()

            End Try

            'once we check for the holding tip vars > 0 by category,
            'they need to be reset to 0 before the next loop starts or things get weird

            If creditTips < 0 Then
                ' Any shortfall passes along the chain credit tips, credit gratuity, cash tips,
                ' cash gratuity, giftcard tips, giftcard gratuity, and each bucket is zeroed once
                ' it hands the shortfall on. Example: creditTips -110, gratCredit 30, tips 50,
                ' gratCash 20, giftcardTips 5 and gratGiftcard 8 end as 0, 0, 0, 0, 0 and 3.
                gratCredit = gratCredit + creditTips
                creditTips = 0
            End If
            If gratCredit < 0 Then
                tips = tips + gratCredit
                gratCredit = 0
            End If
            If tips < 0 Then
                gratCash = gratCash + tips
                tips = 0
            End If
            If gratCash < 0 Then
                giftcardTips = giftcardTips + gratCash
                gratCash = 0
            End If
            ' Check tips and check gratuity are not part of the chain. gratGiftcard is the last
            ' bucket and can stay negative.
            If giftcardTips < 0 Then
                gratGiftcard = gratGiftcard + giftcardTips
                giftcardTips = 0
            End If

            mSQL = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"

            ' Second pass over the categories, in name order. Each category's amount due is the
            ' sum of its split percentage times each of ten amounts: sales, the two fees, four tip
            ' types and four gratuity types.
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()

                While mReader.Read()

                    Dim catId As Integer = mReader.GetValue(0)
                    Dim catName As String = mReader.GetString(1)

                    Dim catSalesDue As Decimal = 0

                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND group_id = " & fee_group & _
                        " AND group_cat = " & catId
                    ' Sales share. Example: 10 percent of 1000 is 100.
                    catSalesDue = catSalesDue + ((mQuery.SelectDecimal(mSQL, 0) / 100) * totalSales)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'takeout_fee' AND group_id = " & fee_group & _
                        " AND group_cat = " & catId
                    ' Takeout fee share. Example: 50 percent of 20 adds 10, giving 110 so far.
                    catSalesDue = catSalesDue + ((mQuery.SelectDecimal(mSQL, 0) / 100) * takeoutFees)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'delivery_fee' AND group_id = " & fee_group & _
                        " AND group_cat = " & catId
                    catSalesDue = catSalesDue + ((mQuery.SelectDecimal(mSQL, 0) / 100) * deliveryFees)

                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_tip' AND group_id = " & fee_group & _
                        " AND group_cat = " & catId
                    ' The tip and gratuity shares below use the values left after the shortfall
                    ' cascade, not the raw sums.
                    catSalesDue = catSalesDue + ((mQuery.SelectDecimal(mSQL, 0) / 100) * tips)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_tip' AND group_id = " & fee_group & _
                        " AND group_cat = " & catId
                    catSalesDue = catSalesDue + ((mQuery.SelectDecimal(mSQL, 0) / 100) * creditTips)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_tip' AND group_id = " & fee_group & _
                        " AND group_cat = " & catId
                    catSalesDue = catSalesDue + ((mQuery.SelectDecimal(mSQL, 0) / 100) * checkTips)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_tip' AND group_id = " & fee_group & _
                        " AND group_cat = " & catId
                    catSalesDue = catSalesDue + ((mQuery.SelectDecimal(mSQL, 0) / 100) * giftcardTips)

                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_gratuity' AND group_id = " & fee_group & _
                        " AND group_cat = " & catId
                    catSalesDue = catSalesDue + ((mQuery.SelectDecimal(mSQL, 0) / 100) * gratCash)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_gratuity' AND group_id = " & fee_group & _
                        " AND group_cat = " & catId
                    catSalesDue = catSalesDue + ((mQuery.SelectDecimal(mSQL, 0) / 100) * gratCredit)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_gratuity' AND group_id = " & fee_group & _
                        " AND group_cat = " & catId
                    catSalesDue = catSalesDue + ((mQuery.SelectDecimal(mSQL, 0) / 100) * gratCheck)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_gratuity' AND group_id = " & fee_group & _
                        " AND group_cat = " & catId
                    catSalesDue = catSalesDue + ((mQuery.SelectDecimal(mSQL, 0) / 100) * gratGiftcard)


                    ' One line per category with its amount due.
                    receipt = receipt & mOrder.MakePrintString(42, catName, Microsoft.VisualBasic.Format(catSalesDue, "c")) & vbCrLf
                    ' totalDue therefore equals expectedCash plus every category's amount.
                    totalDue = totalDue + catSalesDue

                    'enter data to log for reporting purposes
                    mSQL = "INSERT INTO fee_groups_data (log_id, cat_id, total, date, till_type) VALUES (" & tillID & "," & _
                        catId & "," & catSalesDue & ",'" & Microsoft.VisualBasic.Format(Microsoft.VisualBasic.Now, "yyyyMMddHHmmss") & "','T')"
                    ' The log row is keyed by till id through log_id, with till_type 'T'. It is
                    ' written every time this report is built.
                    mQuery.NonQuery(mSQL)

                End While

                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()

            Catch ee As Exception
                ErrorLog.AppEventLog(ee, mSQL)
                mConn.Dispose()

            End Try

            ' The final amount due, centred under the fee-group lines.
            receipt = receipt & vbCrLf & esc.Value & "|cATotal Cash Due: " & Microsoft.VisualBasic.Format(totalDue, "c") & vbCrLf

        End If


        ' The timestamp uses the general date format, so its layout follows the machine's regional
        ' settings.
        receipt = receipt & vbCrLf & esc.Value & "|cA" & windowsDate & vbCrLf & vbCrLf
        receipt = receipt & "EMP SIGN: _______________________________" & vbCrLf & vbCrLf
        receipt = receipt & "MGR SIGN: _______________________________" & vbCrLf & vbCrLf
        ' The till_total_line setting set to Y adds one more blank line to fill in.
        If mQuery.GetSetting("till_total_line") = "Y" Then
            receipt = receipt & "Total Attached: __________________" & vbCrLf & vbCrLf
        End If

        ' Closing printer control sequence appended after the last line.
        receipt = receipt & esc.Value & "|fP"

        Return receipt
    End Function

    ''' <summary>
    ''' Builds the same drawer figures as CloseTillReport and marks them as an unofficial copy. It
    ''' has no voids, fee-group section or signature lines and writes nothing, so it can be printed
    ''' any number of times.
    ''' </summary>
    Public Function CloseTillReportUn(ByVal terminal As String, ByVal registerID As Integer, ByVal employeeID As Integer, ByVal chars As Integer, ByVal tillID As Integer)

        Dim cash As Decimal
        Dim credit As Decimal
        Dim [check] As Decimal
        Dim giftcard As Decimal
        Dim tipsCash As Decimal
        Dim tipsCredit As Decimal
        Dim tipsCheck As Decimal
        Dim tipsGiftcard As Decimal

        Dim ctCash As Integer

        Dim esc As New FixedLengthString(1)
        Dim windowsDate As String = Microsoft.VisualBasic.Format(Microsoft.VisualBasic.Now, "g")

        Dim receipt As String
        esc.Value = Chr(27)

        mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & employeeID & "'"
        Dim userName As String = mQuery.SelectString(mSQL, 0)

        mSQL = "SELECT SUM(cash_paid) AS cash_paid, SUM(credit_paid) AS credit_paid, SUM(check_paid) AS check_paid, " & _
                "SUM(giftcard_paid) AS giftcard_paid, SUM(cash_tips) AS cash_tips, SUM(credit_tips) AS credit_tips, " & _
                "SUM(check_tips) AS check_tips, SUM(giftcard_tips) AS giftcard_tips FROM tills_register_trans WHERE " & _
                "till_id = '" & tillID & "'"

        cash = mQuery.SelectDecimal(mSQL, 0)
        credit = mQuery.SelectDecimal(mSQL, 1)
        [check] = mQuery.SelectDecimal(mSQL, 2)
        giftcard = mQuery.SelectDecimal(mSQL, 3)

        mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_register_trans WHERE till_id = " & _
            tillID & " AND invoice_id = 1"
        ' Same gratuity split as CloseTillReport. The paid totals lose the gratuity, and the tip
        ' totals then gain the other tips.
        tipsCash = mQuery.SelectDecimal(mSQL, 0)
        tipsCredit = mQuery.SelectDecimal(mSQL, 1)
        tipsCheck = mQuery.SelectDecimal(mSQL, 2)
        tipsGiftcard = mQuery.SelectDecimal(mSQL, 3)

        'readd non gratuity tips to totals for correct till subtotals.
        cash = cash - tipsCash
        credit = credit - tipsCredit
        [check] = [check] - tipsCheck
        giftcard = giftcard - tipsGiftcard

        'remove tips for pulling from total
        mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_register_trans WHERE till_id = " & _
            tillID & " AND invoice_id <> 1"
        tipsCash += mQuery.SelectDecimal(mSQL, 0)
        tipsCredit += mQuery.SelectDecimal(mSQL, 1)
        tipsCheck += mQuery.SelectDecimal(mSQL, 2)
        tipsGiftcard += mQuery.SelectDecimal(mSQL, 3)

        'get total transactions
        mSQL = "SELECT COUNT(*) AS count FROM tills_register_trans WHERE till_id = '" & tillID & _
            "' AND invoice_id <> 0 AND cash_paid > 0"
        ctCash = mQuery.SelectInteger(mSQL, 0)

        'credit additional transactions are any more than one credit transaction per order
        Dim ctCred As Integer
        mSQL = "SELECT invoice_id FROM tills_register_trans WHERE till_id = '" & _
            tillID & "' AND invoice_id <> 0 AND credit_paid > 0"

        ' Counts credit charges per invoice through orders_credit, the same way CloseTillReport
        ' does.
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()

            While mReader.Read()
                mSQL = "SELECT COUNT(*) AS trans FROM orders_credit WHERE giftcard = 'N' AND invoice_id = " & _
                    mReader.GetString(0)
                ctCred += mQuery.SelectInteger(mSQL, 0)
            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

        Catch e As Exception
            ErrorLog.AppEventLog(e, mSQL)
            mConn.Dispose()
        End Try

        Dim ctCheck As Integer
        mSQL = "SELECT COUNT(*) AS count FROM tills_register_trans WHERE till_id = '" & _
            tillID & "' AND invoice_id <> 0 AND check_paid > 0"
        ctCheck = mQuery.SelectInteger(mSQL, 0)

        Dim ctGiftCard As Integer
        mSQL = "SELECT COUNT(*) AS count FROM tills_register_trans WHERE till_id = '" & _
            tillID & "' AND invoice_id <> 0 AND giftcard_paid > 0"
        ctGiftCard = mQuery.SelectInteger(mSQL, 0)

        Dim startingFunds As Decimal
        mSQL = "SELECT starting_funds FROM tills_register WHERE till_id = '" & _
            tillID & "'"
        startingFunds = mQuery.SelectDecimal(mSQL, 0)

        Dim expectedCash As Decimal
        ' The same tips_paycheck rule as the official report, so both copies show the same
        ' expected amounts.
        If mQuery.GetSetting("tips_paycheck") = "N" Then
            expectedCash = cash - tipsCredit - tipsCheck - tipsGiftcard + startingFunds
        Else
            expectedCash = cash + startingFunds
        End If

        Dim expectedCredit As Decimal = credit + tipsCredit
        Dim expectedCheck As Decimal = [check] + tipsCheck
        Dim expectedGiftcard As Decimal = giftcard + tipsGiftcard

        ' The header adds the unofficial line and prints "Register" where the official report
        ' prints "Drawer #".
        receipt = esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & "|3CTill Report" & vbCrLf & esc.Value & _
            "|3C*** UNOFFICIAL COPY ***" & vbCrLf & "Terminal " & terminal & vbCrLf & _
            "Register " & registerID & vbCrLf & "Till Reference # " & tillID & vbCrLf & vbCrLf

        receipt = receipt & esc.Value & "|N" & mOrder.MakePrintString(42, "Starting Funds", Microsoft.VisualBasic.Format(startingFunds, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Cash Transactions (" & ctCash & ")", Microsoft.VisualBasic.Format(cash, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Credit Transactions (" & ctCred & ")", Microsoft.VisualBasic.Format(credit, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Check Transactions (" & ctCheck & ")", Microsoft.VisualBasic.Format([check], "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Giftcard Transactions (" & ctGiftCard & ")", Microsoft.VisualBasic.Format(giftcard, "c")) & vbCrLf & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Cash Tips", Microsoft.VisualBasic.Format(tipsCash, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Credit Tips", Microsoft.VisualBasic.Format(tipsCredit, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Check Tips", Microsoft.VisualBasic.Format(tipsCheck, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Giftcard Tips", Microsoft.VisualBasic.Format(tipsGiftcard, "c")) & vbCrLf & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Expected Cash", Microsoft.VisualBasic.Format(expectedCash, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Expected Credit", Microsoft.VisualBasic.Format(expectedCredit, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Expected Check", Microsoft.VisualBasic.Format(expectedCheck, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Expected Giftcard", Microsoft.VisualBasic.Format(expectedGiftcard, "c")) & vbCrLf & vbCrLf

        ' The report ends after the date with the closing control sequence.
        receipt = receipt & vbCrLf & esc.Value & "|cA" & windowsDate & vbCrLf & vbCrLf
        receipt = receipt & esc.Value & "|fP"

        Return receipt
    End Function

    ''' <summary>
    ''' Builds a funds-transfer receipt from the amounts the caller passes. The only database reads
    ''' are for the two employee names and, when a till id is given, its register number.
    ''' </summary>
    Public Function TransferReport(ByVal terminal As String, ByVal transferType As String, ByVal transferFrom As Integer, ByVal transferTo As Integer, _
                ByVal cash As Decimal, ByVal credit As Decimal, ByVal [check] As Decimal, ByVal giftcard As Decimal, ByVal tillID As Integer)

        Dim esc As New FixedLengthString(1)
        Dim windowsDate As String = Microsoft.VisualBasic.Format(Microsoft.VisualBasic.Now, "g")
        Dim receipt As String
        esc.Value = Chr(27)

        ' The two name queries differ only in the employee id. A decryption that returns nothing
        ' leaves that name empty on the receipt.
        mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & transferFrom & "'"
        Dim userFrom As String = mQuery.SelectString(mSQL, 0)

        mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & transferTo & "'"
        Dim userTo As String = mQuery.SelectString(mSQL, 0)

        ' A non-zero tillID means the money went to a register till, and its register_id is shown
        ' after the receiving name.
        If tillID <> 0 Then
            Dim tillNum As Integer

            mSQL = "SELECT register_id FROM tills_register WHERE till_id = " & tillID
            tillNum = mQuery.SelectInteger(mSQL, 0)

            userTo &= " (Till #" & tillNum & ")"
        Else
            ' With tillID 0 the money went to the employee's own holdings, as in the
            ' tills_employees rows.
            userTo &= " (Personal Bank)"
        End If


        ' The header carries the terminal only. The transfer type argument is not printed.
        receipt = esc.Value & "|cA" & esc.Value & "|bCFunds Transfer" & vbCrLf & _
            "Terminal " & terminal & vbCrLf & vbCrLf

        receipt = receipt & esc.Value & "|N" & mOrder.MakePrintString(42, "From", userFrom) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "To", userTo) & vbCrLf & vbCrLf

        receipt = receipt & mOrder.MakePrintString(42, "Cash", Microsoft.VisualBasic.Format(cash, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Credit", Microsoft.VisualBasic.Format(credit, "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Check", Microsoft.VisualBasic.Format([check], "c")) & vbCrLf
        receipt = receipt & mOrder.MakePrintString(42, "Giftcard", Microsoft.VisualBasic.Format(giftcard, "c")) & vbCrLf & vbCrLf

        ' The date and the closing control sequence share the receipt's last line.
        receipt = receipt & esc.Value & "|cA" & windowsDate & esc.Value & "|fP"

        Return receipt
    End Function

End Class
