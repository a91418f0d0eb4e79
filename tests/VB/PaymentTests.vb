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
End Class
