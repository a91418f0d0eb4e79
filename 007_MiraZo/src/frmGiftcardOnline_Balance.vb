' Looks up the balance of an online gift card in a MySQL giftcards table and shows it in a dialog.
' The constructor builds both query objects before the form loads. On load, a POS setting decides
' whether swipe mode is shown. In swipe mode, a timer keeps focus on the number box so reader
' input lands there, until the manual button turns it off. Accept normalizes the entered text,
' queries the balance and closes with OK. Both cancel buttons close with Cancel.
Imports MySql.Data.MySqlClient

Public Class frmGiftcardOnline_Balance
    Private mSQL As String
    Private mConnString As String
    Private mQuery As AlviNia.Query
    Private mQueryPOS As MELRATRA.Query
    Public formMain As frmMain

    Sub New()
        ' The connection string is built from user settings once per form instance.
        mConnString = "server=" & My.Settings.online_gc_server & ";username=" & My.Settings.online_gc_username & ";password=" & My.Settings.online_gc_password & ";database=" & My.Settings.online_gc_database
        mQuery = New AlviNia.Query(mConnString)
        mQueryPOS = New MELRATRA.Query(CStr(MELRATRA.Security.returnConnStr("")))
        InitializeComponent()
    End Sub

    Private Sub frmGiftcard_Add_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.AcceptButton = btnAccept
        ' Swipe mode starts only when the setting is exactly "Y"; otherwise the form stays in
        ' manual entry.
        If mQueryPOS.GetSetting("giftcard_swipe", "settings_pos", False, "") = "Y" Then
            pnlSwipe.Visible = True
            tmrSwipe.Enabled = True
        End If
    End Sub

    Private Sub btnAccept_Click(sender As Object, e As EventArgs) Handles btnAccept.Click
        ' An empty box makes the click do nothing and leaves the form open.
        If txtNumber.Text <> "" Then
            'Parsing Logic for credit cards
            Dim cmpStr As String = "%B6010565945169305^THREE/CMS^00010004000060042816           ?;6010565945169305=00010004000060042816?"

            Dim strInput As String = txtNumber.Text

            ' Input as long as the sample track string, or over 48 characters, is treated as raw
            ' track data and rebuilt as "6045" plus 8 characters from index 9 and 4 from index 45,
            ' giving 16 characters.
            If strInput.Length = cmpStr.Length Or strInput.Length > 48 Then
                strInput = "6045" & strInput.Substring(9, 8) & strInput.Substring(45, 4)

            End If
            ' Sentinels are stripped wherever they remain, so typed input such as ";1234?" becomes
            ' "1234".
            strInput = strInput.Replace("%", "")
            strInput = strInput.Replace(";", "")
            strInput = strInput.Replace("?", "")
            'End of Parse Credit Card
            mSQL = "SELECT balance FROM giftcards WHERE AES_DECRYPT(giftcard_num,'YOUR_AES_KEY') = '" & MySqlHelper.EscapeString(strInput) & "'"
            ' The same statement runs twice: first to count matches, then to read the balance.
            If mQuery.NumRows(mSQL) = 0 Then
                Using __frmPopUp As New frmDialog("Giftcard not found.")
                    __frmPopUp.ShowDialog()
                End Using
            Else
                ' The "c" format shows the balance as currency for the current culture.
                Using __frmPopUp As New frmDialog("Current Balance: " & Format(mQuery.SelectDecimal(mSQL, 0), "c"))
                    __frmPopUp.ShowDialog()
                End Using
            End If
            ' OK is returned whether or not the card was found.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub tmrSwipe_Tick(sender As Object, e As EventArgs) Handles tmrSwipe.Tick
        ' Focus is taken back on every tick, so swipe keystrokes reach txtNumber even after a
        ' click elsewhere.
        If txtNumber.Focused = False Then
            txtNumber.Focus()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnManual.Click
        ' Stopping the timer ends the focus pull so the user can enter the number by hand.
        tmrSwipe.Enabled = False
        pnlSwipe.Visible = False
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btnCancel2.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtEnterNum(sender As System.Object, e As System.EventArgs) Handles txtNumber.Click
        ' The numeric pad writes into the clicked text box only when the onscreen_keyboard setting
        ' is on.
        If My.Settings.onscreen_keyboard = True Then
            Dim frm As New frmNumPad("", False, False)
            frm.textBox = CType(sender, TextBox)
            Using (frm)
                frm.ShowDialog()
            End Using
        End If
    End Sub
End Class
