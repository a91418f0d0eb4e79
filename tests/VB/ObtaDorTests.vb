Imports System.Data.SqlClient
Imports Xunit

' ObtaDor's Transactions and Database against a payment database on the SQL Server stand-in, made from
' stubs/PaymentServer/payment_schema.sql.
Public Class ObtaDorTests
    ''' <summary>
    ''' Shared, so the database is created once and every test in this class reads and writes the
    ''' same tables. Each check therefore filters by the id its own call returned, never by
    ''' whole-table counts.
    ''' </summary>
    Private Shared ReadOnly connStr As String = SqlStandIn.CreateDatabase("obtador_tests", "stubs/PaymentServer/payment_schema.sql")
    ''' <summary>
    ''' The key that encrypts the per-row keys (queue_proc.skey, trans_sk.sk). Card columns are
    ''' encrypted with the decrypted row key, so reading a card back takes two decrypts, as the
    ''' first test does.
    ''' </summary>
    Private Const RowKey As String = "<ENCRYPTION_KEY>"
    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so these three objects are fresh per test but all
    ''' point at the one shared database.
    ''' </summary>
    Private ReadOnly tr As New ObtaDor.Transactions(connStr)
    Private ReadOnly db As New ObtaDor.Database(connStr)
    Private ReadOnly sec As New ObtaDor.Security()

    <Fact>
    Public Sub QueueChargeKeepsCardDataEncrypted()
        ' The third argument is Nothing, and the test later shows it is stored as an encrypted
        ' empty string rather than NULL: decrypting the track column with the row key gives "".
        Dim id As Integer = tr.Queue_Charge("4111111111111111", "1228", Nothing, 25.75D, "J SMITH", True, "90210", "1 Main St", "123", "T1", "P1", "N")
        Assert.True(id > 0)
        Dim where As String = " FROM queue_proc WHERE proc_id = " & id
        Dim card As String = db.SelectString("SELECT card_num" & where, 0)
        Assert.NotEqual("4111111111111111", card)
        Dim key As String = sec.AES_Decrypt(db.SelectString("SELECT skey" & where, 0), RowKey)
        Assert.Equal("4111111111111111", sec.AES_Decrypt(card, key))
        Assert.Equal("", sec.AES_Decrypt(db.SelectString("SELECT track" & where, 0), key))
        Assert.Equal(25.75D, CDec(db.SelectString("SELECT amount" & where, 0)))
        ' A charge queues as action C with status O, and the True argument lands in manual as 1.
        ' CONVERT is needed because manual is not a string column and must be joined with '+'.
        Assert.Equal("C|O|1", db.SelectString("SELECT action + '|' + status + '|' + CONVERT(varchar(5), manual)" & where, 0))
    End Sub

    <Fact>
    Public Sub QueueGratuityLeavesCardColumnsToDefaults()
        Dim first As Integer = tr.Queue_Grat(0, 5D, "T1", "P1")
        Dim second As Integer = tr.Queue_Grat(0, 6D, "T1", "P1")
        ' With nothing else inserting in between, Queue_Grat hands out consecutive ids, so the
        ' second is the first plus one.
        Assert.Equal(first + 1, second)
        ' A gratuity sets no card number, so ISNULL turns the NULL card_num into '-' and the row
        ' reads G|O|-.
        Assert.Equal("G|O|-", db.SelectString("SELECT action + '|' + status + '|' + ISNULL(card_num, '-') FROM queue_proc WHERE proc_id = " & second, 0))
    End Sub

    <Fact>
    Public Sub CreateTransAndItsKey()
        ' Nothing is passed where acct_num ends up. The next line reads Y||PCC7, so acct_num is
        ' stored empty, not NULL, because a NULL would turn the whole '+' concatenation into NULL.
        Dim id As Integer = tr.CreateTrans("APPROVED", "AP", Nothing, Nothing, "VISA", "SALE", "A1", 10D, "R1", True, "INV9", "PCC7", "J SMITH", "P1")
        Assert.True(id > 0)
        Assert.Equal("Y||PCC7", db.SelectString("SELECT manual + '|' + acct_num + '|' + pcc_trans_id FROM trans WHERE trans_id = " & id, 0))
        ' Only the length of the stored date is checked: 14 characters.
        Assert.Equal(14, db.SelectString("SELECT [date] FROM trans WHERE trans_id = " & id, 0).Length)
        Assert.True(tr.insertKey(id, "k3y"))
        ' insertKey stores the key encrypted with RowKey, so decrypting it gives back the plain
        ' value passed in.
        Assert.Equal("k3y", sec.AES_Decrypt(db.SelectString("SELECT sk FROM trans_sk WHERE trans_id = " & id, 0), RowKey))
        ' One key per transaction: a second insert is refused by the key, and insertKey logs it and returns False.
        Assert.False(tr.insertKey(id, "other"))
        ' The refused second insert leaves the first key as the only row for the transaction.
        Assert.Equal("1", db.SelectString("SELECT COUNT(*) FROM trans_sk WHERE trans_id = " & id, 0))
    End Sub

    <Fact>
    Public Sub ApiCallResponseWakesTheWaitingDependencyThenCancel()
        ' Passing True stores auto_offline 'Y', and a plain call has type 'C', so the two columns
        ' concatenate to YC.
        Dim apiId As Integer = tr.Queue_Call("T1", 9.5D, "INV1", True)
        Assert.Equal("YC", db.SelectString("SELECT auto_offline + [type] FROM queue_api WHERE api_id = " & apiId, 0))
        ' The SqlDependency built below can only fire once notifications are started for this
        ' connection string. The Finally stops them even if the wait fails.
        Assert.True(db.StartDependency())
        Try
            Dim fired As New Threading.ManualResetEventSlim()
            ' The query names its columns and uses a two-part table name. SQL Server query
            ' notifications require both; a SELECT * or a bare table name would not give a working
            ' subscription.
            Using conn As New SqlConnection(connStr), cmd As New SqlCommand("SELECT [trans_id], [status] FROM dbo.[queue_api_response] WHERE api_id = " & apiId, conn)
                Dim dep As New SqlDependency(cmd)
                AddHandler dep.OnChange, Sub(s, e) fired.Set()
                conn.Open()
                ' Running the command registers the subscription. The reader is closed at once
                ' because only the subscription is wanted.
                cmd.ExecuteReader().Close()
            End Using
            tr.Queue_Call_Response(apiId, 42)
            ' Inserting the response changes the watched result set and raises OnChange. Wait
            ' returns False after 15 seconds, so the test fails instead of hanging.
            Assert.True(fired.Wait(15000))
        Finally
            Assert.True(db.StopDependency())
        End Try
        ' After the cancel, the response carrying 42 still reads O, and exactly one X row with a
        ' NULL pk_id exists for the call.
        tr.Queue_Call_Cancel(apiId)
        Assert.Equal("42", db.SelectString("SELECT pk_id FROM queue_api_response WHERE status = 'O' AND api_id = " & apiId, 0))
        Assert.Equal("1", db.SelectString("SELECT COUNT(*) FROM queue_api_response WHERE status = 'X' AND pk_id IS NULL AND api_id = " & apiId, 0))
        Dim gratId As Integer = tr.Queue_Call_Gratuity("T1", 2.5D, "PCC7")
        ' Queue_Call_Gratuity stores its third argument in trans_id and queues with type G.
        Assert.Equal("G|PCC7", db.SelectString("SELECT [type] + '|' + trans_id FROM queue_api WHERE api_id = " & gratId, 0))
    End Sub

    <Fact>
    Public Sub DatabaseReportsErrorsByItsReturnValues()
        ' SelectString returns "" when the query finds no row, but Nothing when the query itself
        ' fails.
        Assert.Equal("", db.SelectString("SELECT status FROM trans WHERE trans_id = -1", 0))
        Assert.Null(db.SelectString("SELECT no_such_column FROM trans", 0))
        ' NonQuery returns True for an update that touches no rows, and False only when the
        ' statement errors.
        Assert.True(db.NonQuery("UPDATE queue_api SET check_alive = 1 WHERE api_id = -1"))
        Assert.False(db.NonQuery("UPDATE no_such_table SET x = 1"))
        ' Without the payment tables the insert fails and the queued id is 0.
        Assert.Equal(0, New ObtaDor.Transactions(SqlStandIn.ConnectionString("master")).Queue_Grat(0, 1D, "T1", "P1"))
    End Sub
End Class
