Imports System.IO
Imports Xunit

' The card-payment queue as MiraZo uses it: GalleTia's API against the payment-server stand-in
' (stubs/PaymentServer), both on a payment database on the SQL Server stand-in. GalleTia finds the
' database through HKCU\SOFTWARE\CYBEMEX; the server is started here on that database and is fed
' cards on its standard input, as a card reader would. MiraZo's checkout on this queue (CheckoutTests) also
' points HKCU\SOFTWARE\MELRATRA, so these tests share its collection.
<Collection("HKCU\SOFTWARE\MELRATRA")>
Public Class PaymentTests
    Friend Const Good As String = "4111111111111111 1230 J SMITH"
    Friend Shared ReadOnly server As Process = StartServer()

    Private Shared Function StartServer() As Process
        Directory.CreateDirectory("logs")
        SqlStandIn.CreateDatabase("payment_idle", "stubs/PaymentServer/payment_schema.sql")
        Dim cs As String = SqlStandIn.CreateDatabase("payment_tests", "stubs/PaymentServer/payment_schema.sql")
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PaymentServer.exe") & """ --conn """ & cs & """ --term P1 --parent " & Process.GetCurrentProcess().Id) With {
            .UseShellExecute = False, .RedirectStandardInput = True}
        Dim p As Process = Process.Start(psi)
        p.StandardInput.AutoFlush = True
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub(s, e) If Not p.HasExited Then p.Kill()
        Return p
    End Function

    Public Sub New()
        PointRegistry("payment_tests")
    End Sub

    Friend Shared Sub PointRegistry(ByVal database As String)
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\CYBEMEX")
            key.SetValue("server", SqlStandIn.ServerName)
            key.SetValue("uid", "sa")
            key.SetValue("pwd", New ObtaDor.Security().AES_Encrypt("standin", "YOUR_DB_PASSWORD_KEY"))
            key.SetValue("database", database)
            key.SetValue("terminal", "1")
        End Using
    End Sub

    ''' <summary>Runs one API call with the server's dependency listener open, the card (if any) in the reader.</summary>
    Private Shared Function Run(ByVal card As String, ByVal apiCall As Func(Of GalleTia.API, GalleTia.Response)) As GalleTia.Response
        If card IsNot Nothing Then server.StandardInput.WriteLine(card)
        Dim api As New GalleTia.API()
        Assert.True(api.OpenConn())
        Try
            Return apiCall(api)
        Finally
            api.CloseConn()
        End Try
    End Function

    <Fact>
    Public Sub SaleApprovedThenVoidedOnce()
        Dim sale = Run(Good, Function(a) a.ChargeCard(12.5D, "100001", GalleTia.API.OfflineMode.Disabled))
        Assert.Equal("APPROVED", sale._status)
        Assert.Matches("^\d{6}$", sale._authCode)
        Assert.Equal("1111|Visa|SALE|J SMITH|100001", String.Join("|", sale._last4, sale._issuer, sale._tranCode, sale._cardHolder, sale._invoice))
        Assert.Equal("VOID", Run(Nothing, Function(a) a.VoidTransaction(CStr(sale._ocTranID), "P1"))._status)
        Dim again = Run(Nothing, Function(a) a.VoidTransaction(CStr(sale._ocTranID), "P1"))
        Assert.Equal("ERROR TRANSACTION VOIDED", again._status & " " & again._textResponse)
    End Sub

    <Fact>
    Public Sub SaleDeclinedForExpiredOrBadCard()
        Dim expired = Run("4111111111111111 0120", Function(a) a.ChargeCard(5D, "100002", GalleTia.API.OfflineMode.Disabled))
        Assert.Equal("DECLINED EXPIRED CARD", expired._status & " " & expired._textResponse)
        Dim bad = Run("4111111111111112 1230", Function(a) a.ChargeCard(5D, "100002", GalleTia.API.OfflineMode.Disabled))
        Assert.Equal("DECLINED INVALID CARD NUMBER", bad._status & " " & bad._textResponse)
    End Sub

    <Fact>
    Public Sub TimeoutWhenNoServerAnswers()
        PointRegistry("payment_idle")
        Dim r = Run(Nothing, Function(a) a.PreAuthCard(20D, "100003", GalleTia.API.OfflineMode.Disabled))
        Assert.Equal("TIMEOUT", r._status)
    End Sub

    <Fact>
    Public Sub PreAuthCompletedThenTipAdded()
        Dim auth = Run(Good, Function(a) a.PreAuthCard(1D, "100004", GalleTia.API.OfflineMode.Disabled))
        Assert.Equal("APPROVED PREAUTH", auth._status & " " & auth._tranCode)
        Dim done = Run(Nothing, Function(a) a.PreAuthCharge(18.4D, "100004", GalleTia.API.OfflineMode.Disabled, CStr(auth._ocTranID)))
        Assert.Equal("APPROVED POSTAUTH " & auth._authCode, done._status & " " & done._tranCode & " " & done._authCode)
        ' A pre-auth completes once only.
        Assert.Equal("ERROR", Run(Nothing, Function(a) a.PreAuthCharge(18.4D, "100004", GalleTia.API.OfflineMode.Disabled, CStr(auth._ocTranID)))._status)
        Dim tip = Run(Nothing, Function(a) a.AddGratuity(3D, CStr(done._ocTranID), "P1"))
        Assert.Equal("APPROVED GRATUITY ADDED", tip._status & " " & tip._textResponse)
    End Sub

    <Fact>
    Public Sub OfflineSaleIsSentLater()
        Dim sale = Run(Good, Function(a) a.ChargeCard(9D, "100005", GalleTia.API.OfflineMode.Enabled))
        Assert.Equal("APPROVED OFFLINE", sale._status & " " & sale._authCode)
        Dim sent = Run(Nothing, Function(a) a.ProcessOffline(CStr(sale._ocTranID)))
        Assert.Equal("APPROVED " & sale._ocTranID, sent._status & " " & sent._ocTranID)
        Assert.Matches("^\d{6}$", sent._authCode)
    End Sub

    <Fact>
    Public Sub RefundApproved()
        Dim r = Run("%B5500000000000004^DOE/JANE^3011101?", Function(a) a.RefundCard(4.25D, "100006", GalleTia.API.OfflineMode.Disabled))
        Assert.Equal("APPROVED RETURN MC DOE/JANE 0", r._status & " " & r._tranCode & " " & r._issuer & " " & r._cardHolder & " " & r._isManual)
    End Sub

    <Fact>
    Public Sub BatchSettlesSalesWithTipsLessRefundsAndVoids()
        Assert.Equal("APPROVED", Run(Nothing, Function(a) a.BatchTransactions())._status)
        Dim sale = Run(Good, Function(a) a.ChargeCard(10D, "100007", GalleTia.API.OfflineMode.Disabled))
        Run(Nothing, Function(a) a.AddGratuity(2D, CStr(sale._ocTranID), "P1"))
        Run(Good, Function(a) a.RefundCard(3D, "100007", GalleTia.API.OfflineMode.Disabled))
        Dim voided = Run(Good, Function(a) a.ChargeCard(5D, "100007", GalleTia.API.OfflineMode.Disabled))
        Run(Nothing, Function(a) a.VoidTransaction(CStr(voided._ocTranID), "P1"))
        Dim batch = Run(Nothing, Function(a) a.BatchTransactions())
        Assert.Equal("APPROVED 2 ITEMS SETTLED, NET 9.00", batch._status & " " & batch._textResponse)
        ' What is settled takes no more tips.
        Dim late = Run(Nothing, Function(a) a.AddGratuity(1D, CStr(sale._ocTranID), "P1"))
        Assert.Equal("ERROR TRANSACTION SETTLED", late._status & " " & late._textResponse)
    End Sub
End Class
