' Writes payment work items and their results to SQL Server tables. Card charges and gratuities go
' to queue_proc, and API-originated requests go to queue_api, with their outcomes in
' queue_api_response. Finished transactions go to trans, and a per-transaction key goes to
' trans_sk. Each public method opens its own SqlConnection from the stored connection string and
' runs a parameterised INSERT. Most of them then read back the new row's identity on that same
' connection before closing it in Finally. Errors are logged with the statement text held in the
' shared sql field and are not rethrown to the caller.
Imports System.Data.SqlClient


Public Class Transactions

    ''' <summary>
    ''' Reassigned before each statement so the Catch blocks log whichever SQL text was current when
    ''' the error occurred; as an instance field it is shared by every method of one object.
    ''' </summary>
    Private sql As String
    ''' <summary>
    ''' Provides key generation and AES encryption for the card fields and for the stored per-row
    ''' keys.
    ''' </summary>
    Private Sec As New Security
    Private DBConn As New DBConn
    Private DB As Database


    ''' <summary>
    ''' Set once in the constructor; each method builds a new SqlConnection from it instead of
    ''' holding one open between calls.
    ''' </summary>
    Private DBConnStr As String

    Public Sub New(ByVal connStr As String)
        DBConnStr = connStr
        DB = New Database(connStr)
    End Sub


    'Returns the ID of the queued Transaction
    Public Function Queue_Charge(ByVal card_num As String, ByVal expiry As String, ByVal track As String, ByVal amount As Decimal, ByVal card_holder As String, ByVal manual As Boolean, ByVal zip_code As String, ByVal street_address As String, ByVal cvv As String, ByVal terminal_num As String, ByVal proc_term As String, ByVal auto_offline As String) As Integer
        ' If anything throws, the Catch only logs, so the Integer result stays at its default of
        ' 0; callers receive 0 rather than an ID when queueing fails.
        Dim objConn As New SqlConnection(DBConnStr)

        Try
            If objConn.State = ConnectionState.Closed Then objConn.Open()

            ' A Nothing track becomes an empty string so it can be encrypted and stored the same
            ' way as the other card fields.
            If IsNothing(track) Then track = ""

            ' Manual entry is stored here as 1 or 0, whereas CreateTrans stores the same idea as
            ' "Y" or "N".
            Dim i_manual As Integer = 0
            If manual Then i_manual = 1

            ' A fresh key per queued charge: card number, expiry, track and CVV are encrypted with
            ' it, while terminal, amount, holder name, zip and street address are stored as given.
            Dim key As String = Sec.GenerateKey()

            sql = "INSERT INTO queue_proc (action, terminal_num, card_num, expiry, track, amount, card_holder, manual, zip_code, street_address, cvv, status, skey, proc_term, auto_offline) VALUES (@action, @terminal_num, @card_num, @expiry, @track, @amount, @card_holder, @manual, @zip_code, @street_address, @cvv, @status, @skey, @proc_term, @auto_offline)"

            Dim objCmd As New SqlCommand(sql, objConn)
            objCmd.Parameters.AddWithValue("@action", "C")
            objCmd.Parameters.AddWithValue("@terminal_num", terminal_num)
            objCmd.Parameters.AddWithValue("@card_num", Sec.AES_Encrypt(card_num, key))
            objCmd.Parameters.AddWithValue("@expiry", Sec.AES_Encrypt(expiry, key))
            objCmd.Parameters.AddWithValue("@track", Sec.AES_Encrypt(track, key))
            objCmd.Parameters.AddWithValue("@amount", amount)
            objCmd.Parameters.AddWithValue("@card_holder", card_holder)
            objCmd.Parameters.AddWithValue("@manual", i_manual)
            objCmd.Parameters.AddWithValue("@zip_code", zip_code)
            objCmd.Parameters.AddWithValue("@street_address", street_address)
            objCmd.Parameters.AddWithValue("@cvv", Sec.AES_Encrypt(cvv, key))
            ' "O" is the starting status for new queue rows, also used by Queue_Call_Response.
            objCmd.Parameters.AddWithValue("@status", "O")
            ' The per-row key is itself encrypted with a fixed key and saved in skey, so reading
            ' the card fields back means decrypting skey first and then using the result on each
            ' encrypted column.
            objCmd.Parameters.AddWithValue("@skey", Sec.AES_Encrypt(key, "<ENCRYPTION_KEY>"))
            objCmd.Parameters.AddWithValue("@proc_term", proc_term)
            objCmd.Parameters.AddWithValue("@auto_offline", auto_offline)
            objCmd.ExecuteNonQuery()

            ' @@IDENTITY is scoped to the session, so it has to run on the same still-open
            ' connection as the INSERT; the value comes back as a numeric and CInt turns it into
            ' the returned ID.
            sql = "SELECT @@IDENTITY"
            objCmd = New SqlCommand(sql, objConn)
            Return CInt(objCmd.ExecuteScalar())

        Catch ex As Exception
            ErrorLog.AppEventLog(ex, sql)

        Finally
            objConn.Close()
        End Try

    End Function


    'Returns the ID of the queued Transaction
    Public Function Queue_Grat(ByVal trans_id As Integer, ByVal amount As Decimal, ByVal terminal_num As String, ByVal proc_term As String) As Integer
        Dim objConn As New SqlConnection(DBConnStr)

        Try
            If objConn.State = ConnectionState.Closed Then objConn.Open()


            ' Gratuity rows set only action "G", terminal, amount and processing terminal; card,
            ' status and key columns receive no values from this statement.
            sql = "INSERT INTO queue_proc ([action], [terminal_num], [amount], [proc_term]) VALUES (@action, @terminal_num, @amount, @proc_term)"

            Dim objCmd As New SqlCommand(sql, objConn)
            objCmd.Parameters.AddWithValue("@action", "G")
            objCmd.Parameters.AddWithValue("@terminal_num", terminal_num)
            objCmd.Parameters.AddWithValue("@proc_term", proc_term)
            objCmd.Parameters.AddWithValue("@amount", amount)
            objCmd.ExecuteNonQuery()

            sql = "SELECT @@IDENTITY"
            objCmd = New SqlCommand(sql, objConn)
            Return CInt(objCmd.ExecuteScalar())

        Catch ex As Exception
            ErrorLog.AppEventLog(ex, sql)

        Finally
            objConn.Close()
        End Try

    End Function


    ''' <summary>
    ''' Records a completed transaction and returns the new trans row's identity, or 0 if the insert
    ''' or the identity read fails.
    ''' </summary>
    Public Function CreateTrans(ByVal status As String, ByVal response As String, ByVal acctNum As String, ByVal expDate As String, ByVal cardType As String, ByVal tranType As String, ByVal authCode As String, _
                                ByVal amount As Decimal, ByVal reference As String, ByVal manual As Boolean, ByVal invoice As String, ByVal trans_id As String, ByVal card_holder As String, ByVal credit_term As String) As Integer

        Dim objConn As New SqlConnection(DBConnStr)

        Try
            If objConn.State = ConnectionState.Closed Then objConn.Open()

            ' Manual entry is stored in trans as "Y" or "N".
            Dim man As String = "N"
            If manual Then man = "Y"

            ' A Nothing account number or expiry is replaced with an empty string, so those
            ' columns receive "" rather than the value Nothing.
            If IsNothing(acctNum) Then acctNum = ""
            If IsNothing(expDate) Then expDate = ""

            sql = "INSERT INTO trans (status, response, card_holder, acct_num, exp_date, card_type, tran_type, auth, amount, reference, date, invoice, manual, pcc_trans_id, credit_term) VALUES (@status, @response, @card_holder, @acct_num, @exp_date, @card_type, @tran_type, @auth, @amount, @reference, @date, @invoice, @manual, @pcc_trans_id, @credit_term)"

            Dim objCmd As New SqlCommand(sql, objConn)
            objCmd.Parameters.AddWithValue("@status", status)
            objCmd.Parameters.AddWithValue("@response", response)
            objCmd.Parameters.AddWithValue("@card_holder", card_holder)
            objCmd.Parameters.AddWithValue("@acct_num", acctNum)
            objCmd.Parameters.AddWithValue("@exp_date", expDate)
            objCmd.Parameters.AddWithValue("@card_type", cardType)
            objCmd.Parameters.AddWithValue("@tran_type", tranType)
            objCmd.Parameters.AddWithValue("@auth", authCode)
            objCmd.Parameters.AddWithValue("@amount", amount)
            objCmd.Parameters.AddWithValue("@reference", reference)
            ' Local time as a 14-character string, year first on a 24-hour clock, so ordering the
            ' text also orders by time.
            objCmd.Parameters.AddWithValue("@date", Format(Now, "yyyyMMddHHmmss"))
            objCmd.Parameters.AddWithValue("@invoice", invoice)
            objCmd.Parameters.AddWithValue("@manual", man)
            ' The caller's trans_id goes into pcc_trans_id; the value this method returns is the
            ' trans row's own identity, a separate number.
            objCmd.Parameters.AddWithValue("@pcc_trans_id", trans_id)
            objCmd.Parameters.AddWithValue("@credit_term", credit_term)
            objCmd.ExecuteNonQuery()

            'Grab the ID of the Transaction
            sql = "SELECT @@IDENTITY"
            objCmd = New SqlCommand(sql, objConn)
            Return CInt(objCmd.ExecuteScalar())

        Catch ex As Exception
            ErrorLog.AppEventLog(ex, sql)

        Finally
            objConn.Close()

        End Try


    End Function

    Public Function insertKey(ByVal tID As Integer, ByVal key As String) As Boolean
        Dim objConn As New SqlConnection(DBConnStr)

        Try
            If objConn.State = ConnectionState.Closed Then objConn.Open()


            ' The key is encrypted the same way as skey in Queue_Charge before it is stored
            ' against tID. Errors are logged and False is returned.
            sql = "INSERT INTO trans_sk (trans_id, sk) VALUES (@trans_id, @sk)"

            Dim objCmd As New SqlCommand(sql, objConn)
            objCmd.Parameters.AddWithValue("@trans_id", tID)
            ' Unlike Queue_Charge, nothing else is encrypted here; only the supplied key is
            ' protected before storage.
            objCmd.Parameters.AddWithValue("@sk", Sec.AES_Encrypt(key, "<ENCRYPTION_KEY>"))
            objCmd.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            ErrorLog.AppEventLog(ex, sql)
            Return False

        Finally
            objConn.Close()
        End Try
    End Function


    Public Function Queue_Call(ByVal terminal_num As String, ByVal amount As Decimal, ByVal invoice As String, ByVal autoOffline As Boolean) As Integer
        Dim objConn As New SqlConnection(DBConnStr)

        ' Converted before the Try: True gives "Y", False gives "N", matching CreateTrans rather
        ' than the 1/0 form used in Queue_Charge.
        Dim aO As String = "N"
        If autoOffline Then aO = "Y"

        Try
            If objConn.State = ConnectionState.Closed Then objConn.Open()


            ' A plain API request carries terminal, amount, invoice and the auto-offline flag;
            ' outcomes for such rows are recorded by api_id in queue_api_response.
            sql = "INSERT INTO [queue_api] ([terminal_num], [amount], [invoice], [auto_offline]) VALUES (@terminal_num, @amount, @invoice, @auto_offline)"

            Dim objCmd As New SqlCommand(sql, objConn)
            objCmd.Parameters.AddWithValue("@terminal_num", terminal_num)
            objCmd.Parameters.AddWithValue("@amount", amount)
            objCmd.Parameters.AddWithValue("@invoice", invoice)
            objCmd.Parameters.AddWithValue("@auto_offline", aO)
            objCmd.ExecuteNonQuery()

            sql = "SELECT @@IDENTITY"
            objCmd = New SqlCommand(sql, objConn)
            Return CInt(objCmd.ExecuteScalar())

        Catch ex As Exception
            ErrorLog.AppEventLog(ex, sql)

        Finally
            objConn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Adds an outcome row with status "O" linking api_id to pk_id; as a Sub it reports nothing, so
    ''' a failed insert shows only in the error log.
    ''' </summary>
    Public Sub Queue_Call_Response(ByVal api_id As Integer, ByVal pk_id As Integer)
        Dim objConn As New SqlConnection(DBConnStr)

        Try
            If objConn.State = ConnectionState.Closed Then objConn.Open()


            sql = "INSERT INTO [queue_api_response] ([api_id], [pk_id], [status]) VALUES (@api_id, @pk_id, @status)"

            Dim objCmd As New SqlCommand(sql, objConn)
            objCmd.Parameters.AddWithValue("@api_id", api_id)
            objCmd.Parameters.AddWithValue("@pk_id", pk_id)
            objCmd.Parameters.AddWithValue("@status", "O")
            objCmd.ExecuteNonQuery()

        Catch ex As Exception
            ErrorLog.AppEventLog(ex, sql)

        Finally
            objConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Records a cancellation as status "X" for api_id; pk_id is not supplied on this row.
    ''' </summary>
    Public Sub Queue_Call_Cancel(ByVal api_id As Integer)
        Dim objConn As New SqlConnection(DBConnStr)

        Try
            If objConn.State = ConnectionState.Closed Then objConn.Open()


            sql = "INSERT INTO [queue_api_response] ([api_id], [status]) VALUES (@api_id, @status)"

            Dim objCmd As New SqlCommand(sql, objConn)
            objCmd.Parameters.AddWithValue("@api_id", api_id)
            objCmd.Parameters.AddWithValue("@status", "X")
            objCmd.ExecuteNonQuery()

        Catch ex As Exception
            ErrorLog.AppEventLog(ex, sql)

        Finally
            objConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same queue_api table as Queue_Call but marks the row type "G" and stores a
    ''' transaction ID string instead of an invoice or auto-offline flag; returns the new identity,
    ''' or 0 on failure.
    ''' </summary>
    Public Function Queue_Call_Gratuity(ByVal terminal_num As String, ByVal amount As Decimal, ByVal transID As String) As Integer
        Dim objConn As New SqlConnection(DBConnStr)

        Try
            If objConn.State = ConnectionState.Closed Then objConn.Open()


            sql = "INSERT INTO [queue_api] ([terminal_num], [type], [amount], [trans_id]) VALUES (@terminal_num, @type, @amount, @trans_id)"

            Dim objCmd As New SqlCommand(sql, objConn)
            objCmd.Parameters.AddWithValue("@terminal_num", terminal_num)
            objCmd.Parameters.AddWithValue("@type", "G")
            objCmd.Parameters.AddWithValue("@amount", amount)
            objCmd.Parameters.AddWithValue("@trans_id", transID)
            objCmd.ExecuteNonQuery()

            ' Read on the open connection right after the INSERT so the identity belongs to this
            ' row's session.
            sql = "SELECT @@IDENTITY"
            objCmd = New SqlCommand(sql, objConn)
            Return CInt(objCmd.ExecuteScalar())

        Catch ex As Exception
            ErrorLog.AppEventLog(ex, sql)

        Finally
            objConn.Close()
        End Try

    End Function


End Class
