' Ends a user's session on the main order form through the sign-off and time clock buttons, and
' exposes session fields as untyped properties. Sign-off first cleans up an unfinished order for
' some service methods: it prints kitchen cancel tickets, logs each open line as a removal, and
' drops the line from the cart. Then, when kitchen sending is automatic for table or bar orders,
' it sends the order to the kitchen. After that it shows the login form and closes the main form
' or forms. The time clock handler asks for in or out and for self or manager, then routes to a
' password-protected manager clock or the employee clock. A No result from the employee clock
' closes the session the same way. Both handlers share the userID, method, orderID, tabID and
' ticketID fields, the formLogin reference and the tmrSignOff timer.
Imports System.Xml
Imports System.Data.SqlClient
Imports melratra
Imports GalleTia
Imports OCPayAPI
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Untyped properties that read and write the userID, customerID, method, addressID and tabID
    ''' fields directly, with no validation. The same fields steer the sign-off and time clock
    ''' handlers below.
    ''' </summary>
    Property _UserID()
        Get
            Return userID
        End Get
        Set(ByVal value)
            userID = value
        End Set
    End Property
    Property _CustID()
        Get
            Return customerID
        End Get
        Set(ByVal value)
            customerID = value
        End Set
    End Property
    Property _Method()
        Get
            Return method
        End Get
        Set(ByVal value)
            method = value
        End Set
    End Property
    Property _AddressID()
        Get
            Return addressID
        End Get
        Set(ByVal value)
            addressID = value
        End Set
    End Property
    Property _TabID()
        Get
            Return tabID
        End Get
        Set(ByVal value)
            tabID = value
        End Set
    End Property

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSignOff.Click
        ' Because And binds tighter than Or, this reads as (U or F or G or (B with tabID 0)) and a
        ' non-zero orderID. A bar order on an open tab, or any order with orderID 0, skips the
        ' cancel and removal steps.
        If (method = "U" Or _
            method = "F" Or _
            method = "G" Or _
            method = "B" And _
            tabID = 0) And _
            Not orderID = 0 Then


            ' Cancel tickets are printed only when at least one of this order's pending_order rows
            ' has a non-zero kitchen_id.
            SQL = "SELECT kitchen_id FROM pending_order WHERE id = '" & orderID & "' AND kitchen_id <> 0"
            If Query.NumRows(SQL) > 0 Then

                ' Ten slots, one cancel ticket per configured printer. Slot i holds the ticket for
                ' printer i + 1, so the loop fills only the first numPrinters entries.
                Dim receiptArray(9) As String
                Dim r1, r2, r3, r4, r5, r6, r7, r8, r9, r10 As String

                For i As Integer = 0 To My.Settings.numPrinters - 1
                    receiptArray(i) = Order.CreateKitchenCancel(orderID, i + 1)
                Next

                ' The method code chooses which group of ten per-printer settings names the
                ' destination printers. For a code with no Case here, r1 to r10 stay Nothing.
                Select Case method
                    Case "D"
                        r1 = My.Settings.printer1_dinein
                        r2 = My.Settings.printer2_dinein
                        r3 = My.Settings.printer3_dinein
                        r4 = My.Settings.printer4_dinein
                        r5 = My.Settings.printer5_dinein
                        r6 = My.Settings.printer6_dinein
                        r7 = My.Settings.printer7_dinein
                        r8 = My.Settings.printer8_dinein
                        r9 = My.Settings.printer9_dinein
                        r10 = My.Settings.printer10_dinein

                    Case "T"
                        r1 = My.Settings.printer1_takeout
                        r2 = My.Settings.printer2_takeout
                        r3 = My.Settings.printer3_takeout
                        r4 = My.Settings.printer4_takeout
                        r5 = My.Settings.printer5_takeout
                        r6 = My.Settings.printer6_takeout
                        r7 = My.Settings.printer7_takeout
                        r8 = My.Settings.printer8_takeout
                        r9 = My.Settings.printer9_takeout
                        r10 = My.Settings.printer10_takeout

                    Case "V"
                        r1 = My.Settings.printer1_delivery
                        r2 = My.Settings.printer2_delivery
                        r3 = My.Settings.printer3_delivery
                        r4 = My.Settings.printer4_delivery
                        r5 = My.Settings.printer5_delivery
                        r6 = My.Settings.printer6_delivery
                        r7 = My.Settings.printer7_delivery
                        r8 = My.Settings.printer8_delivery
                        r9 = My.Settings.printer9_delivery
                        r10 = My.Settings.printer10_delivery

                    Case "L"
                        r1 = My.Settings.printer1_table
                        r2 = My.Settings.printer2_table
                        r3 = My.Settings.printer3_table
                        r4 = My.Settings.printer4_table
                        r5 = My.Settings.printer5_table
                        r6 = My.Settings.printer6_table
                        r7 = My.Settings.printer7_table
                        r8 = My.Settings.printer8_table
                        r9 = My.Settings.printer9_table
                        r10 = My.Settings.printer10_table

                    Case "B"
                        r1 = My.Settings.printer1_bar
                        r2 = My.Settings.printer2_bar
                        r3 = My.Settings.printer3_bar
                        r4 = My.Settings.printer4_bar
                        r5 = My.Settings.printer5_bar
                        r6 = My.Settings.printer6_bar
                        r7 = My.Settings.printer7_bar
                        r8 = My.Settings.printer8_bar
                        r9 = My.Settings.printer9_bar
                        r10 = My.Settings.printer10_bar

                    Case "F"
                        r1 = My.Settings.printer1_forhere
                        r2 = My.Settings.printer2_forhere
                        r3 = My.Settings.printer3_forhere
                        r4 = My.Settings.printer4_forhere
                        r5 = My.Settings.printer5_forhere
                        r6 = My.Settings.printer6_forhere
                        r7 = My.Settings.printer7_forhere
                        r8 = My.Settings.printer8_forhere
                        r9 = My.Settings.printer9_forhere
                        r10 = My.Settings.printer10_forhere

                    Case "G"
                        r1 = My.Settings.printer1_togo
                        r2 = My.Settings.printer2_togo
                        r3 = My.Settings.printer3_togo
                        r4 = My.Settings.printer4_togo
                        r5 = My.Settings.printer5_togo
                        r6 = My.Settings.printer6_togo
                        r7 = My.Settings.printer7_togo
                        r8 = My.Settings.printer8_togo
                        r9 = My.Settings.printer9_togo
                        r10 = My.Settings.printer10_togo

                    Case "U"
                        r1 = My.Settings.printer1_drivethru
                        r2 = My.Settings.printer2_drivethru
                        r3 = My.Settings.printer3_drivethru
                        r4 = My.Settings.printer4_drivethru
                        r5 = My.Settings.printer5_drivethru
                        r6 = My.Settings.printer6_drivethru
                        r7 = My.Settings.printer7_drivethru
                        r8 = My.Settings.printer8_drivethru
                        r9 = My.Settings.printer9_drivethru
                        r10 = My.Settings.printer10_drivethru

                End Select

                ' The tickets go to Printers through _Receipt. PrintKitchen then receives only the
                ' printer count, the ten destinations and the terminal setting.
                Printers._Receipt = receiptArray

                Printers.PrintKitchen(My.Settings.numPrinters, r1, r2, r3, r4, r5, r6, r7, r8, r9, r10, My.Settings.terminal, False, False)
            End If

            ' Each pending line of this order that still has status 'O' is logged in
            ' orders_removals and then removed from the cart.
            SQL = "SELECT unique_id, printed " & _
                           "FROM pending_order " & _
                           "WHERE id = @id AND status = 'O'"
            Try
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myCommand.Parameters.AddWithValue("@id", orderID)
                myReader = myCommand.ExecuteReader()
                While myReader.Read()

                    Dim stime As String
                    ' Taken per row as a 14-digit year-to-second string and stored in the
                    ' removal's date column. DATETIME_removed gets the server clock instead.
                    stime = Format(Now, "yyyyMMddHHmmss")
                    Dim price As Decimal
                    Dim options As Decimal
                    Dim itemID As Integer

                    SQL = "SELECT price, itemID " & _
                    "FROM pending_order WHERE unique_id = '" & myReader.GetValue(0) & "'"

                    price = Query.SelectDecimal(SQL, 0)
                    itemID = Query.SelectInteger(SQL, 1)

                    ' Options are summed separately so the logged price is the full line value.
                    ' For example, an item at 5.00 with options at 0.50 and 0.25 is logged as
                    ' 5.75.
                    SQL = "SELECT SUM(price) AS options " & _
                    "FROM pending_options WHERE unique_id = '" & myReader.GetValue(0) & "'"

                    options = Query.SelectDecimal(SQL, 0)

                    ' The removal is stored with printed 'N', the current employee, and the order
                    ' and ticket it came from.
                    SQL = "INSERT INTO orders_removals " & _
                    "(employee_id, price, date, item_id, printed, order_id, ticket, datetime_removed) " & _
                    "VALUES " & _
                    "('" & userID & "'," & _
                    "'" & price + options & "'," & _
                    "'" & stime & "'," & _
                    "'" & itemID & "'," & _
                    "'N'," & _
                    "'" & orderID & "'," & _
                    "'" & ticketID & "', " & _
                    "CURRENT_TIMESTAMP" & _
                    ")"

                    Query.NonQuery(SQL)
                    ' The line is removed from the cart only after its removal row has been
                    ' written.
                    Cart.RemoveItem(myReader.GetValue(0))

                End While
                myReader.Close()
                myCommand.Dispose()
                myConn.Close()
                myConn.Dispose()
            Catch myerror As SqlException
                ' Only SQL errors are caught here. The user sees the message, the reader and
                ' connection are released, and sign-off still goes on below.
                Dim dl As New frmDialog("There has been an error!" & vbNewLine & myerror.Message)
                Try
                    dl.ShowDialog()
                Finally
                    dl.Dispose()
                End Try
                If myReader IsNot Nothing Then myReader.Close()
                If myConn IsNot Nothing Then myConn.Dispose()
            End Try
        End If

        ' With automatic kitchen selection, table and bar orders are sent to the kitchen on
        ' sign-off. This happens only after CheckRequired(False) returns an empty message.
        If My.Settings.kitchen_selection = "A" And (method = "L" Or method = "B") Then

            Dim requiredMessage As String = CheckRequired(False)
            If Not requiredMessage = "" Then
                Dim dl As New frmDialog(requiredMessage)
                Try
                    dl.ShowDialog()
                Finally
                    dl.Dispose()
                End Try
                ' Leaving here keeps the user signed in with the timer still running, so the
                ' missing entries can be completed first.
                Exit Sub
            End If
            SendKitchen(orderID, "")
        End If

        ' The login form is shown before the main form is torn down, and the auto sign-off timer
        ' is stopped so it cannot fire again.
        formLogin.Show()
        tmrSignOff.Enabled = False
        ' In dual drive-thru mode, both main forms held by the login form are closed and disposed,
        ' not just this one.
        If My.Settings.dual_drive_thru Then
            formLogin.mainForm.Hide()
            formLogin.mainForm.Close()
            formLogin.mainForm.Dispose()
            formLogin.mainForm2.Hide()
            formLogin.mainForm2.Close()
            formLogin.mainForm2.Dispose()
        Else
            Me.Hide()
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Asks whether to clock in or out and for whom, then runs either the manager flow or the
    ''' current user's clock.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeClock.Click
        Dim inOut As Boolean
        Dim manager As Boolean
        With New frmInOrOut(formLogin)
            Try
                .ShowDialog()
                ' Yes and Abort set inOut to True, No and Cancel set it to False, and Abort and
                ' Cancel also select the manager flow. Any other result except Retry leaves both
                ' False, which behaves like No.
                If .DialogResult = System.Windows.Forms.DialogResult.Yes Then
                    inOut = True
                    manager = False
                ElseIf .DialogResult = System.Windows.Forms.DialogResult.No Then
                    inOut = False
                    manager = False
                ElseIf .DialogResult = System.Windows.Forms.DialogResult.Abort Then
                    inOut = True
                    manager = True
                ElseIf .DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                    inOut = False
                    manager = True
                ElseIf .DialogResult = System.Windows.Forms.DialogResult.Retry Then
                    ' The Finally block still disposes the dialog on this early exit.
                    Exit Sub
                End If
            Finally
                .Dispose()
            End Try
        End With

        If manager Then
            ' Manager clocking needs a successful password check. Any result other than OK ends
            ' the handler before the manager clock form opens.
            With New frmPassword("Clock In/Out Employee", 0, "", "clock", True, "")
                .formLogin = Me.formLogin
                Try
                    If Not (.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then Exit Sub
                Finally
                    .Dispose()
                End Try
            End With
            ' The manager clock form receives only the in or out choice.
            With New frmClock_Mgr(inOut)
                Try
                    .ShowDialog()
                Finally
                    .Dispose()
                End Try
            End With
        Else
            ' The employee clock runs for the signed-in userID with the chosen direction.
            With New frmClock(userID, inOut)
                .formLogin = Me.formLogin

                Try
                    ' A No result ends the session. With automatic kitchen selection, the order is
                    ' sent to the kitchen first, without the CheckRequired test that sign-off
                    ' applies. Then the timer stops and the main form or forms close as in
                    ' sign-off.
                    If .ShowDialog() = System.Windows.Forms.DialogResult.No Then
                        If My.Settings.kitchen_selection = "A" Then
                            SendKitchen(orderID, "")
                        End If
                        tmrSignOff.Enabled = False
                        If My.Settings.dual_drive_thru Then
                            formLogin.mainForm.Hide()
                            formLogin.mainForm.Close()
                            formLogin.mainForm.Dispose()
                            formLogin.mainForm2.Hide()
                            formLogin.mainForm2.Close()
                            formLogin.mainForm2.Dispose()
                        Else
                            Me.Hide()
                            Me.Close()
                            Me.Dispose()
                        End If
                    End If
                    .txtInput.Focus()
                Finally
                    .Dispose()
                End Try
            End With
        End If

    End Sub

End Class
