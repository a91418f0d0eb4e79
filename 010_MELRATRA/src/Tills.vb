' Records till and employee-bank payment and tip rows in SQL Server, moves open balances between
' registers and employees, opens and closes tills, and builds receipt-printer text for close-out
' and funds-transfer slips. Every database call goes through the shared mQuery helper, except
' row-by-row reads, which open a fresh SqlConnection and reader stored in the mConn, mCommand and
' mReader fields. A till is opened with OpenTill, which returns its id. Payments and tips are then
' written against that id, and CloseTill and the report functions later sum those rows by the same
' id. Open rows carry status 'O'. Transfers mark the source rows 'T', and a closed till is marked
' 'L'.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility

Public Class Tills
    ''' <summary>
    ''' Scratch SQL text shared by every method and overwritten on each step, even inside reader
    ''' loops once the outer query has already run. Error handlers log it, so a logged statement is
    ''' the last one built, which may be an inner query rather than the loop's own query.
    ''' </summary>
    Dim mSQL As String
    ''' <summary>
    ''' Helper that runs statements and single-value selects, and reads POS settings, for every
    ''' method here. It is built in the constructor from the same connection string.
    ''' </summary>
    Dim mQuery As MELRATRA.Query

    Private mConnString As String
    ''' <summary>
    ''' The constructor replaces this instance once mConnString is known. Each reader-based method
    ''' also assigns a new SqlConnection here before opening it.
    ''' </summary>
    Dim mConn As New SqlConnection(mConnString)
    Dim mCommand As SqlCommand
    ''' <summary>
    ''' Only one reader is held at a time. Each method that loops over rows closes it before it
    ''' opens the next query on this field.
    ''' </summary>
    Dim mReader As SqlDataReader
    Dim mError As String

    Dim mOrder As New MELRATRA.Orders(mConnString)

    ''' <summary>
    ''' The connection string must be set here before any other method runs, since both mConn and
    ''' mQuery are built from it.
    ''' </summary>
    Public Sub New(ByVal myConnString As String)
        mConnString = myConnString
        mConn = New SqlConnection(mConnString)
        mQuery = New MELRATRA.Query(mConnString)
    End Sub

    ''' <summary>
    ''' Writes one sale payment against an open till, one amount per tender type. Later sums in
    ''' CloseTill and the reports read these columns by till_id, so tillID must be the id returned
    ''' by OpenTill or CheckTillOpen.
    ''' </summary>
    Public Sub AddTill(ByVal tillID As Integer, ByVal terminal As String, ByVal employeeID As Integer, ByVal cash As Decimal, ByVal credit As Decimal, _
                       ByVal check As Decimal, ByVal giftcard As Decimal, ByVal giftcert As Decimal, ByVal ebt As Decimal, ByVal invoiceID As Integer, _
                       ByVal orderID As Integer, ByVal ticket As Integer)
        ' The 14-digit year-month-day-hour-minute-second text sorts the same way as time does. The
        ' reports later split it back apart by character position.
        Dim tDate As String = Format(Now, "yyyyMMddHHmmss")
        ' Each value is quoted as text and left to SQL Server to convert. Only the terminal can
        ' contain free text, so its single quotes are doubled to keep the literal intact.
        ' trans_datetime comes from the server clock, separate from the client-side trans_date.
        mSQL = "INSERT INTO tills_register_trans (till_id, terminal, employee_id, cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid," & _
               " ebt_paid, invoice_id, trans_date, order_id, ticket, trans_datetime) VALUES ('" & tillID & "','" & Replace(terminal, "'", "''") & "','" & employeeID & "','" & _
                cash & "','" & credit & "','" & check & "','" & _
               giftcard & "','" & giftcert & "','" & ebt & "','" & invoiceID & "','" & tDate & "','" & orderID & "','" & ticket & "', current_timestamp)"
        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Writes a tip-only row to a till. The row's invoice_id column carries the gratuity flag
    ''' rather than an invoice, which is how the close-out reports tell tips from gratuities.
    ''' </summary>
    Public Sub AddTipsTill(ByVal tillID As Integer, ByVal employeeID As Integer, ByVal terminal As String, ByVal cash_tips As Decimal, ByVal credit_tips As Decimal, _
                       ByVal check_tips As Decimal, ByVal giftcard_tips As Decimal, Optional ByVal gratuity As Boolean = False, Optional ByVal feeGroup As Integer = 0)
        Dim gratNum As Integer
        ' The Boolean flag is turned into 1 or 0 so it can be stored in the invoice_id column
        ' below.
        If gratuity = True Then
            gratNum = 1
        Else
            gratNum = 0
        End If

        Dim tDate As String = Format(Now, "yyyyMMddHHmmss")
        ' gratNum sits in the invoice_id position. CloseTillReport sums rows with invoice_id = 1
        ' as gratuity and all others as tips. Its per-tender transaction counts require invoice_id
        ' <> 0, so plain tip rows (0) are left out of those counts.
        mSQL = "INSERT INTO tills_register_trans (till_id, terminal,  employee_id, cash_tips, credit_tips, check_tips, giftcard_tips," & _
               " trans_date, invoice_id, fee_group, trans_datetime) VALUES ('" & tillID & "','" & Replace(terminal, "'", "''") & "','" & employeeID & "','" & _
                cash_tips & "','" & credit_tips & "','" & check_tips & "','" & _
               giftcard_tips & "','" & tDate & "','" & gratNum & "','" & feeGroup & "', CURRENT_TIMESTAMP)"
        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Same payment record as AddTill, but written to tills_employees, a bank kept per employee
    ''' with no till_id. These rows are selected later by employee_id and status.
    ''' </summary>
    Public Sub AddEmployeeTill(ByVal terminal As String, ByVal employeeID As Integer, ByVal cash As Decimal, ByVal credit As Decimal, _
                       ByVal check As Decimal, ByVal giftcard As Decimal, ByVal giftcert As Decimal, ByVal ebt As Decimal, ByVal invoiceID As Integer, ByVal orderID As Integer, ByVal ticket As Integer)
        Dim tDate As String = Format(Now, "yyyyMMddHHmmss")
        mSQL = "INSERT INTO tills_employees (terminal, employee_id, cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, trans_date, invoice_id, order_id, ticket, trans_datetime) VALUES ('" & _
               Replace(terminal, "'", "''") & "','" & employeeID & "','" & cash & "','" & credit & "','" & check & "','" & _
               giftcard & "','" & giftcert & "','" & ebt & "','" & tDate & "','" & invoiceID & "','" & orderID & "','" & ticket & "', CURRENT_TIMESTAMP)"
        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Writes a tip row to an employee bank instead of a till. The gratuity convention is the same
    ''' as AddTipsTill: invoice_id 1 marks gratuity and 0 marks a plain tip.
    ''' </summary>
    Sub AddTipsUntilled(ByVal employeeID As Integer, ByVal terminal As String, ByVal cash_tips As Decimal, ByVal credit_tips As Decimal, _
                       ByVal check_tips As Decimal, ByVal giftcard_tips As Decimal, Optional ByVal invoice_id As Integer = 0, Optional ByVal gratuity As Boolean = False, Optional ByVal feeGroup As Integer = 0)
        ' The incoming invoice_id value is replaced here, so only the gratuity flag decides what
        ' is stored. For example, a call with invoice_id 57 and gratuity False stores 0.
        If gratuity = True Then invoice_id = 1 Else invoice_id = 0

        Dim tDate As String = Format(Now, "yyyyMMddHHmmss")
        mSQL = "INSERT INTO tills_employees (employee_id, terminal, cash_tips, credit_tips, check_tips, giftcard_tips," & _
               " trans_date, invoice_id, fee_group, trans_datetime) VALUES ('" & employeeID & "','" & Replace(terminal, "'", "''") & "','" & _
                cash_tips & "','" & credit_tips & "','" & check_tips & "','" & _
               giftcard_tips & "','" & tDate & "','" & invoice_id & "','" & feeGroup & "', CURRENT_TIMESTAMP)"
        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Moves an open till to another terminal and drawer number by rewriting its tills_register
    ''' row. Only rows still in status 'O' match, so closed or transferred tills keep their old
    ''' location.
    ''' </summary>
    Public Sub ChangeRegister(ByVal fromTerminal As String, ByVal fromRegisterID As Integer, ByVal toTerminal As String, ByVal toRegisterID As Integer)
        mSQL = "UPDATE tills_register SET terminal = '" & Replace(toTerminal, "'", "''") & "', register_id = '" & toRegisterID & "' WHERE terminal = '" & Replace(fromTerminal, "'", "''") & "' " & _
               " AND register_id = '" & fromRegisterID & "' AND status = 'O'"
        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Hands an open register till over to an employee bank. Each open tills_register row for the
    ''' terminal and drawer is copied into tills_employees under toEmployeeID, and then the source
    ''' rows are marked 'T' so they stop matching open-till queries.
    ''' </summary>
    Public Sub ChangeRegisterToEmployee(ByVal fromTerminal As String, ByVal fromRegisterID As Integer, ByVal toEmployeeID As Integer)
        mSQL = "SELECT terminal, employee_id, cash_paid, credit_paid, giftcard_paid, check_paid, tips, trans_date, invoice_id FROM tills_register WHERE terminal = '" & Replace(fromTerminal, "'", "''") & "' AND " & _
               "register_id = '" & fromRegisterID & "' AND status = 'O'"
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            ' Reader ordinals follow the SELECT list: 2 through 8 are cash, credit, giftcard and
            ' check paid, then tips, trans_date and invoice_id. They are inserted in that same
            ' order, so both column lists must change together. Ordinals 0 and 1 are read but not
            ' inserted; the terminal comes from the parameter instead.
            Do While mReader.Read
                mSQL = "INSERT INTO tills_employees (terminal, employee_id, cash_paid, credit_paid, giftcard_paid, check_paid, tips, trans_date, invoice_id, trans_datetime) VALUES ('" & Replace(fromTerminal, "'", "''") & "','" & _
                       toEmployeeID & "','" & mReader.GetDecimal(2) & "','" & mReader.GetDecimal(3) & "','" & mReader.GetDecimal(4) & "','" & _
                       mReader.GetDecimal(5) & "','" & mReader.GetDecimal(6) & "','" & mReader.GetDecimal(7) & "','" & mReader.GetDecimal(8) & "', CURRENT_TIMESTAMP)"
                Call mQuery.NonQuery(mSQL)
            Loop
            ' The reader and connection are closed before the status update. The update only runs
            ' after every row has been copied.
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
            ' The same WHERE clause as the SELECT is reused, so exactly the rows just copied move
            ' from 'O' to 'T'.
            mSQL = "UPDATE tills_register SET status = 'T' WHERE terminal = '" & Replace(fromTerminal, "'", "''") & "' AND register_id = '" & fromRegisterID & "' AND status = 'O'"
            mQuery.NonQuery(mSQL)
        Catch ex As SqlException
            mConn.Dispose()
            Call AppEventLog(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Reverse of ChangeRegisterToEmployee: the employee's open bank rows are copied into the open
    ''' till on the given terminal and drawer, then marked 'T'.
    ''' </summary>
    Public Sub ChangeEmployeeToRegister(ByVal fromEmployeeID As Integer, ByVal toTerminal As String, ByVal toRegisterID As Integer)
        ' The lookup follows the terminal's till_terminal alias. When no till is open there,
        ' CheckTillOpen returns 0, and the copied rows are inserted with till_id 0.
        Dim toTillID As Integer = CheckTillOpen(toRegisterID, toTerminal)
        mSQL = "SELECT cash_paid, credit_paid, check_paid, giftcard_paid, tips, trans_date, invoice_id FROM tills_employees WHERE employee_id = '" & fromEmployeeID & "' AND " & _
               "status = 'O'"
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            Do While mReader.Read
                ' Ordinals 0 to 4 are read as decimals. trans_date and invoice_id go through
                ' GetValue, so their stored types are passed through as text. fromEmployeeID is
                ' kept as the employee on each copied till row.
                mSQL = "INSERT INTO tills_register_trans (till_id, terminal, register_id, employee_id, cash_paid, credit_paid, check_paid, giftcard_paid, tips, trans_date, invoice_id, trans_datetime) VALUES ('" & toTillID & "','" & Replace(toTerminal, "'", "''") & "','" & _
                       toRegisterID & "','" & fromEmployeeID & "','" & mReader.GetDecimal(0) & "','" & mReader.GetDecimal(1) & "','" & mReader.GetDecimal(2) & "','" & _
                       mReader.GetDecimal(3) & "','" & mReader.GetDecimal(4) & "','" & mReader.GetValue(5) & "','" & mReader.GetValue(6) & "', CURRENT_TIMESTAMP)"
                Call mQuery.NonQuery(mSQL)
            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
            ' The update matches by employee and status 'O' alone, so it also closes any open bank
            ' rows for that employee written after the SELECT ran.
            mSQL = "UPDATE tills_employees SET status = 'T' WHERE employee_id = '" & fromEmployeeID & "' AND status = 'O'"
            mQuery.NonQuery(mSQL)
        Catch ex As SqlException
            mConn.Dispose()
            Call AppEventLog(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Hands an employee's open bank to another employee in place. Only employee_id changes, and
    ''' rows keep their status and amounts.
    ''' </summary>
    Public Sub ChangeEmployeeToEmployee(ByVal fromEmployeeID As Integer, ByVal toEmployeeID As Integer)
        mSQL = "UPDATE tills_employees SET employee_id = '" & toEmployeeID & "' WHERE employee_id = '" & fromEmployeeID & "' AND status = 'O'"
        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Returns the id of the open till for a drawer, or 0 when none is open. The function has no
    ''' declared type, so callers receive an Object.
    ''' </summary>
    Public Function CheckTillOpen(ByVal registerID As Integer, ByVal terminal As String)
        mSQL = "SELECT till_terminal FROM settings_terminals WHERE terminal = '" & Replace(terminal, "'", "''") & "'"
        Dim tillTerminal As String = mQuery.SelectString(mSQL, 0)
        ' settings_terminals can point a terminal at another terminal that holds the till. When
        ' till_terminal is non-empty, that terminal is searched instead. For example, terminal B
        ' mapped to A finds A's open till.
        If tillTerminal <> "" Then terminal = tillTerminal
        mSQL = "SELECT till_id FROM tills_register WHERE terminal = '" & Replace(terminal, "'", "''") & "' AND register_id = '" & registerID & "' and STATUS = 'O'"
        ' Comparing an Integer with Nothing compares it with 0. So a till id of 0 falls through to
        ' the final Return 0, and any other id runs the query a second time to return it.
        If mQuery.SelectInteger(mSQL, 0) <> Nothing Then
            Return mQuery.SelectInteger(mSQL, 0)
        End If
        Return 0
    End Function

    ''' <summary>
    ''' True only when the helper's result equals employeeID, meaning an active ('Y') link between
    ''' this employee and this till exists in tills_register_users.
    ''' </summary>
    Public Function CheckTillUser(ByVal tillID As Integer, ByVal employeeID As Integer) As Boolean
        mSQL = "SELECT user_id FROM tills_register_users WHERE till_id = '" & tillID & "' AND user_id = '" & employeeID & "' AND active = 'Y'"
        If mQuery.SelectInteger(mSQL, 0) = employeeID Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Finds which open till an employee should post to on a terminal. It follows the same
    ''' till_terminal alias as CheckTillOpen and returns the helper's first-column integer, untyped.
    ''' </summary>
    Public Function GetTillUser(ByVal employeeID As Integer, ByVal terminal As String)
        mSQL = "SELECT till_terminal FROM settings_terminals WHERE terminal = '" & Replace(terminal, "'", "''") & "'"
        Dim tillTerminal As String = mQuery.SelectString(mSQL, 0)
        If tillTerminal <> "" Then terminal = tillTerminal
        ' With the group_till setting at "Y", any open till on the terminal is shared by everyone,
        ' so employeeID is not used in the query.
        If mQuery.GetSetting("group_till", "settings_pos", False, "") = "Y" Then
            mSQL = "SELECT till_id FROM tills_register WHERE status = 'O' AND terminal = '" & Replace(terminal, "'", "''") & "'"
            Return mQuery.SelectInteger(mSQL, 0)
        Else
            ' Otherwise the employee must be an active user of an open till on that terminal. The
            ' subquery limits the candidate tills to open ones on the resolved terminal.
            mSQL = "SELECT till_id FROM tills_register_users WHERE user_id = '" & employeeID & "' AND active = 'Y' AND till_id IN (SELECT till_id FROM tills_register WHERE status = 'O' AND terminal = '" & Replace(terminal, "'", "''") & "')"
            Return mQuery.SelectInteger(mSQL, 0)
        End If
    End Function

    ''' <summary>
    ''' Creates a till row for a drawer with its starting cash and returns the new till id, untyped.
    ''' The terminal is resolved through the till_terminal alias first, so the till is stored under
    ''' the terminal that holds it.
    ''' </summary>
    Public Function OpenTill(ByVal terminal As String, ByVal registerID As Integer, ByVal employeeID As Integer, ByVal startingFunds As Decimal)
        mSQL = "SELECT till_terminal FROM settings_terminals WHERE terminal = '" & Replace(terminal, "'", "''") & "'"
        Dim tillTerminal As String = mQuery.SelectString(mSQL, 0)
        If tillTerminal <> "" Then terminal = tillTerminal

        Dim tDate As String = Format(Now, "yyyyMMddHHmmss")
        ' Status is not set here, so the row takes the column's database default. CheckTillOpen
        ' and GetTillUser only find it if that default is 'O'.
        mSQL = "INSERT INTO tills_register (terminal, register_id, employee_id, open_date, starting_funds) VALUES ('" & Replace(terminal, "'", "''") & "','" & registerID & "','" & employeeID & "','" & tDate & "','" & startingFunds & "')"
        mQuery.NonQuery(mSQL)
        ' The new id is taken as the highest till_id for this terminal and drawer, which is the
        ' row just inserted when ids grow with each insert.
        mSQL = "SELECT MAX(till_id) AS tillID FROM tills_register WHERE terminal = '" & Replace(terminal, "'", "''") & "' AND register_id = '" & registerID & "'"
        Return mQuery.SelectInteger(mSQL, 0)
    End Function

    ''' <summary>
    ''' Closes a till and writes one summary row to tills_register_log. The order matters only for
    ''' the log: the status and close date change first, and the sums are then read from the till's
    ''' transaction rows.
    ''' </summary>
    Public Sub CloseTill(ByVal tillID As Integer)
        Dim cash As Decimal

        Dim credit As Decimal
        Dim check As Decimal
        Dim giftcard As Decimal

        Dim employeeID As Integer

        Dim tDate As String = Format(Now, "yyyyMMddHHmmss")
        ' 'L' takes the till out of every status = 'O' lookup, so CheckTillOpen and GetTillUser no
        ' longer return it.
        mSQL = "UPDATE tills_register SET status = 'L', close_date = '" & tDate & "' WHERE till_id = '" & tillID & "'"
        mQuery.NonQuery(mSQL)

        ' Non-cash tips are taken out of cash and added to their own tender. Example: rows summing
        ' to cash_paid 100, credit_paid 50 and credit_tips 10 give cash 90 and credit 60.
        mSQL = "SELECT SUM(cash_paid - credit_tips - check_tips - giftcard_tips), SUM(credit_paid + credit_tips), SUM(check_paid + check_tips), SUM(giftcard_paid + giftcard_tips) FROM tills_register_trans WHERE till_id = " & tillID
        cash = mQuery.SelectDecimal(mSQL, 0)
        credit = mQuery.SelectDecimal(mSQL, 1)
        check = mQuery.SelectDecimal(mSQL, 2)
        giftcard = mQuery.SelectDecimal(mSQL, 3)

        ' The employee stored on the till row when it was opened is the one recorded in the log.
        mSQL = "SELECT employee_id FROM tills_register WHERE till_id = " & tillID
        employeeID = mQuery.SelectInteger(mSQL, 0)

        ' The read and actual columns get the same computed figures. The values are not quoted, so
        ' the date goes in as a 14-digit number and the decimals as numeric literals.
        mSQL = "INSERT INTO tills_register_log (till_id, employee_id, date, cash_read, credit_read, check_read, giftcard_read, cash_act, credit_act, check_act, giftcard_act) VALUES (" & tillID & "," & employeeID & "," & _
                Format(Now, "yyyyMMddHHmmss") & "," & cash & "," & credit & "," & check & "," & giftcard & "," & cash & "," & credit & "," & check & "," & giftcard & ")"
        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Builds the close-out slip for a till as a single string of receipt text with embedded
    ''' printer control codes; nothing is printed or written except fee-group rows. The figures come
    ''' from summing tills_register_trans by tillID. When fee_group is non-zero, the report also
    ''' splits revenue, fees, tips and gratuities into fee categories and records each share.
    ''' </summary>
    Public Function CloseTillReport(ByVal terminal As String, ByVal registerID As Integer, ByVal employeeID As Integer, ByVal chars As Integer, ByVal tillID As Integer, ByVal fee_group As Integer)
        Dim tDate As String = Format(Now, "g")

        ' A one-character ESC (ASCII 27) prefixes the UnifiedPOS-style printer codes used below:
        ' |cA centers, |bC bolds, |3C enlarges, |N resets to normal, and |fP feeds and cuts the
        ' paper.
        Dim esc As VB6.FixedLengthString
        esc = New VB6.FixedLengthString(1)
        esc.Value = Chr(27)

        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM employees WHERE employee_id = '" & employeeID & "'"
        Dim employeeName As String = mQuery.SelectString(mSQL, 0)

        ' Each SelectDecimal call below runs this query again and takes one column by ordinal, so
        ' six calls mean six executions of the same sum.
        mSQL = "SELECT SUM(cash_paid) AS cash_paid, SUM(credit_paid) AS credit_paid, SUM(check_paid) AS check_paid, SUM(giftcard_paid) AS giftcard_paid, SUM(giftcert_paid) AS giftcert_paid, SUM(ebt_paid) AS ebt_paid FROM tills_register_trans WHERE " & _
               "till_id = '" & tillID & "'"
        Dim cashTotalExp As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim creditTotalExp As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim checkTotalExp As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim giftcardTotalExp As Decimal = mQuery.SelectDecimal(mSQL, 3)
        Dim giftcertTotalExp As Decimal = mQuery.SelectDecimal(mSQL, 4)
        Dim ebtTotalExp As Decimal = mQuery.SelectDecimal(mSQL, 5)

        ' Rows with invoice_id = 1 are the gratuity rows written by AddTipsTill, so these sums are
        ' gratuity per tender.
        mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_register_trans WHERE till_id = " & tillID & " AND invoice_id = 1"
        Dim cashTipsGrat As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim creditTipsGrat As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim checkTipsGrat As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim giftcardTipsGrat As Decimal = mQuery.SelectDecimal(mSQL, 3)

        ' Re-reading the same gratuity query keeps a separate copy in *Grat, because *TipsGrat is
        ' added to below while these stay fixed.
        Dim cashGrat As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim creditGrat As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim checkGrat As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim giftcardGrat As Decimal = mQuery.SelectDecimal(mSQL, 3)

        ' Gratuity is taken out of each tender's paid total, so the transaction lines show sales
        ' without it.
        cashTotalExp = cashTotalExp - cashTipsGrat
        creditTotalExp = creditTotalExp - creditTipsGrat
        checkTotalExp = checkTotalExp - checkTipsGrat
        giftcardTotalExp = giftcardTotalExp - giftcardTipsGrat

        ' After this step *TipsGrat holds tips plus gratuity. Example: cash_paid 200, gratuity
        ' cash_tips 20 and plain cash_tips 5 give cashTotalExp 180 and cashTipsGrat 25. The slip
        ' then prints Cash Tips 25 - 20 = 5 and Cash Gratuity 20.
        mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_register_trans WHERE till_id = " & tillID & " AND invoice_id <> 1"
        cashTipsGrat = cashTipsGrat + mQuery.SelectDecimal(mSQL, 0)
        creditTipsGrat = creditTipsGrat + mQuery.SelectDecimal(mSQL, 1)
        checkTipsGrat = checkTipsGrat + mQuery.SelectDecimal(mSQL, 2)
        giftcardTipsGrat = giftcardTipsGrat + mQuery.SelectDecimal(mSQL, 3)

        ' Revenue is the four adjusted tender totals, leaving out gift certificates and EBT. The
        ' fee-group split applies its revenue percentages to this figure.
        Dim totalRevenue As Decimal = cashTotalExp + creditTotalExp + checkTotalExp + giftcardTotalExp

        ' Counts include only rows tied to an invoice (invoice_id <> 0) with a positive cash
        ' amount. One invoice paid with two cash rows counts twice.
        mSQL = "SELECT COUNT(*) AS count FROM tills_register_trans WHERE till_id = '" & tillID & "' AND invoice_id <> 0 AND cash_paid > 0"
        Dim cashTrans As Integer = mQuery.SelectInteger(mSQL, 0)

        ' The credit count is per card charge rather than per row. For each invoice with credit
        ' paid, its non-giftcard orders_credit rows are counted, so an invoice split across two
        ' cards adds 2.
        mSQL = "SELECT invoice_id FROM tills_register_trans WHERE till_id = '" & tillID & "' AND invoice_id <> 0 AND credit_paid > 0"
        Dim creditTrans As Integer = 0
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            Do While mReader.Read
                ' GetValue(0) is concatenated unquoted, which suits a numeric invoice_id.
                mSQL = "SELECT COUNT(*) FROM orders_credit WHERE giftcard = 'N' AND invoice_id = " & mReader.GetValue(0)
                creditTrans = creditTrans + mQuery.SelectInteger(mSQL, 0)
            Loop
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            Call AppEventLog(ex, mSQL)
            mConn.Dispose()
        End Try

        mSQL = "SELECT COUNT(*) AS count FROM tills_register_trans WHERE till_id = '" & tillID & "' AND invoice_id <> 0 AND check_paid > 0"
        Dim checkTrans As Integer = mQuery.SelectInteger(mSQL, 0)

        mSQL = "SELECT COUNT(*) AS count FROM tills_register_trans WHERE till_id = '" & tillID & "' AND invoice_id <> 0 AND giftcard_paid > 0"
        Dim giftcardTrans As Integer = mQuery.SelectInteger(mSQL, 0)

        mSQL = "SELECT COUNT(*) AS count FROM tills_register_trans WHERE till_id = '" & tillID & "' AND invoice_id <> 0 AND giftcert_paid > 0"
        Dim giftcertTrans As Integer = mQuery.SelectInteger(mSQL, 0)

        mSQL = "SELECT COUNT(*) AS count FROM tills_register_trans WHERE till_id = '" & tillID & "' AND invoice_id <> 0 AND ebt_paid > 0"
        Dim ebtTrans As Integer = mQuery.SelectInteger(mSQL, 0)

        mSQL = "SELECT starting_funds FROM tills_register WHERE till_id = '" & tillID & "'"
        Dim startingFunds As Decimal = mQuery.SelectDecimal(mSQL, 0)

        Dim expectedCash As Decimal
        ' Only the exact value "N" takes non-cash tips and gratuities out of the expected cash.
        ' Example: cashTotalExp 180, creditTipsGrat 15 and startingFunds 100 give 265 with "N",
        ' and 280 for any other value.
        If mQuery.GetSetting("tips_paycheck", "settings_pos", False, "") = "N" Then
            expectedCash = cashTotalExp - creditTipsGrat - checkTipsGrat - giftcardTipsGrat + startingFunds
        Else
            expectedCash = cashTotalExp + startingFunds
        End If

        ' Each non-cash tender expects its adjusted sales plus its tips and gratuity. Gift
        ' certificates and EBT carry no tips, so their expected values are their raw sums.
        Dim expectedCredit As Decimal = creditTotalExp + creditTipsGrat
        Dim expectedCheck As Decimal = checkTotalExp + checkTipsGrat
        Dim expectedGiftcard As Decimal = giftcardTotalExp + giftcardTipsGrat
        Dim expectedGiftcert As Decimal = giftcertTotalExp
        Dim expectedEbt As Decimal = ebtTotalExp


        Dim printReport As String

        ' The header is centered, bold and enlarged. |N at the start of the next line returns to
        ' normal text for the columned lines.
        printReport = esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & "|3CTill Report" & vbCrLf & _
                                         "Terminal " & terminal & vbCrLf & _
                                         "Drawer #" & registerID & vbCrLf & "Till Reference # " & tillID & vbCrLf & vbCrLf

        ' Every row is a label on the left and an amount on the right, padded to the receipt width
        ' by MakePrintString.
        printReport = printReport + esc.Value & "|N" & MakePrintString(42, "Starting Funds", Format(startingFunds, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Cash Transactions (" & cashTrans & ")", Format(cashTotalExp, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Credit Transactions (" & creditTrans & ")", Format(creditTotalExp, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Check Transactions (" & checkTrans & ")", Format(checkTotalExp, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Gift Card Transactions (" & giftcardTrans & ")", Format(giftcardTotalExp, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Gift Certificate Transactions (" & giftcertTrans & ")", Format(giftcertTotalExp, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "EBT Transactions (" & ebtTrans & ")", Format(ebtTotalExp, "c")) & vbCrLf & vbCrLf


        ' Pay-ins and pay-outs are orders with method 'P', split by the sign of grand_total and
        ' tied to this till through the invoice ids in its transaction rows. Pay Outs therefore
        ' prints as a negative sum.
        mSQL = "SELECT SUM(grand_total) FROM orders WHERE method = 'P' AND grand_total > 0 AND invoice_id IN (SELECT invoice_id FROM tills_register_trans WHERE till_id = " & tillID & ")"
        Dim payIn As Decimal = mQuery.SelectDecimal(mSQL, 0)

        ' Mirror of the pay-in query; only rows with a negative grand_total are summed.
        mSQL = "SELECT SUM(grand_total) FROM orders WHERE method = 'P' AND grand_total < 0 AND invoice_id IN (SELECT invoice_id FROM tills_register_trans WHERE till_id = " & tillID & ")"
        Dim payOut As Decimal = mQuery.SelectDecimal(mSQL, 0)


        printReport = printReport + MakePrintString(42, "Pay Ins", Format(payIn, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Pay Outs", Format(payOut, "c")) & vbCrLf & vbCrLf
        ' Each Tips line subtracts the gratuity copy from the combined figure, leaving plain tips
        ' only.
        printReport = printReport + MakePrintString(42, "Cash Tips", Format(cashTipsGrat - cashGrat, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Cash Gratuity", Format(cashGrat, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Credit Tips", Format(creditTipsGrat - creditGrat, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Credit Gratuity", Format(creditGrat, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Check Tips", Format(checkTipsGrat - checkGrat, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Check Gratuity", Format(checkGrat, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Giftcard Tips", Format(giftcardTipsGrat - giftcardGrat, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Giftcard Gratuity", Format(giftcardGrat, "c")) & vbCrLf & vbCrLf
        printReport = printReport + MakePrintString(42, "Expected Cash", Format(expectedCash, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Expected Credit", Format(expectedCredit, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Expected Check", Format(expectedCheck, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Expected Gift Card", Format(expectedGiftcard, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Expected Gift Certificate", Format(expectedGiftcert, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Expected EBT", Format(expectedEbt, "c")) & vbCrLf & vbCrLf

        ' Voids are rows of this till whose order is voided ('V') and still has eod_status 'O',
        ' with a negative amount in one of four tenders. The sum covers all six paid columns of
        ' those rows.
        mSQL = "SELECT COUNT(*), SUM(cash_paid + credit_paid + check_paid + giftcard_paid + giftcert_paid + ebt_paid) FROM tills_register_trans " & _
               "WHERE till_id = " & tillID & " AND invoice_id IN (SELECT invoice_id FROM orders WHERE status = 'V' AND eod_status = 'O') AND " & _
               "(cash_paid < 0 OR credit_paid < 0 OR check_paid < 0 OR giftcard_paid < 0)"

        Dim voidTrans As Integer = mQuery.SelectInteger(mSQL, 0)
        Dim voidAmount As Decimal = mQuery.SelectDecimal(mSQL, 1)
        printReport = printReport + esc.Value & "|N" & MakePrintString(42, "Voids (" & voidTrans & ")", Format(voidAmount, "c")) & vbCrLf & vbCrLf

        ' The fee-group section runs only for a non-zero group. It prints one line per category
        ' and a grand total of cash due.
        If fee_group <> 0 Then
            ' The running total starts from expected cash, and each category's share is added to
            ' it below.
            Dim totalCashDue As Decimal = expectedCash
            mSQL = "SELECT group_name FROM fee_groups WHERE group_id = " & fee_group
            Dim groupName As String = mQuery.SelectString(mSQL, 0)
            printReport = printReport & esc.Value & "|cA" & esc.Value & "|bCFee Group" & vbCrLf & _
                          esc.Value & "|cA" & esc.Value & "|bC" & groupName & vbCrLf & esc.Value & "|N"

            ' Fees are summed from completed ('C') pending_order lines named exactly 'Takeout Fee'
            ' or 'Delivery Fee' whose order belongs to one of this till's invoices.
            mSQL = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Takeout Fee' AND status = 'C' AND id IN (SELECT order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_register_trans WHERE till_id = " & tillID & "))"
            Dim takeoutFees As Decimal = mQuery.SelectDecimal(mSQL, 0)

            mSQL = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Delivery Fee' AND status = 'C' AND id IN (SELECT order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_register_trans WHERE till_id = " & tillID & "))"
            Dim deliveryFees As Decimal = mQuery.SelectDecimal(mSQL, 0)

            ' These are separate copies of plain tips (invoice_id <> 1). The loops below reduce
            ' them without changing the printed tip lines.
            mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_register_trans WHERE till_id = " & tillID & " AND invoice_id <> 1"
            Dim feeCashTips As Decimal = mQuery.SelectDecimal(mSQL, 0)
            Dim feeCreditTips As Decimal = mQuery.SelectDecimal(mSQL, 1)
            Dim feeCheckTips As Decimal = mQuery.SelectDecimal(mSQL, 2)
            Dim feeGiftcardTips As Decimal = mQuery.SelectDecimal(mSQL, 3)

            ' Gratuity copies for the split, from invoice_id = 1 rows, also independent of the
            ' figures already printed.
            mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_register_trans WHERE till_id = " & tillID & " AND invoice_id = 1"
            Dim feeCashGrat As Decimal = mQuery.SelectDecimal(mSQL, 0)
            Dim feeCreditGrat As Decimal = mQuery.SelectDecimal(mSQL, 1)
            Dim feeCheckGrat As Decimal = mQuery.SelectDecimal(mSQL, 2)
            Dim feeGiftcardGrat As Decimal = mQuery.SelectDecimal(mSQL, 3)

            mSQL = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader
                ' Each category's revenue share is subtracted from feeCreditTips before any split
                ' is computed, at this fee group's percentage for the category. For
                ' example, a totalRevenue of 1000 and a 5 percent row deduct 50.
                Do While mReader.Read
                    Dim catID As Integer = CInt(mReader.GetValue(0))
                    Dim catName As String = mReader.GetString(1)
                    Dim catRevenue As Decimal = 0
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND group_id = " & fee_group & " AND group_cat = " & catID
                    catRevenue = catRevenue + mQuery.SelectDecimal(mSQL, 0) / 100 * totalRevenue
                    feeCreditTips = feeCreditTips - catRevenue
                Loop
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                Call AppEventLog(ex, mSQL)
                mConn.Dispose()
            End Try

            ' A shortfall left by the revenue deduction rolls down a fixed chain: credit tips,
            ' credit gratuity, cash tips, cash gratuity, giftcard tips, giftcard gratuity. Check
            ' amounts are not part of it. Example: credit tips -20, credit gratuity 10 and cash
            ' tips 15 end as 0, 0 and 5. Any shortfall still left after the chain remains in
            ' feeGiftcardGrat.
            If feeCreditTips < 0 Then
                feeCreditGrat = feeCreditGrat + feeCreditTips
                feeCreditTips = 0
            End If
            If feeCreditGrat < 0 Then
                feeCashTips = feeCashTips + feeCreditGrat
                feeCreditGrat = 0
            End If
            If feeCashTips < 0 Then
                feeCashGrat = feeCashGrat + feeCashTips
                feeCashTips = 0
            End If
            If feeCashGrat < 0 Then
                feeGiftcardTips = feeGiftcardTips + feeCashGrat
                feeCashGrat = 0
            End If
            If feeGiftcardTips < 0 Then
                feeGiftcardGrat = feeGiftcardGrat + feeGiftcardTips
                feeGiftcardTips = 0
            End If

            ' The second pass over the same categories computes each category's share of every
            ' base. It must run after the carry-down above so that the shares see the adjusted
            ' tips and gratuities.
            mSQL = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader
                Do While mReader.Read
                    Dim catID As Integer = CInt(mReader.GetValue(0))
                    Dim catName As String = mReader.GetString(1)
                    ' A category's share is the sum of its percentage for each split_type times
                    ' the matching base. Example: 5% of revenue 1000 plus 50% of adjusted credit
                    ' tips 40 gives 70. Each percentage is a separate query, eleven per category.
                    Dim catTotal As Decimal = 0
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND group_id = " & fee_group & " AND group_cat = " & catID
                    catTotal = catTotal + mQuery.SelectDecimal(mSQL, 0) / 100 * totalRevenue
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'takeout_fee' AND group_id = " & fee_group & " AND group_cat = " & catID
                    catTotal = catTotal + mQuery.SelectDecimal(mSQL, 0) / 100 * takeoutFees
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'delivery_fee' AND group_id = " & fee_group & " AND group_cat = " & catID
                    catTotal = catTotal + mQuery.SelectDecimal(mSQL, 0) / 100 * deliveryFees
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_tip' AND group_id = " & fee_group & " AND group_cat = " & catID
                    catTotal = catTotal + mQuery.SelectDecimal(mSQL, 0) / 100 * feeCashTips
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_tip' AND group_id = " & fee_group & " AND group_cat = " & catID
                    catTotal = catTotal + mQuery.SelectDecimal(mSQL, 0) / 100 * feeCreditTips
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_tip' AND group_id = " & fee_group & " AND group_cat = " & catID
                    catTotal = catTotal + mQuery.SelectDecimal(mSQL, 0) / 100 * feeCheckTips
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_tip' AND group_id = " & fee_group & " AND group_cat = " & catID
                    catTotal = catTotal + mQuery.SelectDecimal(mSQL, 0) / 100 * feeGiftcardTips
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_gratuity' AND group_id = " & fee_group & " AND group_cat = " & catID
                    catTotal = catTotal + mQuery.SelectDecimal(mSQL, 0) / 100 * feeCashGrat
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_gratuity' AND group_id = " & fee_group & " AND group_cat = " & catID
                    catTotal = catTotal + mQuery.SelectDecimal(mSQL, 0) / 100 * feeCreditGrat
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_gratuity' AND group_id = " & fee_group & " AND group_cat = " & catID
                    catTotal = catTotal + mQuery.SelectDecimal(mSQL, 0) / 100 * feeCheckGrat
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_gratuity' AND group_id = " & fee_group & " AND group_cat = " & catID
                    catTotal = catTotal + mQuery.SelectDecimal(mSQL, 0) / 100 * feeGiftcardGrat

                    printReport = printReport & MakePrintString(42, catName, Format(catTotal, "c")) & vbCrLf
                    ' Category shares are added on top of expected cash, so Total Cash Due equals
                    ' expected cash plus the sum of all printed category lines.
                    totalCashDue = totalCashDue + catTotal

                    ' Each category's share is stored against the till id in log_id, with
                    ' till_type 'T', each time the report is built.
                    mSQL = "INSERT INTO fee_groups_data (log_id, cat_id, total, date, till_type) VALUES (" & tillID & "," & catID & "," & catTotal & ",'" & Format(Now, "yyyyMMddHHmmss") & "','T')"
                    mQuery.NonQuery(mSQL)
                Loop
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                Call AppEventLog(ex, mSQL)
                mConn.Dispose()
            End Try
            ' The total is centered but not bold; the earlier |N reset is still in effect.
            printReport = printReport & vbCrLf & esc.Value & "|cATotal Cash Due: " & Format(totalCashDue, "c") & vbCrLf
        End If

        ' Optional detail list of every card charge on this till's open rows, controlled by the
        ' bank_show_all_credit setting.
        If mQuery.GetSetting("bank_show_all_credit", "settings_pos", False, "") = "Y" Then
            printReport = printReport & vbCrLf & esc.Value & "|cA" & esc.Value & "|bCCredit Transactions" & vbCrLf & esc.Value & "|N"

            ' Only invoices on rows still in status 'O' are listed, so rows moved away with status
            ' 'T' drop out of this list.
            mSQL = "SELECT trans_id, date, amount, tip, approved FROM orders_credit WHERE invoice_id IN (SELECT invoice_id FROM tills_register_trans WHERE till_id = '" & tillID & "' AND status = 'O' AND invoice_id <> 0)"

            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader
                Do While mReader.Read
                    ' The stored 14-digit date is rearranged by 1-based position into
                    ' month/day/year hour:minute:second, so it relies on the yyyyMMddHHmmss layout
                    ' used for trans_date.
                    Dim tranDate As String = Mid(mReader.GetString(1), 5, 2) & "/" & Mid(mReader.GetString(1), 7, 2) & "/" & Mid(mReader.GetString(1), 1, 4) & " " & _
                                             Mid(mReader.GetString(1), 9, 2) & ":" & Mid(mReader.GetString(1), 11, 2) & ":" & Mid(mReader.GetString(1), 13, 2)
                    Dim voided As String = ""
                    ' Any approved value other than "A" marks the charge as voided. The marker is
                    ' appended directly to the transaction id with no space.
                    If mReader.GetString(4) <> "A" Then voided = "***VOIDED***"
                    printReport = printReport & MakePrintString(42, mReader.GetValue(0) & voided, tranDate) & vbCrLf & _
                                                 MakePrintString(42, "Subtotal", Format(mReader.GetDecimal(2), "c")) & vbCrLf & _
                                                 MakePrintString(42, "Tip", Format(mReader.GetDecimal(3), "c")) & vbCrLf & _
                                                 MakePrintString(42, "Total", Format(mReader.GetDecimal(2) + mReader.GetDecimal(3), "c")) & vbCrLf & vbCrLf
                Loop
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                Call AppEventLog(ex, mSQL)
                mConn.Dispose()
            End Try
            printReport = printReport & vbCrLf
        End If

        ' Optional list of each open cash row on this till, with the order's lookup text,
        ' controlled by the bank_show_all_cash setting.
        If mQuery.GetSetting("bank_show_all_cash", "settings_pos", False, "") = "Y" Then
            printReport = printReport & vbCrLf & esc.Value & "|cA" & esc.Value & "|bCCash Transactions" & vbCrLf & esc.Value & "|N"

            mSQL = "SELECT invoice_id, trans_date, cash_paid FROM tills_register_trans WHERE till_id = '" & tillID & "' AND status = 'O' AND cash_paid > 0"

            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader
                Do While mReader.Read
                    Dim tranDate As String = Mid(mReader.GetString(1), 5, 2) & "/" & Mid(mReader.GetString(1), 7, 2) & "/" & Mid(mReader.GetString(1), 1, 4) & " " & _
                                             Mid(mReader.GetString(1), 9, 2) & ":" & Mid(mReader.GetString(1), 11, 2) & ":" & Mid(mReader.GetString(1), 13, 2)
                    ' One extra query runs per cash row to fetch the order lookup printed beside
                    ' the amount.
                    mSQL = "SELECT order_lookup FROM orders WHERE invoice_id = " & mReader.GetValue(0)
                    Dim lookup As String = mQuery.SelectString(mSQL, 0)
                    printReport = printReport & MakePrintString(42, mReader.GetValue(0), tranDate) & vbCrLf & _
                                                 MakePrintString(42, lookup, Format(mReader.GetDecimal(2), "c")) & vbCrLf & vbCrLf
                Loop
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                Call AppEventLog(ex, mSQL)
                mConn.Dispose()
            End Try
            printReport = printReport & vbCrLf
        End If
        ' tDate uses the "g" format, the short date and time of the current culture, taken when
        ' the report started.
        printReport = printReport & vbCrLf & esc.Value & "|cA" & tDate & vbCrLf & vbCrLf
        printReport = printReport & "EMP SIGN: _______________________________" & vbCrLf & vbCrLf
        printReport = printReport & "MGR SIGN: _______________________________" & vbCrLf & vbCrLf
        ' The till_total_line setting adds a blank line for the cash total handed in, only for the
        ' exact value "Y".
        If mQuery.GetSetting("till_total_line", "settings_pos", False, "") = "Y" Then
            printReport = printReport & "Total Attached: __________________" & vbCrLf & vbCrLf
        End If
        ' The slip ends with the feed-and-cut code, so a caller sending it to the printer gets one
        ' cut per report.
        printReport = printReport & esc.Value & "|fP"
        Return printReport
    End Function

    ''' <summary>
    ''' Pads a label and a value apart so the value ends at the receipt width, taken from the
    ''' receipt_chars setting. Example: width 42 with "Pay Ins" (7 characters) and "$12.00" (6)
    ''' inserts 29 spaces. The result is untyped, so callers get an Object.
    ''' </summary>
    Public Function MakePrintString(ByRef lRecLineChars As Integer, ByRef sBuf As String, ByRef sPrice As String)
        ' When label and value together are longer than the width, they are joined with no space,
        ' and the line wraps on the printer.
        If mQuery.GetSettingNum("receipt_chars", "settings_pos") < Len(sBuf) + Len(sPrice) Then
            MakePrintString = sBuf & sPrice
        Else
            MakePrintString = sBuf & Space(mQuery.GetSettingNum("receipt_chars", "settings_pos") - (Len(sBuf) + Len(sPrice))) & sPrice
        End If
    End Function

    ''' <summary>
    ''' Same close-out figures and layout as CloseTillReport, for callers with no fee group. It
    ''' leaves out the fee-group split, the signature lines and the total-attached line, and it
    ''' writes nothing to fee_groups_data.
    ''' </summary>
    Public Function CloseTillReportUn(ByVal terminal As String, ByVal registerID As Integer, ByVal employeeID As Integer, ByVal chars As Integer, ByVal tillID As Integer)
        Dim tDate As String = Format(Now, "g")

        Dim esc As VB6.FixedLengthString
        esc = New VB6.FixedLengthString(1)
        esc.Value = Chr(27)

        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM employees WHERE employee_id = '" & employeeID & "'"
        Dim employeeName As String = mQuery.SelectString(mSQL, 0)

        mSQL = "SELECT SUM(cash_paid) AS cash_paid, SUM(credit_paid) AS credit_paid, SUM(check_paid) AS check_paid, SUM(giftcard_paid) AS giftcard_paid, SUM(giftcert_paid) AS giftcert_paid, SUM(ebt_paid) AS ebt_paid FROM tills_register_trans WHERE " & _
               "till_id = '" & tillID & "'"
        Dim cashTotalExp As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim creditTotalExp As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim checkTotalExp As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim giftcardTotalExp As Decimal = mQuery.SelectDecimal(mSQL, 3)
        Dim giftcertTotalExp As Decimal = mQuery.SelectDecimal(mSQL, 4)
        Dim ebtTotalExp As Decimal = mQuery.SelectDecimal(mSQL, 5)

        ' As in CloseTillReport, invoice_id = 1 rows are gratuity. The same numbers feed both the
        ' gratuity copies and the tips-plus-gratuity totals.
        mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_register_trans WHERE till_id = " & tillID & " AND invoice_id = 1"
        Dim cashTipsGrat As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim creditTipsGrat As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim checkTipsGrat As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim giftcardTipsGrat As Decimal = mQuery.SelectDecimal(mSQL, 3)

        Dim cashGrat As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim creditGrat As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim checkGrat As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim giftcardGrat As Decimal = mQuery.SelectDecimal(mSQL, 3)

        cashTotalExp = cashTotalExp - cashTipsGrat
        creditTotalExp = creditTotalExp - creditTipsGrat
        checkTotalExp = checkTotalExp - checkTipsGrat
        giftcardTotalExp = giftcardTotalExp - giftcardTipsGrat

        mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_register_trans WHERE till_id = " & tillID & " AND invoice_id <> 1"
        cashTipsGrat = cashTipsGrat + mQuery.SelectDecimal(mSQL, 0)
        creditTipsGrat = creditTipsGrat + mQuery.SelectDecimal(mSQL, 1)
        checkTipsGrat = checkTipsGrat + mQuery.SelectDecimal(mSQL, 2)
        giftcardTipsGrat = giftcardTipsGrat + mQuery.SelectDecimal(mSQL, 3)


        Dim totalRevenue As Decimal = cashTotalExp + creditTotalExp + checkTotalExp + giftcardTotalExp

        mSQL = "SELECT COUNT(*) AS count FROM tills_register_trans WHERE till_id = '" & tillID & "' AND invoice_id <> 0 AND cash_paid > 0"
        Dim cashTrans As Integer = mQuery.SelectInteger(mSQL, 0)

        mSQL = "SELECT invoice_id FROM tills_register_trans WHERE till_id = '" & tillID & "' AND invoice_id <> 0 AND credit_paid > 0"
        Dim creditTrans As Integer = 0
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            Do While mReader.Read
                mSQL = "SELECT COUNT(*) FROM orders_credit WHERE giftcard = 'N' AND invoice_id = " & mReader.GetValue(0)
                creditTrans = creditTrans + mQuery.SelectInteger(mSQL, 0)
            Loop
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            Call AppEventLog(ex, mSQL)
            mConn.Dispose()
        End Try

        mSQL = "SELECT COUNT(*) AS count FROM tills_register_trans WHERE till_id = '" & tillID & "' AND invoice_id <> 0 AND check_paid > 0"
        Dim checkTrans As Integer = mQuery.SelectInteger(mSQL, 0)

        mSQL = "SELECT COUNT(*) AS count FROM tills_register_trans WHERE till_id = '" & tillID & "' AND invoice_id <> 0 AND giftcard_paid > 0"
        Dim giftcardTrans As Integer = mQuery.SelectInteger(mSQL, 0)

        mSQL = "SELECT COUNT(*) AS count FROM tills_register_trans WHERE till_id = '" & tillID & "' AND invoice_id <> 0 AND giftcert_paid > 0"
        Dim giftcertTrans As Integer = mQuery.SelectInteger(mSQL, 0)

        mSQL = "SELECT COUNT(*) AS count FROM tills_register_trans WHERE till_id = '" & tillID & "' AND invoice_id <> 0 AND ebt_paid > 0"
        Dim ebtTrans As Integer = mQuery.SelectInteger(mSQL, 0)

        mSQL = "SELECT starting_funds FROM tills_register WHERE till_id = '" & tillID & "'"
        Dim startingFunds As Decimal = mQuery.SelectDecimal(mSQL, 0)

        Dim expectedCash As Decimal
        ' The expected-cash rule is the same as in CloseTillReport: only "N" takes non-cash tips
        ' out of the drawer figure.
        If mQuery.GetSetting("tips_paycheck", "settings_pos", False, "") = "N" Then
            expectedCash = cashTotalExp - creditTipsGrat - checkTipsGrat - giftcardTipsGrat + startingFunds
        Else
            expectedCash = cashTotalExp + startingFunds
        End If

        Dim expectedCredit As Decimal = creditTotalExp + creditTipsGrat
        Dim expectedCheck As Decimal = checkTotalExp + checkTipsGrat
        Dim expectedGiftcard As Decimal = giftcardTotalExp + giftcardTipsGrat
        Dim expectedGiftcert As Decimal = giftcertTotalExp
        Dim expectedEbt As Decimal = ebtTotalExp


        Dim printReport As String

        printReport = esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & "|3CTill Report" & vbCrLf & _
                                         "Terminal " & terminal & vbCrLf & _
                                         "Drawer #" & registerID & vbCrLf & "Till Reference # " & tillID & vbCrLf & vbCrLf

        printReport = printReport + esc.Value & "|N" & MakePrintString(42, "Starting Funds", Format(startingFunds, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Cash Transactions (" & cashTrans & ")", Format(cashTotalExp, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Credit Transactions (" & creditTrans & ")", Format(creditTotalExp, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Check Transactions (" & checkTrans & ")", Format(checkTotalExp, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Gift Card Transactions (" & giftcardTrans & ")", Format(giftcardTotalExp, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Gift Certificate Transactions (" & giftcertTrans & ")", Format(giftcertTotalExp, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "EBT Transactions (" & ebtTrans & ")", Format(ebtTotalExp, "c")) & vbCrLf & vbCrLf


        mSQL = "SELECT SUM(grand_total) FROM orders WHERE method = 'P' AND grand_total > 0 AND invoice_id IN (SELECT invoice_id FROM tills_register_trans WHERE till_id = " & tillID & ")"
        Dim payIn As Decimal = mQuery.SelectDecimal(mSQL, 0)

        mSQL = "SELECT SUM(grand_total) FROM orders WHERE method = 'P' AND grand_total < 0 AND invoice_id IN (SELECT invoice_id FROM tills_register_trans WHERE till_id = " & tillID & ")"
        Dim payOut As Decimal = mQuery.SelectDecimal(mSQL, 0)


        printReport = printReport + MakePrintString(42, "Pay Ins", Format(payIn, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Pay Outs", Format(payOut, "c")) & vbCrLf & vbCrLf
        printReport = printReport + MakePrintString(42, "Cash Tips", Format(cashTipsGrat - cashGrat, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Cash Gratuity", Format(cashGrat, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Credit Tips", Format(creditTipsGrat - creditGrat, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Credit Gratuity", Format(creditGrat, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Check Tips", Format(checkTipsGrat - checkGrat, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Check Gratuity", Format(checkGrat, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Giftcard Tips", Format(giftcardTipsGrat - giftcardGrat, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Giftcard Gratuity", Format(giftcardGrat, "c")) & vbCrLf & vbCrLf
        printReport = printReport + MakePrintString(42, "Expected Cash", Format(expectedCash, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Expected Credit", Format(expectedCredit, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Expected Check", Format(expectedCheck, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Expected Gift Card", Format(expectedGiftcard, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Expected Gift Certificate", Format(expectedGiftcert, "c")) & vbCrLf
        printReport = printReport + MakePrintString(42, "Expected EBT", Format(expectedEbt, "c")) & vbCrLf & vbCrLf

        mSQL = "SELECT COUNT(*), SUM(cash_paid + credit_paid + check_paid + giftcard_paid + giftcert_paid + ebt_paid) FROM tills_register_trans " & _
               "WHERE till_id = " & tillID & " AND invoice_id IN (SELECT invoice_id FROM orders WHERE status = 'V' AND eod_status = 'O') AND " & _
               "(cash_paid < 0 OR credit_paid < 0 OR check_paid < 0 OR giftcard_paid < 0)"

        Dim voidTrans As Integer = mQuery.SelectInteger(mSQL, 0)
        Dim voidAmount As Decimal = mQuery.SelectDecimal(mSQL, 1)
        printReport = printReport + esc.Value & "|N" & MakePrintString(42, "Voids (" & voidTrans & ")", Format(voidAmount, "c")) & vbCrLf & vbCrLf

        ' The optional credit and cash lists are built exactly as in CloseTillReport and read the
        ' same settings.
        If mQuery.GetSetting("bank_show_all_credit", "settings_pos", False, "") = "Y" Then
            printReport = printReport & vbCrLf & esc.Value & "|cA" & esc.Value & "|bCCredit Transactions" & vbCrLf & esc.Value & "|N"

            mSQL = "SELECT trans_id, date, amount, tip, approved FROM orders_credit WHERE invoice_id IN (SELECT invoice_id FROM tills_register_trans WHERE till_id = '" & tillID & "' AND status = 'O' AND invoice_id <> 0)"

            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader
                Do While mReader.Read
                    Dim tranDate As String = Mid(mReader.GetString(1), 5, 2) & "/" & Mid(mReader.GetString(1), 7, 2) & "/" & Mid(mReader.GetString(1), 1, 4) & " " & _
                                             Mid(mReader.GetString(1), 9, 2) & ":" & Mid(mReader.GetString(1), 11, 2) & ":" & Mid(mReader.GetString(1), 13, 2)
                    Dim voided As String = ""
                    If mReader.GetString(4) <> "A" Then voided = "***VOIDED***"
                    printReport = printReport & MakePrintString(42, mReader.GetValue(0) & voided, tranDate) & vbCrLf & _
                                                 MakePrintString(42, "Subtotal", Format(mReader.GetDecimal(2), "c")) & vbCrLf & _
                                                 MakePrintString(42, "Tip", Format(mReader.GetDecimal(3), "c")) & vbCrLf & _
                                                 MakePrintString(42, "Total", Format(mReader.GetDecimal(2) + mReader.GetDecimal(3), "c")) & vbCrLf & vbCrLf
                Loop
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                Call AppEventLog(ex, mSQL)
                mConn.Dispose()
            End Try
            printReport = printReport & vbCrLf
        End If

        If mQuery.GetSetting("bank_show_all_cash", "settings_pos", False, "") = "Y" Then
            printReport = printReport & vbCrLf & esc.Value & "|cA" & esc.Value & "|bCCash Transactions" & vbCrLf & esc.Value & "|N"

            mSQL = "SELECT invoice_id, trans_date, cash_paid FROM tills_register_trans WHERE till_id = '" & tillID & "' AND status = 'O' AND cash_paid > 0"

            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader
                Do While mReader.Read
                    Dim tranDate As String = Mid(mReader.GetString(1), 5, 2) & "/" & Mid(mReader.GetString(1), 7, 2) & "/" & Mid(mReader.GetString(1), 1, 4) & " " & _
                                             Mid(mReader.GetString(1), 9, 2) & ":" & Mid(mReader.GetString(1), 11, 2) & ":" & Mid(mReader.GetString(1), 13, 2)
                    mSQL = "SELECT order_lookup FROM orders WHERE invoice_id = " & mReader.GetValue(0)
                    Dim lookup As String = mQuery.SelectString(mSQL, 0)
                    printReport = printReport & MakePrintString(42, mReader.GetValue(0), tranDate) & vbCrLf & _
                                                 MakePrintString(42, lookup, Format(mReader.GetDecimal(2), "c")) & vbCrLf & vbCrLf
                Loop
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                Call AppEventLog(ex, mSQL)
                mConn.Dispose()
            End Try
            printReport = printReport & vbCrLf
        End If
        ' The slip ends with the time and the cut code only, with no signature section.
        printReport = printReport & vbCrLf & esc.Value & "|cA" & tDate & vbCrLf & vbCrLf
        printReport = printReport & esc.Value & "|fP"
        Return printReport
    End Function

    ''' <summary>
    ''' Builds the slip for a funds transfer between employees as receipt text. The amounts are
    ''' passed in by the caller and are not read from the database. A non-zero tillID labels the
    ''' receiver with the till's drawer number; zero labels the receiver's personal bank.
    ''' </summary>
    Public Function TransferReport(ByVal terminal As String, ByVal transferType As String, ByVal transferFrom As Integer, ByVal transferTo As Integer, ByVal cash As Decimal, ByVal credit As Decimal, ByVal check As Decimal, ByVal giftcard As Decimal, ByVal tillID As Integer)
        Dim tDate As String = Format(Now, "g")

        Dim esc As VB6.FixedLengthString
        esc = New VB6.FixedLengthString(1)
        esc.Value = Chr(27)

        ' First and last names are stored encrypted. SQL Server decrypts each with
        ' DECRYPTBYPASSPHRASE, and they are joined with a space.
        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM employees WHERE employee_id = '" & transferFrom & "'"
        Dim employeeFromName As String = mQuery.SelectString(mSQL, 0)

        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM employees WHERE employee_id = '" & transferTo & "'"
        Dim employeeToName As String = mQuery.SelectString(mSQL, 0)
        ' Against an Integer, Nothing means 0. So tillID 0 prints "(Personal Bank)", and any other
        ' id prints the drawer number from that till's row.
        If tillID <> Nothing Then
            mSQL = "SELECT register_id FROM tills_register WHERE till_id = " & tillID
            Dim registerID As Integer = mQuery.SelectInteger(mSQL, 0)
            employeeToName = employeeToName & " (Till #" & registerID & ")"
        Else
            employeeToName = employeeToName & " (Personal Bank)"
        End If


        Dim printTransfer As String
        ' The title is centered and bold, but not enlarged as in the till reports.
        printTransfer = esc.Value & "|cA" & esc.Value & "|bCFunds Transfer" & vbCrLf & _
                                         "Terminal " & terminal & vbCrLf & vbCrLf

        printTransfer = printTransfer + esc.Value & "|N" & MakePrintString(42, "From", employeeFromName) & vbCrLf
        printTransfer = printTransfer + MakePrintString(42, "To", employeeToName) & vbCrLf & vbCrLf
        printTransfer = printTransfer + MakePrintString(42, "Cash", Format(cash, "c")) & vbCrLf
        printTransfer = printTransfer + MakePrintString(42, "Credit", Format(credit, "c")) & vbCrLf
        printTransfer = printTransfer + MakePrintString(42, "Check", Format(check, "c")) & vbCrLf
        printTransfer = printTransfer + MakePrintString(42, "Giftcard", Format(giftcard, "c")) & vbCrLf & vbCrLf
        ' No line break separates the time from the cut code, so the cut follows right after the
        ' time line.
        printTransfer = printTransfer & esc.Value & "|cA" & tDate + esc.Value & "|fP"
        Return printTransfer
    End Function

End Class
