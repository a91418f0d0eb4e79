' Runs card payment operations by writing a request row to queue_api through API_Calls, then
' waiting for another process to post the outcome in queue_api_response and trans. Each public
' operation stores the new request id in the shared api_id field, calls GetCallResult once, and
' then loops until the shared result field is set. GetCallResult reads any finished response and
' also registers a SqlDependency whose change callback reruns it, so result is usually filled in
' from the notification thread while the caller loops. The loops end with a TIMEOUT Response when
' the check_alive heartbeat or the queue status shows the request is not being worked on in time.
' Because api_id and result are instance fields, a second operation started on the same object
' while one is waiting would overwrite them.
Imports System.Data.SqlClient

Public Class API
    ''' <summary>
    ''' DB runs the SQL strings built in this class; APICall writes request rows and returns their
    ''' api_id. SetServer rebuilds both.
    ''' </summary>
    Private DB As Database
    Private APICall As API_Calls
    Private DBConn As New DBConn
    ''' <summary>
    ''' Id of the queue_api row for the operation in progress. GetCallResult and its notification
    ''' callback read it, so it must be set before GetCallResult is called.
    ''' </summary>
    Dim api_id As Integer

    ''' <summary>
    ''' Outcome of the current operation. The waiting loops poll it until it is non-Nothing;
    ''' GetCallResult, possibly on a notification thread, or a timeout check sets it.
    ''' </summary>
    Dim result As Response = Nothing

    Dim Sec As New Security()
    Dim processing As Boolean = False

    ''' <summary>
    ''' Passed unchanged to the charge, refund and pre-auth queue calls.
    ''' </summary>
    Public Enum OfflineMode
        Disabled = 0
        Auto = 1
        Enabled = 2
    End Enum

    ''' <summary>
    ''' Both helpers take their connection string from DBConn when they are built.
    ''' </summary>
    Public Sub New()
        DB = New Database(DBConn.returnConnString())
        APICall = New API_Calls(DBConn.returnConnString())
    End Sub

    ''' <summary>
    ''' Writes serverConnStr as "server" and term_num as "proc_term", then recreates DB, APICall and
    ''' Sec so they are built from what DBConn.returnConnString returns after the write.
    ''' </summary>
    Public Sub SetServer(ByVal serverConnStr As String, ByVal term_num As String)
        ' The CYBEMEX key must already exist under HKCU\SOFTWARE. OpenSubKey does not create it,
        ' and the failure is only logged.
        Dim software_key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE", True)

        Try
            ' If the subkey is absent, myKey is Nothing and SetValue throws, skipping both writes.
            Dim myKey As Microsoft.Win32.RegistryKey = software_key.OpenSubKey("CYBEMEX", True)
            myKey.SetValue("server", serverConnStr)
            myKey.SetValue("proc_term", term_num)
            software_key.Close()
            myKey.Close()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, "") 'Writes exception details to Windows Event Log
        Finally
            If (software_key IsNot Nothing) Then software_key.Close()
        End Try

        ' Runs whether or not the registry write succeeded.
        DB = New Database(DBConn.returnConnString())
        APICall = New API_Calls(DBConn.returnConnString())
        Sec = New Security()
    End Sub

    ''' <summary>
    ''' OpenConn and CloseConn only forward to DB's dependency start and stop and return its
    ''' Boolean.
    ''' </summary>
    Public Function OpenConn() As Boolean
        Return DB.StartDependency()
    End Function

    Public Function CloseConn() As Boolean
        Return DB.StopDependency()
    End Function

    ''' <summary>
    ''' Queues a card charge, or reuses a pending one, and blocks until a Response arrives or the
    ''' heartbeat has been lost for more than 15 seconds; the queue row is then marked 'C'.
    ''' </summary>
    Public Function ChargeCard(ByVal amount As Decimal, ByVal invoice As String, ByVal offline As OfflineMode) As Response
        ' Zero or negative amounts, such as 0.00 or -5.00, return INVALID AMOUNT at once and
        ' nothing is queued.
        If (amount <= 0) Then
            result = New Response("INVALID AMOUNT", "Enter an amount greater than 0.00.", amount, "", "", "", 0, "", "", 0, "", "", "", "")
            Return result
        Else
            ' Looks for a charge request for this terminal still in status 'P'; if one exists, its
            ' api_id is reused instead of queuing another, so a repeated charge call resumes
            ' waiting on the earlier request.
            Dim call_exists As String = "SELECT [api_id] FROM [queue_api] WHERE [type] = 'C' AND [status] = 'P' AND [terminal_num] = " & DBConn.returnTerminal()

            result = Nothing
            If (DB.NumRows(call_exists) <> 0) Then
                ' SelectString returns text; assigning it to the Integer field converts it
                ' implicitly.
                api_id = DB.SelectString(call_exists, 0)
            Else
                api_id = APICall.Queue_Call_Charge(DBConn.returnTerminal(), amount, invoice, offline)
            End If

            ' This first call reads any response already posted and subscribes to changes; later
            ' responses arrive through getCallResult_onchange, which sets result while this loop
            ' waits.
            GetCallResult()

            Dim startTime As DateTime = Now
            Dim alive As Boolean = True


            ' Each pass clears check_alive to 0, so another process must set it non-zero again
            ' between passes. Example: if check_alive reads 0 at t=0 and on every pass after, the
            ' first pass past t=15 s sets TIMEOUT and the loop ends after that pass.
            While IsNothing(result)
                If (alive = False) Then
                    Dim StopTime As DateTime = Now
                    Dim ElapsedTime As TimeSpan = StopTime.Subtract(startTime)

                    If (ElapsedTime.TotalSeconds > 15) Then result = New Response("TIMEOUT", "Could not receive response from Payment Server in the time allocated.", amount, "", "", "", 0, "", "", 0, "", "", "", "")
                End If

                Dim check_alive As String = "SELECT [check_alive] FROM [queue_api] WHERE [api_id] = " & api_id

                ' Only the change from alive to dead resets startTime; repeated 0 readings keep
                ' the first start, so the timeout counts from the first missed heartbeat. An
                ' api_id of 0 is treated as dead.
                If (DB.SelectString(check_alive, 0) = "0" Or api_id = 0) Then
                    If (alive) Then
                        alive = False
                        startTime = Now
                    End If
                Else
                    ' A non-zero reading revives the request, so a later loss restarts the
                    ' 15-second count from zero.
                    alive = True
                    ' Clearing the flag consumes this heartbeat; if it is not set again before the
                    ' next pass, that pass reads 0.
                    check_alive = "UPDATE [queue_api] SET [check_alive] = 0 WHERE [api_id] = " & api_id
                    DB.NonQuery(check_alive)
                End If

                ' With 1.5-second passes, the timeout shows on the first pass more than 15 seconds
                ' after the first 0 reading, so after about 15 to 16.5 seconds.
                Threading.Thread.Sleep(1500)
            End While

            ' Marks the request complete, including after a TIMEOUT, so the 'P' lookup above will
            ' not reuse it.
            Dim update_call As String = "UPDATE [queue_api] SET [status] = 'C' WHERE [api_id] = " & api_id
            DB.NonQuery(update_call)

            Return result
        End If
    End Function

    ''' <summary>
    ''' Same queue-and-wait pattern as ChargeCard with a 10-second heartbeat limit, but without the
    ''' amount check, the pending-request reuse, the pause between passes or the final status
    ''' update.
    ''' </summary>
    Public Function RefundCard(ByVal amount As Decimal, ByVal invoice As String, ByVal offline As OfflineMode) As Response

        result = Nothing
        api_id = APICall.Queue_Call_Refund(DBConn.returnTerminal(), amount, invoice, offline)
        GetCallResult()

        Dim startTime As DateTime = Now
        Dim alive As Boolean = True

        While IsNothing(result)
            If (alive = False) Then
                Dim StopTime As DateTime = Now
                Dim ElapsedTime As TimeSpan = StopTime.Subtract(startTime)

                If (ElapsedTime.TotalSeconds > 10) Then result = New Response("TIMEOUT", "Could not receive response from Payment Server in the time allocated.", amount, "", "", "", 0, "", "", 0, "", "", "", "")
            End If

            Dim check_alive As String = "SELECT [check_alive] FROM [queue_api] WHERE [api_id] = " & api_id

            If (DB.SelectString(check_alive, 0) = "0" Or api_id = 0) Then
                If (alive) Then
                    alive = False
                    startTime = Now
                End If
            Else
                alive = True
                check_alive = "UPDATE [queue_api] SET [check_alive] = 0 WHERE [api_id] = " & api_id
                DB.NonQuery(check_alive)
            End If

        End While

        Return result
    End Function

    ''' <summary>
    ''' Queues a pre-authorisation; the wait is identical to RefundCard.
    ''' </summary>
    Public Function PreAuthCard(ByVal amount As Decimal, ByVal invoice As String, ByVal offline As OfflineMode) As Response

        result = Nothing
        api_id = APICall.Queue_Call_PreAuth(DBConn.returnTerminal(), amount, invoice, offline)
        GetCallResult()

        Dim startTime As DateTime = Now
        Dim alive As Boolean = True

        While IsNothing(result)
            If (alive = False) Then
                Dim StopTime As DateTime = Now
                Dim ElapsedTime As TimeSpan = StopTime.Subtract(startTime)

                If (ElapsedTime.TotalSeconds > 10) Then result = New Response("TIMEOUT", "Could not receive response from Payment Server in the time allocated.", amount, "", "", "", 0, "", "", 0, "", "", "", "")
            End If

            Dim check_alive As String = "SELECT [check_alive] FROM [queue_api] WHERE [api_id] = " & api_id

            If (DB.SelectString(check_alive, 0) = "0" Or api_id = 0) Then
                If (alive) Then
                    alive = False
                    startTime = Now
                End If
            Else
                alive = True
                check_alive = "UPDATE [queue_api] SET [check_alive] = 0 WHERE [api_id] = " & api_id
                DB.NonQuery(check_alive)
            End If

        End While

        Return result
    End Function

    ''' <summary>
    ''' Queues a charge against the earlier transaction trans_id; the wait is identical to
    ''' RefundCard.
    ''' </summary>
    Public Function PreAuthCharge(ByVal amount As Decimal, ByVal invoice As String, ByVal offline As OfflineMode, ByVal trans_id As String) As Response

        result = Nothing
        api_id = APICall.Queue_Call_PreAuthCharge(DBConn.returnTerminal(), amount, invoice, offline, trans_id)
        GetCallResult()

        Dim startTime As DateTime = Now
        Dim alive As Boolean = True

        While IsNothing(result)
            If (alive = False) Then
                Dim StopTime As DateTime = Now
                Dim ElapsedTime As TimeSpan = StopTime.Subtract(startTime)

                If (ElapsedTime.TotalSeconds > 10) Then result = New Response("TIMEOUT", "Could not receive response from Payment Server in the time allocated.", amount, "", "", "", 0, "", "", 0, "", "", "", "")
            End If

            Dim check_alive As String = "SELECT [check_alive] FROM [queue_api] WHERE [api_id] = " & api_id

            If (DB.SelectString(check_alive, 0) = "0" Or api_id = 0) Then
                If (alive) Then
                    alive = False
                    startTime = Now
                End If
            Else
                alive = True
                check_alive = "UPDATE [queue_api] SET [check_alive] = 0 WHERE [api_id] = " & api_id
                DB.NonQuery(check_alive)
            End If

        End While

        Return result
    End Function

    ''' <summary>
    ''' Queues processing of the stored transaction trans_id; a TIMEOUT here reports an amount of 0
    ''' because none is passed in.
    ''' </summary>
    Public Function ProcessOffline(ByVal trans_id As String) As Response

        result = Nothing
        api_id = APICall.Queue_Call_Offline(DBConn.returnTerminal(), trans_id)
        GetCallResult()

        Dim startTime As DateTime = Now
        Dim alive As Boolean = True

        While IsNothing(result)
            If (alive = False) Then
                Dim StopTime As DateTime = Now
                Dim ElapsedTime As TimeSpan = StopTime.Subtract(startTime)

                If (ElapsedTime.TotalSeconds > 10) Then result = New Response("TIMEOUT", "Could not receive response from Payment Server in the time allocated.", 0, "", "", "", 0, "", "", 0, "", "", "", "")
            End If

            Dim check_alive As String = "SELECT [check_alive] FROM [queue_api] WHERE [api_id] = " & api_id

            If (DB.SelectString(check_alive, 0) = "0" Or api_id = 0) Then
                If (alive) Then
                    alive = False
                    startTime = Now
                End If
            Else
                alive = True
                check_alive = "UPDATE [queue_api] SET [check_alive] = 0 WHERE [api_id] = " & api_id
                DB.NonQuery(check_alive)
            End If

        End While

        Return result
    End Function

    ''' <summary>
    ''' Waits in two stages instead of using the heartbeat: queue_api.status is checked once more
    ''' than 15 seconds have passed, then again once more than 60 seconds have passed, both counted
    ''' from the same start.
    ''' </summary>
    Public Function AddGratuity(ByVal amount As Decimal, ByVal transID As String, ByVal proc_term As String) As Response
        result = Nothing
        ' Queued for the caller-supplied proc_term rather than DBConn.returnTerminal().
        api_id = APICall.Queue_Call_Gratuity(proc_term, amount, transID)
        GetCallResult()

        Dim startTime As DateTime = Now
        Dim success As Boolean = False

        While IsNothing(result)
            Dim stopTime As DateTime = Now
            Dim elapsedTime As TimeSpan = stopTime.Subtract(startTime)

            'Error Validation
            If (elapsedTime.TotalSeconds > 15 And success = False) Then
                Dim status As String = "SELECT [status] FROM [queue_api] WHERE [api_id] = " & api_id
                ' A status of 'O' or empty ends the wait with TIMEOUT; any other status sets
                ' success and moves to the second stage. Example: status 'P' at 16 s gives
                ' success, and an empty status at 61 s then gives TIMEOUT.
                If (DB.SelectString(status, 0) = "O" Or DB.SelectString(status, 0) = "") Then
                    result = New Response("TIMEOUT", "Could not receive response from CYBEMEX in the time allocated.", amount, "", "", "", 0, "", "", 0, "", "", "", "")
                Else
                    success = True
                End If
            ElseIf (elapsedTime.TotalSeconds > 60 And success = True) Then
                Dim status As String = "SELECT [status] FROM [queue_api] WHERE [api_id] = " & api_id
                ' Once success is set, only an empty status ends the wait; a non-empty status
                ' leaves result Nothing, so the loop continues until GetCallResult supplies a
                ' response.
                If (DB.SelectString(status, 0) = "") Then
                    result = New Response("TIMEOUT", "Could not receive response from CYBEMEX in the time allocated.", amount, "", "", "", 0, "", "", 0, "", "", "", "")
                End If
            End If
        End While

        Return result
    End Function

    ''' <summary>
    ''' Same two-stage wait as AddGratuity with longer limits: 30 seconds before the first status
    ''' check and 600 seconds before an empty status times out.
    ''' </summary>
    Public Function BatchTransactions() As Response
        result = Nothing
        api_id = APICall.Queue_Call_Batch(DBConn.returnTerminal())
        GetCallResult()

        Dim startTime As DateTime = Now
        Dim success As Boolean = False

        While IsNothing(result)
            Dim stopTime As DateTime = Now
            Dim elapsedTime As TimeSpan = stopTime.Subtract(startTime)

            If (elapsedTime.TotalSeconds > 30 And success = False) Then
                Dim status As String = "SELECT [status] FROM [queue_api] WHERE [api_id] = " & api_id
                If (DB.SelectString(status, 0) = "O" Or DB.SelectString(status, 0) = "") Then
                    result = New Response("TIMEOUT", "Could not receive response from CYBEMEX in the time allocated.", 0, "", "", "", 0, "", "", 0, "", "", "", "")
                Else
                    success = True
                End If
            ElseIf (elapsedTime.TotalSeconds > 600 And success = True) Then
                Dim status As String = "SELECT [status] FROM [queue_api] WHERE [api_id] = " & api_id
                If (DB.SelectString(status, 0) = "") Then
                    result = New Response("TIMEOUT", "Could not receive response from CYBEMEX in the time allocated.", 0, "", "", "", 0, "", "", 0, "", "", "", "")
                End If
            End If
        End While

        Return result
    End Function

    ''' <summary>
    ''' Same two-stage wait and limits as AddGratuity, queued for the caller's proc_term.
    ''' </summary>
    Public Function VoidTransaction(ByVal transID As String, ByVal proc_term As String) As Response
        result = Nothing
        api_id = APICall.Queue_Call_Void(proc_term, transID)
        GetCallResult()

        Dim startTime As DateTime = Now
        Dim success As Boolean = False

        While IsNothing(result)
            Dim stopTime As DateTime = Now
            Dim elapsedTime As TimeSpan = stopTime.Subtract(startTime)

            'Error Validation
            If (elapsedTime.TotalSeconds > 15 And success = False) Then
                Dim status As String = "SELECT [status] FROM [queue_api] WHERE [api_id] = " & api_id
                If (DB.SelectString(status, 0) = "O" Or DB.SelectString(status, 0) = "") Then
                    result = New Response("TIMEOUT", "Could not receive response from CYBEMEX in the time allocated.", 0, "", "", "", 0, "", "", 0, "", "", "", "")
                Else
                    success = True
                End If
            ElseIf (elapsedTime.TotalSeconds > 60 And success = True) Then
                Dim status As String = "SELECT [status] FROM [queue_api] WHERE [api_id] = " & api_id
                If (DB.SelectString(status, 0) = "") Then
                    result = New Response("TIMEOUT", "Could not receive response from CYBEMEX in the time allocated.", 0, "", "", "", 0, "", "", 0, "", "", "", "")
                End If
            End If
        End While

        Return result
    End Function

    ''' <summary>
    ''' Reads the response for the current api_id into result and subscribes a SqlDependency so the
    ''' query reruns when matching rows change. If no row is ready, it returns and leaves result
    ''' Nothing.
    ''' </summary>
    Public Sub GetCallResult()
        Dim pcc_TransID As String, status As String, responseText As String, amount As Decimal, auth As String, tran_type As String, manual_flag As Integer, oc_TransID As Integer, card_type As String, invoice As String, card_holder As String, card_type2 As String, credit_term As String, last4 As String
        Try
            Using sqlConn As New SqlConnection(DBConn.returnConnString())
                Using cmd As SqlCommand = sqlConn.CreateCommand()
                    cmd.CommandType = CommandType.Text
                    ' Only rows in status 'O' or 'X' match; once a row is set to 'C' below, it
                    ' drops out, so a later notification does not rebuild the same result.
                    cmd.CommandText = "SELECT [trans_id], [status] FROM dbo.[queue_api_response] " & "WHERE ([status] = 'O' OR [status] = 'X') AND api_id = " & api_id

                    ' Clearing Notification lets the new SqlDependency attach its own request; it
                    ' has to be bound before ExecuteReader for the subscription to register.
                    cmd.Notification = Nothing
                    Dim SQLDep As New SqlDependency(cmd)
                    ' The callback reruns this method, which creates a fresh dependency, because
                    ' each SqlDependency fires at most once.
                    AddHandler SQLDep.OnChange, AddressOf getCallResult_onchange

                    sqlConn.Open()
                    Dim reader As SqlDataReader = cmd.ExecuteReader()
                    Try
                        While reader.Read()

                            ' 'X' produces a CANCELED Response with no transaction data.
                            If (reader.GetString(1) = "X") Then
                                result = New Response("CANCELED", "Canceled by user.", 0, "", "", "", 0, "", "", 0, "", "", "", "")
                            Else
                                ' The trans_id from the response row keys the lookup in the trans
                                ' table.
                                oc_TransID = CType(reader.GetValue(0), Integer)

                                'Get the approval from the database if it is an approval
                                Dim call_response As String = "SELECT [status], [response], [amount], [auth], [pcc_trans_id], [tran_type], [manual], [card_type], [invoice], [card_holder], [card_type], [credit_term], [last4] FROM [trans] WHERE [trans_id] = " & oc_TransID

                                ' Columns are read by position 0 to 12; index 10 is card_type
                                ' again and is stored as card_type2. The amount text converts
                                ' implicitly to Decimal.
                                status = DB.SelectString(call_response, 0)
                                responseText = DB.SelectString(call_response, 1)
                                amount = DB.SelectString(call_response, 2)
                                auth = DB.SelectString(call_response, 3)
                                pcc_TransID = DB.SelectString(call_response, 4)
                                tran_type = DB.SelectString(call_response, 5)
                                manual_flag = 0
                                ' The manual column maps 'Y' to 1; any other value, including
                                ' empty, gives 0.
                                If (DB.SelectString(call_response, 6) = "Y") Then manual_flag = 1
                                card_type = DB.SelectString(call_response, 7)
                                invoice = DB.SelectString(call_response, 8)
                                card_holder = DB.SelectString(call_response, 9)
                                card_type2 = DB.SelectString(call_response, 10)
                                credit_term = DB.SelectString(call_response, 11)
                                last4 = DB.SelectString(call_response, 12)

                                'Update response in DB to complete
                                call_response = "UPDATE [queue_api_response] SET [status] = 'C' WHERE [status] = 'O' AND [api_id] = " & api_id
                                ' Marks this api_id's open response rows 'C' so they no longer
                                ' match the notification query.
                                DB.NonQuery(call_response)

                                ' Response takes oc_TransID tenth, and last4 before card_type2 and
                                ' credit_term, an order unlike the SELECT's; keep it matched to
                                ' the Response constructor.
                                result = New Response(status, responseText, amount, auth, pcc_TransID, tran_type, manual_flag, card_type, invoice, oc_TransID, card_holder, last4, card_type2, credit_term)
                            End If

                        End While
                    Finally
                        If (reader IsNot Nothing) Then
                            reader.Dispose()
                        End If
                    End Try
                End Using
            End Using
        Catch ex As Exception
            ' Errors, such as a trans_id that does not convert to Integer, are logged and leave
            ' result unchanged, so the caller keeps waiting or times out.
            ErrorLog.AppEventLog(ex, "") 'Writes exception details to Windows Event Log
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the SqlDependency notification thread: it refreshes result, then detaches itself
    ''' from the dependency that fired.
    ''' </summary>
    Private Sub getCallResult_onchange(ByVal sender As Object, ByVal e As SqlNotificationEventArgs)
        GetCallResult()
        Dim SQLDep As SqlDependency = DirectCast(sender, SqlDependency)
        RemoveHandler SQLDep.OnChange, AddressOf getCallResult_onchange
    End Sub

    ''' <summary>
    ''' Builds a Response from trans for a known id without queuing or waiting, using the same
    ''' column mapping as GetCallResult.
    ''' </summary>
    Public Function GetResponseByTransID(ByVal ocTransID As Integer) As Response
        Dim pcc_TransID As String, status As String, responseText As String, amount As Decimal, auth As String, tran_type As String, manual_flag As Integer, card_type As String, invoice As String, card_holder As String, card_type2 As String, credit_term As String, last4 As String

        'Get response from trans
        Dim call_response As String = "SELECT [status], [response], [amount], [auth], [pcc_trans_id], [tran_type], [manual], [card_type], [invoice], [card_holder], [card_type], [credit_term], [last4] FROM [trans] WHERE [trans_id] = " & ocTransID

        status = DB.SelectString(call_response, 0)
        responseText = DB.SelectString(call_response, 1)
        amount = DB.SelectString(call_response, 2)
        auth = DB.SelectString(call_response, 3)
        pcc_TransID = DB.SelectString(call_response, 4)
        tran_type = DB.SelectString(call_response, 5)
        manual_flag = 0
        If (DB.SelectString(call_response, 6) = "Y") Then manual_flag = 1
        card_type = DB.SelectString(call_response, 7)
        invoice = DB.SelectString(call_response, 8)
        card_holder = DB.SelectString(call_response, 9)
        card_type2 = DB.SelectString(call_response, 10)
        credit_term = DB.SelectString(call_response, 11)
        last4 = DB.SelectString(call_response, 12)

        'Update response in DB to complete
        call_response = "UPDATE [queue_api_response] SET [status] = 'C' WHERE [status] = 'O' AND [api_id] = " & api_id
        ' Completes the open response rows for the api_id field, that is the last request queued
        ' on this object, not rows tied to ocTransID.
        DB.NonQuery(call_response)

        Return New Response(status, responseText, amount, auth, pcc_TransID, tran_type, manual_flag, card_type, invoice, ocTransID, card_holder, last4, card_type2, credit_term)
    End Function

End Class
