' Attaches a swiped or typed VIP card to an existing customer. The constructor shows the
' customer's decrypted name. Accept checks the card with VIPCard.CheckCard. If the card is free,
' it copies the customer's decrypted contact details and one address into a new VIP customer, adds
' the card, and hands the VIPCard object to the main form. It then stores the new VIP customer id
' back on the customer row. A timer keeps focus on the number box so a card reader's input lands
' there.
Imports MELRATRA

Public Class frmVIPHosted_Add
    Private mSQL As String
    Private mQuery As New Query(Security.returnConnStr(""))
    ''' <summary>
    ''' The opener must assign this before a card is accepted, because the success path stores the
    ''' new card object on it.
    ''' </summary>
    Public formMain As frmMain
    Private mCart As New Cart(Security.returnConnStr(""))

    Private Sub frmGiftcard_Add_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.AcceptButton = Me.btnAccept
    End Sub

    Private mCustomerID As Integer
    ''' <summary>
    ''' The same instance is used for CreateCustomer and then AddCard, so the card is added after
    ''' the VIP customer exists.
    ''' </summary>
    Private mVipCard As New VIPCard
    Public Sub New(customerID As Integer)
        InitializeComponent()

        ' First and last name are decrypted and joined with a space for the label; the id is kept
        ' for the accept step.
        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & customerID
        lblCustomer.Text = "Customer: " & mQuery.SelectString(mSQL, 0)
        mCustomerID = customerID
    End Sub
    Private Sub btnAccept_Click(sender As Object, e As EventArgs) Handles btnAccept.Click
        ' An empty box does nothing and leaves the form open.
        If txtNumber.Text <> "" Then
            Dim card = txtNumber.Text
            ' These are the start and end sentinels of magnetic-stripe tracks, so a swipe and a
            ' typed number end up alike, for example "%12345?" becomes "12345".
            card = card.Replace("%", "")
            card = card.Replace(";", "")
            card = card.Replace("?", "")
            Dim cardCheck As New VIPCard()
            ' Only a result of 0 proceeds; any other value is reported as already active, and the
            ' form stays open for another try.
            If cardCheck.CheckCard(card) = 0 Then
                mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',email)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone))  FROM customers WHERE customer_id = " & mCustomerID
                ' Each field is read by its column index from the same query text.
                Dim firstname As String = mQuery.SelectString(mSQL, 0)
                Dim lastname As String = mQuery.SelectString(mSQL, 1)
                Dim email As String = mQuery.SelectString(mSQL, 2)
                Dim phone As String = mQuery.SelectString(mSQL, 3)
                ' With TOP 1, only one address is copied when the customer has several.
                mSQL = "SELECT TOP 1 CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city, state, zipcode FROM customers_addresses WHERE customer_id = " & mCustomerID
                Dim address1 As String = mQuery.SelectString(mSQL, 0)
                Dim address2 As String = mQuery.SelectString(mSQL, 1)
                Dim city As String = mQuery.SelectString(mSQL, 2)
                Dim state As String = mQuery.SelectString(mSQL, 3)
                Dim zipcode As String = mQuery.SelectString(mSQL, 4)
                Dim vipCustID As Integer = mVipCard.CreateCustomer(firstname, lastname, email, phone, address1, address2, city, state, zipcode)
                mVipCard.AddCard(card, 0)
                formMain.mVIPCard = mVipCard
                ' Links the local customer to the VIP customer id returned by CreateCustomer.
                mSQL = "UPDATE customers SET vip_customer_id = " & vipCustID & " WHERE customer_id = " & mCustomerID
                mQuery.NonQuery(mSQL)
                Using d As New frmDialog("The VIP Card has been added to the customer.")
                    d.ShowDialog()
                End Using
            Else
                Using d As New frmDialog("This VIP Card is already active.")
                    d.ShowDialog()
                End Using
                Exit Sub
            End If
            ' Reached only after a card was added, since the other branch exits early.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub tmrSwipe_Tick(sender As Object, e As EventArgs) Handles tmrSwipe.Tick
        ' Refocuses on every tick so reader input is captured until manual entry stops the timer.
        If Not txtNumber.Focused Then txtNumber.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnManual.Click
        ' Switching to manual entry stops the refocusing and hides the swipe prompt.
        tmrSwipe.Enabled = False
        pnlSwipe.Visible = False
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtEnterNum(sender As Object, e As EventArgs) Handles txtNumber.Click
        ' When the on-screen keyboard setting is on, the number pad writes into the clicked text
        ' box.
        If My.Settings.onscreen_keyboard Then
            Using numPad As New frmNumPad("", False, False)
                numPad.textBox = sender
                numPad.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Button2_Click_2(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
