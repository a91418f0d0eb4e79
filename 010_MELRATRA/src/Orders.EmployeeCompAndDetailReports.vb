' Builds receipt-printer report strings for the open end-of-day period: employee comps from a
' calculator object, a comp detail read from the database, and on-account charges followed by
' account payments. Each method builds one string from printer escape sequences (ESC|cA center,
' ESC|3C large, ESC|bC bold, ESC|uC underline, ESC|N reset), a two-column header, a training
' banner, body rows and a bold total or paper feed. The database methods share the class fields
' mConn, mCommand and mReader, and run mQuery lookups for each row while the reader is still open.
' A SqlException is logged and becomes a REPORT INCOMPLETE line in the report.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.Compatibility
Imports System.Web.Script.Serialization
Imports System.Security.Cryptography
Imports System.Text
Imports System.Data.Sql

Partial Public Class Orders

    ''' <summary>
    ''' calc is late-bound, which Option Strict Off allows, so compileCompData, numEmps and the
    ''' three arrays are resolved only at run time and a missing member fails at run time.
    ''' </summary>
    Public Function CreateEmployeeCompReport(ByVal calc As Object)
        Dim ESC_Code As New VB6.FixedLengthString(1)
        Dim printString As String
        ESC_Code.Value = Chr(27)

        ' This call runs before the loop reads empNameArray, todayEmpCompArray and
        ' todayEmpCompCount, so the order must stay.
        calc.compileCompData()
        Dim totalComps As Integer
        Dim totalCompsAmount As Double
        printString = ESC_Code.Value & "|cA" _
                            & ESC_Code.Value & "|3C" _
                            & "Employee Comp Report" & vbCrLf _
                            & Format(Now(), "g") & vbCrLf & vbCrLf
        printString &= ESC_Code.Value & "|N" & ESC_Code.Value & "|bC" & ESC_Code.Value & "|uC" _
                   & MakePrintString(My.Settings.register_chars, "Employee (#)", "Amount") & vbCrLf

        ' InStr returns the match position, which converts to True when it is above zero, so the
        ' banner appears only when the connection string contains the trainer name.
        If (InStr(mConnString, "melratra_trainer")) Then
            printString &= vbCrLf _
                     & ESC_Code.Value & "|cA" & "*** TRAINING MODE ***" & vbCrLf & vbCrLf _
                     & ESC_Code.Value & "|N"
        End If

        totalComps = 0
        totalCompsAmount = 0

        ' The range includes numEmps itself, so the arrays need numEmps + 1 slots.
        For i As Integer = 0 To calc.numEmps
            ' An employee prints only with a name and a non-zero comp amount. For example, name
            ' Ann with count 2 and amount 7.5 prints "Ann(2)" beside 7.5 in the current culture's
            ' currency format.
            If (Not IsNothing(calc.empNameArray(i))) And (calc.todayEmpCompArray(i) <> 0) Then
                Dim compName As String

                compName = calc.empNameArray(i) & "(" & CStr(calc.todayEmpCompCount(i)) & ")"

                printString &= ESC_Code.Value & "|N" _
                & MakePrintString(My.Settings.register_chars, compName, Format(calc.todayEmpCompArray(i), "c")) & vbCrLf

                totalComps += calc.todayEmpCompCount(i)
                totalCompsAmount += calc.todayEmpCompArray(i)
            End If
        Next

        ' The five trailing line feeds move the printed report past the cutter before the style is
        ' reset.
        printString &= vbCrLf & ESC_Code.Value & "|N" _
                & ESC_Code.Value & "|bC" _
                & MakePrintString(My.Settings.register_chars, "Total (" & totalComps & ")", Format(totalCompsAmount, "c")) & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & ESC_Code.Value & "|N"

        Return printString

    End Function

    Public Function CreateCompDetail()

        Dim query As String
        Dim employeeName As String
        Dim invoiceNum As Integer
        Dim totalCompsAmount As Decimal
        Dim ESC_Code As New VB6.FixedLengthString(1)
        Dim printString As String
        ESC_Code.Value = Chr(27)

        printString = ESC_Code.Value & "|cA" _
               & ESC_Code.Value & "|3C" _
               & "Employee Comp Detail Report" & vbCrLf _
               & Format(Now(), "g") & vbCrLf & vbCrLf

        printString &= ESC_Code.Value & "|N" & ESC_Code.Value & "|bC" & ESC_Code.Value & "|uC" _
                   & MakePrintString(My.Settings.register_chars, "Employee", "Amount") & vbCrLf

        printString &= ESC_Code.Value & "|N" & ESC_Code.Value & "|bC" _
                   & MakePrintString(My.Settings.register_chars, "Invoice", "Reason") & vbCrLf

        If (InStr(mConnString, "melratra_trainer")) Then
            printString &= vbCrLf _
                     & ESC_Code.Value & "|cA" & "*** TRAINING MODE ***" & vbCrLf & vbCrLf _
                     & ESC_Code.Value & "|N"

        End If

        ' Only open comps are read, oldest first, and the loop reads the columns by position: 0
        ' amount, 1 employee, 2 reason, 3 unique id.
        query = "SELECT comp AS comp, employee_id, reason, unique_id FROM orders_comps WHERE eod_status = 'O' ORDER BY date"
        Try
            mConn = New SqlClient.SqlConnection(mConnString)

            mConn.Open()
            mCommand = New SqlClient.SqlCommand(query, mConn)
            mReader = mCommand.ExecuteReader()
            Do While mReader.Read()

                ' The decimal converts to Boolean here, so a zero comp is skipped and adds nothing
                ' to the total.
                If (mReader.GetDecimal(0)) Then
                    ' The name is decrypted in SQL, and the first and last names are joined with
                    ' one space.
                    query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM employees WHERE employee_id = '" _
                    & mReader.GetValue(1) _
                    & "'"

                    employeeName = mQuery.SelectString(query, 0)
                    ' The right side of the next assignment is built before query is replaced, so
                    ' both SelectInteger calls there run this pending_order query, taking column 0
                    ' as order_id and column 1 as ticket.
                    query = "SELECT id, ticket FROM pending_order WHERE unique_id = " & mReader.GetValue(3)
                    query = "SELECT invoice_id FROM orders WHERE order_id = " & mQuery.SelectInteger(query, 0) & " AND ticket = " & mQuery.SelectInteger(query, 1)

                    invoiceNum = mQuery.SelectInteger(query, 0)

                    printString &= ESC_Code.Value & "|N" _
                    & MakePrintString(My.Settings.register_chars, employeeName, Format(mReader.GetDecimal(0), "c")) & vbCrLf

                    ' The integer invoice number is converted to text implicitly under Option
                    ' Strict Off.
                    printString &= ESC_Code.Value & "|N" _
                    & MakePrintString(My.Settings.register_chars, invoiceNum, mReader.GetString(2)) & vbCrLf & vbCrLf

                    ' The total covers only printed rows. After a SqlException it holds the rows
                    ' read so far, and the report is marked incomplete.
                    totalCompsAmount = totalCompsAmount + mReader.GetDecimal(0)
                End If

            Loop
            ' The reader is closed before the connection it uses.
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlClient.SqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
            printString &= vbCrLf & ESC_Code.Value & "|N" & ESC_Code.Value & "|cA" & "*** REPORT INCOMPLETE ***" & vbCrLf & ESC_Code.Value & "|N"
        End Try

        printString &= vbCrLf & ESC_Code.Value & "|N" _
                & ESC_Code.Value & "|bC" _
                & MakePrintString(My.Settings.register_chars, "Total", Format(totalCompsAmount, "c")) & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & ESC_Code.Value & "|N"

        Return printString

    End Function

    ''' <summary>
    ''' Produces two reports in one string, on-account charges and then account payments, each with
    ''' its own query and try block, so the second section still runs after the first is marked
    ''' incomplete.
    ''' </summary>
    Public Function CreateAccountDetail()

        Dim query As String
        Dim ESC_Code As New VB6.FixedLengthString(1)
        Dim printString As String
        Dim accoundNames As String
        ESC_Code.Value = Chr(27)

        printString = ESC_Code.Value & "|cA" _
            & ESC_Code.Value & "|3C" _
            & "On Account Report" & vbCrLf _
            & Format(Now(), "g") & vbCrLf & vbCrLf

        printString &= ESC_Code.Value & "|N" & ESC_Code.Value & "|bC" & ESC_Code.Value & "|uC" _
                   & MakePrintString(My.Settings.register_chars, "Account", "Amount") & vbCrLf

        If (InStr(mConnString, "melratra_trainer")) Then
            printString &= vbCrLf _
                     & ESC_Code.Value & "|cA" & "*** TRAINING MODE ***" & vbCrLf & vbCrLf _
                     & ESC_Code.Value & "|N"
        End If

        ' Each row links one account to one invoice, so an account with several open invoices
        ' prints one line per invoice, and this section has no total.
        query = "SELECT account_id, invoice_id FROM accounts_order2account WHERE eod_status = 'O'"
        Try
            mConn = New SqlClient.SqlConnection(mConnString)

            mConn.Open()
            mCommand = New SqlClient.SqlCommand(query, mConn)
            mReader = mCommand.ExecuteReader()
            Do While mReader.Read()


                query = _
                    "SELECT account_name FROM accounts WHERE account_id = " & mReader.GetValue(0)
                accoundNames = mQuery.SelectString(query, 0)

                query = _
                    "SELECT grand_total FROM orders WHERE invoice_id = " & mReader.GetValue(1)
                Dim totalAmount As Decimal
                ' The amount shown is the order's grand_total, found through the invoice id from
                ' the link row.
                totalAmount = mQuery.SelectDecimal(query, 0)

                printString &= ESC_Code.Value & "|N" _
                & MakePrintString(My.Settings.register_chars, accoundNames, Format(totalAmount, "c")) & vbCrLf
            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlClient.SqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
            printString &= vbCrLf & ESC_Code.Value & "|N" & ESC_Code.Value & "|cA" & "*** REPORT INCOMPLETE ***" & vbCrLf & ESC_Code.Value & "|N"
        End Try

        'second section
        printString &= vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & ESC_Code.Value & "|N"

        ' The second report repeats the title format and the training banner so that it reads as
        ' its own printout.
        printString = printString &
            ESC_Code.Value & "|cA" _
            & ESC_Code.Value & "|3C" _
            & "Account Payment Report" & vbCrLf _
            & Format(Now(), "g") & vbCrLf & vbCrLf

        printString &= ESC_Code.Value & "|N" & ESC_Code.Value & "|bC" & ESC_Code.Value & "|uC" _
                   & MakePrintString(My.Settings.register_chars, "Account", "Amount") & vbCrLf

        If (InStr(mConnString, "melratra_trainer")) Then
            printString &= vbCrLf _
                     & ESC_Code.Value & "|cA" & "*** TRAINING MODE ***" & vbCrLf & vbCrLf _
                     & ESC_Code.Value & "|N"
        End If


        ' The four payment columns are added in SQL, so each row is one payment's full amount and
        ' arrives as column 1.
        query = "SELECT account_id, cash_paid + credit_paid + check_paid + giftcard_paid FROM accounts_payments WHERE eod_status = 'O'"
        Try
            mConn = New SqlClient.SqlConnection(mConnString)

            mConn.Open()
            mCommand = New SqlClient.SqlCommand(query, mConn)
            mReader = mCommand.ExecuteReader()
            Do While mReader.Read()

                Dim accountName As String
                Dim amount As Decimal

                query = _
                    "SELECT account_name FROM accounts WHERE account_id = " & mReader.GetValue(0)
                accountName = mQuery.SelectString(query, 0)
                ' The amount comes straight from the outer reader, so only the account name needs
                ' a lookup.
                amount = mReader.GetDecimal(1)

                printString &= ESC_Code.Value & "|N" _
                & MakePrintString(My.Settings.register_chars, accountName, Format(amount, "c")) & vbCrLf
            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlClient.SqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
            printString &= vbCrLf & ESC_Code.Value & "|N" & ESC_Code.Value & "|cA" & "*** REPORT INCOMPLETE ***" & vbCrLf & ESC_Code.Value & "|N"
        End Try

        ' The payments section has no total line, only the closing feed and style reset.
        printString &= vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & ESC_Code.Value & "|N"

        Return printString

    End Function

End Class
