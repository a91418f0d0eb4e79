' Stands in for the card-payment server (an outside program) that answers 015 GalleTia's API: it polls the payment
' database's queue_api for new calls (status 'O'), marks each one 'P' and keeps its check_alive heartbeat at 1 while it
' works, then writes a [trans] row and a queue_api_response row through 001 ObtaDor's Transactions. Card calls
' (C charge, R refund, P pre-auth) take the card from the card reader, which here is standard input: one line per card,
' either keyed "NUMBER MMYY [NAME]" or a swiped track ("%B...^NAME^YYMM..." or ";NUMBER=YYMM..."); no card within the
' swipe time cancels the call. The card is queued in queue_proc (encrypted, as ObtaDor does) and approved when it passes
' CardProcessor.CardRules, else declined with the reason. Q (pre-auth completion), G (gratuity), V (void) and O (send an
' offline sale) refer to an earlier trans row by queue_api.trans_id; B settles the approved transactions since the last
' batch. OfflineMode Enabled (2) takes a good card without authorising it (auth "OFFLINE") until an O call sends it.
' Settings: --conn CONNECTION-STRING, else HKCU\SOFTWARE\OCPP (server, uid, pwd, database) through ObtaDor.DBConn;
' --term NAME, the processing terminal (else OCPP "terminal"); --swipe-seconds N (60); --parent PID ends it with PID.
' A missing payment database is made, with its tables from payment_schema.sql.
Imports System.Data.SqlClient
Imports System.Threading
Imports CardProcessor

Module PaymentServer
    Private Const RowKey As String = "<ENCRYPTION_KEY>"
    Private connStr As String
    Private procTerm As String
    Private swipeSeconds As Integer = 60
    Private Tr As ObtaDor.Transactions
    Private ReadOnly Sec As New ObtaDor.Security()
    Private ReadOnly cards As New Concurrent.BlockingCollection(Of String)()
    Private aliveId As Integer

    Function Main(ByVal args() As String) As Integer
        Dim parent As Integer = 0
        For i As Integer = 0 To args.Length - 2
            Select Case args(i)
                Case "--conn" : connStr = args(i + 1)
                Case "--term" : procTerm = args(i + 1)
                Case "--swipe-seconds" : swipeSeconds = CInt(args(i + 1))
                Case "--parent" : parent = CInt(args(i + 1))
            End Select
        Next
        If connStr = "" Then connStr = New ObtaDor.DBConn().returnConnString()
        If connStr = "CONN NOT SET!" Then
            Console.Error.WriteLine("No payment database: give --conn or set HKCU\SOFTWARE\OCPP (server, uid, pwd, database).")
            Return 2
        End If
        If procTerm = "" Then procTerm = New ObtaDor.DBConn().returnTerminal()
        If procTerm = "" Then procTerm = Environment.MachineName
        Tr = New ObtaDor.Transactions(connStr)
        EnsureDatabase()

        Dim reader As New Thread(Sub()
                                     Dim line As String = Console.ReadLine()
                                     While line IsNot Nothing
                                         If line.Trim() <> "" Then cards.Add(line.Trim())
                                         line = Console.ReadLine()
                                     End While
                                 End Sub) With {.IsBackground = True}
        reader.Start()
        Dim heartbeat As New Timer(Sub(state) If aliveId <> 0 Then Exec("UPDATE [queue_api] SET [check_alive] = 1 WHERE [api_id] = @id", "@id", aliveId), Nothing, 0, 500)
        Console.WriteLine("Payment server stand-in serving terminal " & procTerm)

        Do
            If parent <> 0 Then
                Try
                    If Process.GetProcessById(parent).HasExited Then Exit Do
                Catch ex As ArgumentException
                    Exit Do
                End Try
            End If
            Try
                For Each apiCall As DataRow In Rows("SELECT [api_id], [terminal_num], [type], [amount], [invoice], [offline], [trans_id] FROM [queue_api] WHERE [status] = 'O' ORDER BY [api_id]").Rows
                    Dim apiId As Integer = CInt(apiCall("api_id"))
                    If Exec("UPDATE [queue_api] SET [status] = 'P' WHERE [api_id] = @id AND [status] = 'O'", "@id", apiId) = 1 Then
                        aliveId = apiId
                        Try
                            Dim transId As Integer = Serve(apiCall)
                            If transId = 0 Then
                                Tr.Queue_Call_Cancel(apiId)
                            Else
                                Tr.Queue_Call_Response(apiId, transId)
                            End If
                        Finally
                            aliveId = 0
                        End Try
                    End If
                Next
            Catch ex As SqlException
                Console.Error.WriteLine(ex.Message)
            End Try
            Thread.Sleep(300)
        Loop
        heartbeat.Dispose()
        Return 0
    End Function

    ''' <summary>Makes the payment database when it is missing, and its tables from payment_schema.sql (beside the
    ''' program) when queue_api is missing.</summary>
    Private Sub EnsureDatabase()
        Dim csb As New SqlConnectionStringBuilder(connStr)
        Try
            Using con As New SqlConnection(connStr)
                con.Open()
            End Using
        Catch ex As SqlException
            Dim database As String = csb.InitialCatalog
            csb.InitialCatalog = "master"
            Using con As New SqlConnection(csb.ConnectionString)
                con.Open()
                Command(con, "CREATE DATABASE [" & database.Replace("]", "]]") & "]", New Object() {}).ExecuteNonQuery()
            End Using
            SqlConnection.ClearAllPools()
        End Try
        If Scalar("SELECT OBJECT_ID('queue_api')") <> "" Then Return
        Dim script As String = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "payment_schema.sql"))
        Using con As New SqlConnection(connStr)
            con.Open()
            For Each batch As String In Text.RegularExpressions.Regex.Split(script, "^\s*GO\s*$", Text.RegularExpressions.RegexOptions.Multiline Or Text.RegularExpressions.RegexOptions.IgnoreCase)
                If batch.Trim() <> "" Then Command(con, batch, New Object() {}).ExecuteNonQuery()
            Next
        End Using
    End Sub

    ''' <summary>Answers one queue_api call with the id of the trans row holding the outcome (0 cancels the call).</summary>
    Private Function Serve(ByVal c As DataRow) As Integer
        Dim kind As String = CStr(c("type")), amount As Decimal = CDec(c("amount"))
        Dim invoice As String = If(IsDBNull(c("invoice")), "", CStr(c("invoice")))
        Dim term As String = If(IsDBNull(c("terminal_num")), "", CStr(c("terminal_num")))
        Dim ref As Integer = 0
        If Not IsDBNull(c("trans_id")) Then Integer.TryParse(CStr(c("trans_id")), ref)
        Select Case kind
            Case "C", "R", "P"
                Dim tranType As String = If(kind = "C", "SALE", If(kind = "R", "RETURN", "PREAUTH"))
                Console.WriteLine("Terminal " & term & ": swipe or key a card for " & tranType & " " & amount.ToString("0.00"))
                Dim line As String = Nothing
                If Not cards.TryTake(line, swipeSeconds * 1000) Then Return 0
                Dim cardNo As String = "", expiry As String = "", cardHolder As String = "", track As String = ""
                ReadCard(line, cardNo, expiry, cardHolder, track)
                Dim offline As Boolean = CInt(c("offline")) = 2
                Dim procId As Integer = Tr.Queue_Charge(cardNo, expiry, track, amount, cardHolder, track = "", "", "", "", term, procTerm, If(offline, "Y", "N"))
                ' The processor takes the card as queued: decrypted with the row's own key.
                Dim q As DataTable = Rows("SELECT [card_num], [expiry], [skey] FROM [queue_proc] WHERE [proc_id] = @id", "@id", procId)
                Dim key As String = Sec.AES_Decrypt(CStr(q.Rows(0)("skey")), RowKey)
                cardNo = Sec.AES_Decrypt(CStr(q.Rows(0)("card_num")), key)
                expiry = Sec.AES_Decrypt(CStr(q.Rows(0)("expiry")), key)
                Dim why As String = CardRules.DeclineReason(cardNo, expiry, amount)
                Dim auth As String = If(why IsNot Nothing, "", If(offline, "OFFLINE", CardRules.NewAuthCode()))
                Dim id As Integer = Record(If(why Is Nothing, "APPROVED", "DECLINED"), If(why, If(offline, "OFFLINE", "APPROVED")), cardNo, expiry, tranType, auth, amount, "", track = "", invoice, CStr(procId), cardHolder)
                Exec("UPDATE [queue_proc] SET [status] = 'C' WHERE [proc_id] = @id", "@id", procId)
                Return id
            Case "B"
                Return Batch()
        End Select

        ' The calls that refer to an earlier transaction.
        Dim t As DataTable = Rows("SELECT [status], [response], [tran_type], [amount], [card_holder], [exp_date], [invoice], [manual], [auth] FROM [trans] WHERE [trans_id] = @id", "@id", ref)
        Dim fault As String = Nothing
        If t.Rows.Count = 0 OrElse CStr(t.Rows(0)("status")) <> "APPROVED" Then
            fault = "TRANSACTION NOT FOUND"
        ElseIf Rows("SELECT [trans_id] FROM [trans] WHERE [reference] = @ref AND [tran_type] = 'VOID'", "@ref", CStr(ref)).Rows.Count > 0 Then
            fault = "TRANSACTION VOIDED"
        ElseIf Rows("SELECT [trans_id] FROM [trans] WHERE [tran_type] = 'BATCH' AND [credit_term] = @term AND [trans_id] > @id", "@term", procTerm, "@id", ref).Rows.Count > 0 Then
            fault = "TRANSACTION SETTLED"
        End If
        Dim o As DataRow = If(t.Rows.Count > 0, t.Rows(0), Nothing)
        Dim origType As String = If(o Is Nothing, "", CStr(o("tran_type")))
        If fault Is Nothing Then
            Select Case kind
                Case "Q"
                    If origType <> "PREAUTH" OrElse Rows("SELECT [trans_id] FROM [trans] WHERE [reference] = @ref AND [tran_type] = 'POSTAUTH'", "@ref", CStr(ref)).Rows.Count > 0 Then fault = "NO OPEN PRE-AUTH"
                Case "G"
                    If origType <> "SALE" AndAlso origType <> "POSTAUTH" Then fault = "NO GRATUITY ON " & origType
                Case "O"
                    If CStr(o("auth")) <> "OFFLINE" Then fault = "NOT AN OFFLINE SALE"
                Case "V"
                Case Else
                    fault = "UNKNOWN CALL " & kind
            End Select
        End If
        If fault IsNot Nothing Then Return Record("ERROR", fault, Nothing, "", kind, "", amount, CStr(ref), False, invoice, "", "")

        Dim number As String = Sec.AES_Decrypt(Scalar("SELECT [acct_num] FROM [trans] WHERE [trans_id] = @id", "@id", ref), Sec.AES_Decrypt(Scalar("SELECT [sk] FROM [trans_sk] WHERE [trans_id] = @id", "@id", ref), RowKey))
        Dim holder As String = If(IsDBNull(o("card_holder")), "", CStr(o("card_holder")))
        Dim manual As Boolean = CStr(o("manual")) = "Y"
        Select Case kind
            Case "Q"
                Return Record("APPROVED", "APPROVED", number, CStr(o("exp_date")), "POSTAUTH", CStr(o("auth")), amount, CStr(ref), manual, invoice, "", holder)
            Case "G"
                Tr.Queue_Grat(ref, amount, term, procTerm)
                Exec("UPDATE [queue_proc] SET [status] = 'C' WHERE [action] = 'G' AND [status] = 'O' AND [proc_term] = @term", "@term", procTerm)
                Return Record("APPROVED", "GRATUITY ADDED", number, CStr(o("exp_date")), "GRATUITY", CardRules.NewAuthCode(), amount, CStr(ref), manual, CStr(o("invoice")), "", holder)
            Case "V"
                Return Record("VOID", "VOIDED", number, CStr(o("exp_date")), "VOID", CStr(o("auth")), CDec(o("amount")), CStr(ref), manual, CStr(o("invoice")), "", holder)
            Case Else ' "O": the stored sale goes to the processor now and its row takes the answer.
                Dim why As String = CardRules.DeclineReason(number, CStr(o("exp_date")), CDec(o("amount")))
                Exec("UPDATE [trans] SET [status] = @s, [response] = @r, [auth] = @a WHERE [trans_id] = @id",
                     "@s", If(why Is Nothing, "APPROVED", "DECLINED"), "@r", If(why, "APPROVED"), "@a", If(why Is Nothing, CardRules.NewAuthCode(), ""), "@id", ref)
                Return ref
        End Select
    End Function

    ''' <summary>Settles what this terminal approved since its last batch: sales and completions with their latest tip,
    ''' less returns, leaving out what was voided; the batch row holds the net total and the item count.</summary>
    Private Function Batch() As Integer
        Dim open As DataTable = Rows("SELECT [trans_id], [status], [tran_type], [amount], [reference] FROM [trans] WHERE [credit_term] = @term AND [trans_id] > " &
                                     "ISNULL((SELECT MAX([trans_id]) FROM [trans] WHERE [tran_type] = 'BATCH' AND [credit_term] = @term), 0) ORDER BY [trans_id]", "@term", procTerm)
        Dim list = open.Rows.Cast(Of DataRow)().ToList()
        Dim items As Integer = 0, total As Decimal = 0
        For Each r As DataRow In list
            Dim id As String = CStr(r("trans_id")), type As String = CStr(r("tran_type"))
            If CStr(r("status")) <> "APPROVED" OrElse list.Any(Function(v) CStr(v("tran_type")) = "VOID" AndAlso CStr(v("reference")) = id) Then Continue For
            If type = "SALE" OrElse type = "POSTAUTH" Then
                items += 1
                total += CDec(r("amount")) + list.Where(Function(g) CStr(g("tran_type")) = "GRATUITY" AndAlso CStr(g("reference")) = id).Select(Function(g) CDec(g("amount"))).LastOrDefault()
            ElseIf type = "RETURN" Then
                items += 1
                total -= CDec(r("amount"))
            End If
        Next
        Return Record("APPROVED", items & " ITEMS SETTLED, NET " & total.ToString("0.00", Globalization.CultureInfo.InvariantCulture), Nothing, "", "BATCH", "", total, "", False, "", "", "")
    End Function

    ''' <summary>Writes a trans row through ObtaDor: the card number encrypted under a key of its own, kept in trans_sk.</summary>
    Private Function Record(ByVal status As String, ByVal response As String, ByVal number As String, ByVal expiry As String, ByVal tranType As String, ByVal auth As String,
                            ByVal amount As Decimal, ByVal reference As String, ByVal manual As Boolean, ByVal invoice As String, ByVal pccId As String, ByVal holder As String) As Integer
        Dim key As String = Sec.GenerateKey()
        Dim id As Integer = Tr.CreateTrans(status, response, If(number Is Nothing, Nothing, Sec.AES_Encrypt(number, key)), expiry, CardRules.CardType(number), tranType, auth, amount, reference, manual, invoice, pccId, holder, procTerm)
        If number IsNot Nothing Then Tr.insertKey(id, key)
        Exec("UPDATE [trans] SET [last4] = @last4 WHERE [trans_id] = @id", "@last4", CardRules.Last4(number), "@id", id)
        Return id
    End Function

    Private Sub ReadCard(ByVal line As String, ByRef number As String, ByRef expiry As String, ByRef holder As String, ByRef track As String)
        If line.StartsWith("%") OrElse line.StartsWith(";") Then
            track = line
            Dim f() As String = line.TrimStart("%"c, ";"c, "B"c, "b"c).Split("^"c, "="c)
            number = f(0)
            If f.Length > 2 Then holder = f(1).Trim()
            Dim yymm As String = If(f.Length > 1, f(If(f.Length = 2, 1, 2)), "")
            If yymm.Length >= 4 Then expiry = yymm.Substring(2, 2) & yymm.Substring(0, 2)
        Else
            Dim f() As String = line.Split(New Char() {" "c}, 3, StringSplitOptions.RemoveEmptyEntries)
            number = f(0)
            If f.Length > 1 Then expiry = f(1)
            If f.Length > 2 Then holder = f(2)
        End If
    End Sub

    Private Function Command(ByVal con As SqlConnection, ByVal sql As String, ByVal args() As Object) As SqlCommand
        Dim cmd As New SqlCommand(sql, con)
        For i As Integer = 0 To args.Length - 2 Step 2
            cmd.Parameters.AddWithValue(CStr(args(i)), args(i + 1))
        Next
        Return cmd
    End Function

    Private Function Rows(ByVal sql As String, ByVal ParamArray args() As Object) As DataTable
        Using con As New SqlConnection(connStr)
            con.Open()
            Dim dt As New DataTable()
            Using rd As SqlDataReader = Command(con, sql, args).ExecuteReader()
                dt.Load(rd)
            End Using
            Return dt
        End Using
    End Function

    Private Function Scalar(ByVal sql As String, ByVal ParamArray args() As Object) As String
        Dim t As DataTable = Rows(sql, args)
        Return If(t.Rows.Count = 0 OrElse IsDBNull(t.Rows(0)(0)), "", CStr(t.Rows(0)(0)))
    End Function

    Private Function Exec(ByVal sql As String, ByVal ParamArray args() As Object) As Integer
        Try
            Using con As New SqlConnection(connStr)
                con.Open()
                Return Command(con, sql, args).ExecuteNonQuery()
            End Using
        Catch ex As SqlException
            Console.Error.WriteLine(ex.Message)
            Return 0
        End Try
    End Function
End Module
