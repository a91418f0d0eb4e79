Imports MySql.Data.MySqlClient

Public Class frmGiftcardOnline_Sell

    Public formMain As frmMain
    Private mAmount As Decimal
    Private mConnString As String
    Private mCart As AlviNia.Cart

    ''' <summary>
    ''' Sells a giftcard of the given value from the online giftcard database, on the order line
    ''' formMain.uniqueID: a new card is created, an inactive one is loaded, and the load stays
    ''' open until the order is paid. OK leaves the card in formMain.giftcardID.
    ''' </summary>
    Public Sub New(ByVal amount As Decimal, ByVal orderID As Integer, ByVal ticketID As Integer)
        mConnString = "server=" & My.Settings.online_gc_server & ";username=" & My.Settings.online_gc_username & ";password=" & My.Settings.online_gc_password & ";database=" & My.Settings.online_gc_database
        mCart = New AlviNia.Cart(mConnString)
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        mAmount = amount
        lblAmount.Text = Format(amount, "c")
    End Sub

    Private Sub frmGiftcardOnline_Sell_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AcceptButton = btnAccept
    End Sub

    ''' <summary>
    ''' The online card with this number and whether it is active, or 0 and "".
    ''' </summary>
    Private Function FindCard(ByVal number As String, ByRef active As String) As Integer
        Dim sel As String = "SELECT giftcard_id, active FROM giftcards WHERE AES_DECRYPT(giftcard_num,'YOUR_AES_KEY') = @number"
        Try
            Using c As New MySqlConnection(mConnString)
                Using com As New MySqlCommand(sel, c)
                    com.Parameters.AddWithValue("@number", number)
                    c.Open()
                    Using r As MySqlDataReader = com.ExecuteReader()
                        If r.Read() Then
                            active = If(r.IsDBNull(1), "", CStr(r.GetValue(1)))
                            Return CInt(r.GetValue(0))
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, sel)
        End Try
        active = ""
        Return 0
    End Function

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        ' A swiped card brings its track sentinels; they are not part of the number.
        Dim number As String = txtNumber.Text.Replace("%", "").Replace(";", "").Replace("?", "").Trim
        If number = "" Then Exit Sub
        Dim active As String = ""
        Dim giftcardID As Integer = FindCard(number, active)
        If active = "Y" Then
            Using d As New frmDialog("This giftcard is already active.")
                d.ShowDialog()
            End Using
            Exit Sub
        End If
        If giftcardID = 0 Then
            mCart.GiftcardNew(number, mAmount, formMain._UserID, formMain.managerID, formMain.customerID, formMain.uniqueID)
            giftcardID = FindCard(number, active)
        Else
            mCart.GiftcardAdd(giftcardID, mAmount, formMain._UserID, formMain.managerID, formMain.uniqueID)
        End If
        formMain.giftcardID = giftcardID
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumber.Click
        If My.Settings.onscreen_keyboard = True Then
            Using frmN As New frmNumPad("", False, False)
                frmN.textBox = sender
                frmN.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
