Imports System.Configuration
Imports System.IO
Imports System.Reflection
Imports Xunit
Imports MiraZo

' Gift cards on the card processor through PCGift (003's AxOCXGiftCard over the gift card stand-in,
' stubs/GiftCardOcx), sold, charged and read with MiraZo's own forms, keyed in by hand as a cashier does when a
' card won't swipe.
<Collection("HKCU\SOFTWARE\MELRATRA")>
Public Class GiftCardTests
    ''' <summary>
    ''' Query over this test's own database; the assertions use it to read back the rows and slips
    ''' the forms wrote to orders_credit and printer_receipts.
    ''' </summary>
    Private ReadOnly q As MELRATRA.Query
    Private ReadOnly main As frmMain
    Private ReadOnly checkout As frmCheckout
    ''' <summary>
    ''' Shared across every instance, so each constructor takes the next number and gets its own
    ''' database name: the first test builds giftcard_tests1, the next giftcard_tests2, and so on,
    ''' even when two constructors run at once.
    ''' </summary>
    Private Shared databases As Integer

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so every test starts with a fresh card-account
    ''' folder, a fresh database, the same settings and new frmMain and frmCheckout objects.
    ''' </summary>
    Public Sub New()
        ' The processor's card accounts, kept beside the tests and new for each test.
        Dim dir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "pcgift")
        ' Removing the whole folder drops the accounts an earlier test opened, so a card number
        ' keyed here starts with no balance behind it.
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        ' The folder is named through the process environment and set before any form is built, so
        ' it is in place before the first card is sent.
        Environment.SetEnvironmentVariable("PCGIFT_DIR", dir)
        ' The counter is incremented before the name is built, so no two instances in this run
        ' share a database.
        q = New MELRATRA.Query(PosDatabase.Create("giftcard_tests" & Threading.Interlocked.Increment(databases)))
        ' My.Settings is not public outside MiraZo, so its Default instance is reached by
        ' reflection on frmMain's assembly; the string indexer then sets the values by name on
        ' that shared instance.
        Dim settings As ApplicationSettingsBase = CType(GetType(frmMain).Assembly.GetType("MiraZo.My.MySettings").GetProperty("Default", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(Nothing), ApplicationSettingsBase)
        settings("station_printer") = "Receipt 0001"
        settings("pccharge_port") = "31419"
        settings("pccharge_user") = "User1"
        ' Login() returns the same default frmLogin that MiraZo's own forms reach through
        ' My.Forms, so main and those forms share one login.
        main = New frmMain With {.formLogin = Login()}
        main._UserID = 1
        ' A single checkout form is shared by every form opened in a test, which is why
        ' ChargeDeclinedWhenTheBalanceIsShort can read checkout.reason after the charge form has
        ' closed.
        checkout = New frmCheckout()
    End Sub

    ''' <summary>Opens the form, keys the card in by hand and sends it, as the cashier does.</summary>
    Private Shared Function KeyIn(Of T As Form)(ByVal f As T, ByVal card As String) As DialogResult
        ' Drive runs each of the three steps on its own timer tick and returns the form's
        ' DialogResult; if the form never closes by itself, Drive closes it after the idle wait
        ' and the result is then whatever the form reports on that close.
        Return Drive(f, Press(Of T)("Button1"), Key(Of T)("txtCard", card), Press(Of T)("Button27"))
    End Function

    <Fact>
    Public Sub GiftCardSoldChargedAndBalanceRead()
        Const card As String = "6010567085883912"
        ' The card is activated for 25 and then charged 10 on order 7, so the slip stored with the
        ' charge must show 25 − 10 = 15 remaining.
        Assert.Equal(DialogResult.OK, KeyIn(New frmGiftcard_Valutec_Activate(25D, 7, 1, 1) With {.formMain = main, .formCheckout = checkout}, card))
        Assert.Equal(DialogResult.OK, KeyIn(New frmGiftcard_Charge(10D, 7, 1, 1, False) With {.formMain = main, .formCheckout = checkout}, card))
        Assert.Contains("Remaining Balance: " & Format(15D, "c"), q.SelectString("SELECT receipt1 FROM orders_credit WHERE giftcard = 'Y' AND amount = 10", 0))
        Assert.Equal(DialogResult.OK, KeyIn(New frmGiftcard_Valutec_Balance With {.formCheckout = checkout}, card))
        ' receipt_id increases with each slip, so the row with the highest id is the one the
        ' balance form printed last.
        Dim balanceSlip As String = q.SelectString("SELECT TOP 1 receipt FROM printer_receipts ORDER BY receipt_id DESC", 0)
        Assert.Contains("GIFTCARD BALANCE", balanceSlip)
        Assert.Contains("Remaining Balance: " & Format(15D, "c"), balanceSlip)
    End Sub

    <Fact>
    Public Sub BalanceReadFromASwipeWithNoExpiry()
        Const card As String = "6010567085883946"
        ' The card is activated for 12 on order 10 and is not charged afterwards, so a balance
        ' read must find 12.
        Assert.Equal(DialogResult.OK, KeyIn(New frmGiftcard_Valutec_Activate(12D, 10, 1, 1) With {.formMain = main, .formCheckout = checkout}, card))
        ' The reader types the track as keys: ";", the number with no "=" and expiry, then the end sentinel.
        Dim swipe As Action = Sub()
                                  Dim box As TextBox = CType(Find(Of frmGiftcard_Valutec_Balance)("txtCard"), TextBox)
                                  For Each c As Char In ";" & card & "?"
                                      Dim e As New KeyPressEventArgs(c)
                                      GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {e})
                                      If Not e.Handled Then box.AppendText(c)
                                  Next
                              End Sub
        ' No button is pressed in this run, so OK comes back only if the form finishes the lookup
        ' on the swipe alone.
        Assert.Equal(DialogResult.OK, Drive(New frmGiftcard_Valutec_Balance With {.formCheckout = checkout}, swipe))
        Assert.Contains("Remaining Balance: " & Format(12D, "c"), q.SelectString("SELECT TOP 1 receipt FROM printer_receipts ORDER BY receipt_id DESC", 0))
    End Sub

    <Fact>
    Public Sub ChargeDeclinedWhenTheBalanceIsShort()
        Const card As String = "6010567085883920"
        ' The card is activated for only 5 on order 8, so the charge of 8 that follows is 3 short.
        Assert.Equal(DialogResult.OK, KeyIn(New frmGiftcard_Valutec_Activate(5D, 8, 1, 1) With {.formMain = main, .formCheckout = checkout}, card))
        ' A declined charge closes the form with Cancel and leaves the processor's reason on the
        ' shared checkout form.
        Assert.Equal(DialogResult.Cancel, KeyIn(New frmGiftcard_Charge(8D, 8, 1, 1, False) With {.formMain = main, .formCheckout = checkout}, card))
        Assert.Equal("INSUFFICIENT FUNDS", checkout.reason)
        ' No credit row may be written for a declined charge.
        Assert.Equal(0, q.NumRows("SELECT null FROM orders_credit WHERE order_id = 8 AND amount = 8"))
    End Sub

    <Fact>
    Public Sub SellingAnActiveCardAddsValueToIt()
        Const card As String = "6010567085883938"
        ' The first sale, for 5, creates the card; the second, for 20 on the same order, finds it
        ' already active.
        Assert.Equal(DialogResult.OK, KeyIn(New frmGiftcard_Valutec_Activate(5D, 9, 1, 1) With {.formMain = main, .formCheckout = checkout}, card))
        Assert.Equal(DialogResult.OK, KeyIn(New frmGiftcard_Valutec_Activate(20D, 9, 1, 1) With {.formMain = main, .formCheckout = checkout}, card))
        ' Selecting on order 9 and amount 20 picks the second sale's slip, whose balance is 5 + 20
        ' = 25.
        Dim slip As String = q.SelectString("SELECT receipt1 FROM orders_credit WHERE order_id = 9 AND amount = 20", 0)
        Assert.Contains("Value Added: " & Format(20D, "c"), slip)
        Assert.Contains("New Balance: " & Format(25D, "c"), slip)
    End Sub
End Class
