' Looks up an online giftcard by its number and opens that card's history. The number can be
' typed, swiped or entered on the on-screen number pad. mQuery reads the giftcard database named
' in My.Settings, and mQueryPOS reads only the POS swipe setting. On load, swipe mode shows a
' panel and starts a timer that keeps focus on txtNumber. The manual button switches swipe mode
' off.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Public Class frmGiftcardOnline_History_Swipe
    Private mSQL As String
    ''' <summary>
    ''' Field initialisers run in declaration order, so this string is built before mQuery on the
    ''' next line is created with it.
    ''' </summary>
    Private mConnString As String = "server=" & My.Settings.online_gc_server & ";username=" & My.Settings.online_gc_username & ";password=" & My.Settings.online_gc_password & ";database=" & My.Settings.online_gc_database
    Private mQuery As New AlviNia.Query(mConnString)
    Private mQueryPOS As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Public formMain As frmMain

    Public Sub New()
        'This call is required by the designer.
        InitializeComponent()
        'Add any initialisation after the InitialiseComponent() call.
    End Sub
    Private Sub frmGiftcard_Add_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Pressing Enter in the form runs btnAccept_Click.
        Me.AcceptButton = btnAccept

        ' Swipe mode is turned on only when the setting is exactly "Y"; otherwise the panel and
        ' timer keep their designer state.
        If mQueryPOS.GetSetting("giftcard_swipe", "settings_pos", False, "") = "Y" Then
            pnlSwipe.Visible = True
            tmrSwipe.Enabled = True
        End If
    End Sub

    Private Sub btnAccept_Click(sender As System.Object, e As System.EventArgs) Handles btnAccept.Click
        ' Empty input does nothing and leaves the form open.
        If txtNumber.Text <> "" Then
            'Clean number
            Dim cSample As String = "%B6010565945169305^THREE/CMS^00010004000060042816           ?;6010565945169305=00010004000060042816?"
            Dim [cStr] As String = txtNumber.Text
            If [cStr].Length = cSample.Length Or [cStr].Length > 48 Then
                ' Input as long as cSample or over 48 characters is treated as raw track data: the
                ' number becomes "6045", eight characters from index 9 and four from index 45, so
                ' it must be at least 49 characters long.
                [cStr] = "6045" & [cStr].Substring(9, 8) & [cStr].Substring(45, 4)
            End If
            ' The %, ; and ? characters are also removed from shorter typed input, so ";1234?"
            ' becomes "1234".
            [cStr] = [cStr].Replace("%", "")
            [cStr] = [cStr].Replace(";", "")
            [cStr] = [cStr].Replace("?", "")

            ' The number is compared with the decrypted stored value, and the input is escaped
            ' before being placed in the SQL text.
            mSQL = "SELECT giftcard_id FROM giftcards WHERE AES_DECRYPT(giftcard_num,'YOUR_AES_KEY') = '" & MySqlHelper.EscapeString([cStr]) & "'"
            If mQuery.NumRows(mSQL) = 0 Then
                Dim fDialog As New frmDialog("Giftcard not found.")
                Try
                    fDialog.ShowDialog()
                Finally
                    fDialog.Dispose()
                End Try

            Else
                ' The same query runs again here to read giftcard_id, which is converted to Int32
                ' for the history form.
                Dim fGiftcardHistory As New frmGiftcardOnline_History(Convert.ToInt32(mQuery.SelectDecimal(mSQL, 0)))
                Try
                    fGiftcardHistory.ShowDialog()
                Finally
                    fGiftcardHistory.Dispose()
                End Try
            End If

            ' The form closes with OK whether or not a card was found.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub tmrSwipe_Tick(sender As System.Object, e As System.EventArgs) Handles tmrSwipe.Tick
        ' Refocusing on each tick sends swiped input into txtNumber.
        If txtNumber.Focused = False Then
            txtNumber.Focus()
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles btnManual.Click
        tmrSwipe.Enabled = False
        pnlSwipe.Visible = False
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtEnterNum(sender As Object, e As EventArgs) Handles txtNumber.Click
        ' The number pad gets this text box as its target.
        If My.Settings.onscreen_keyboard = True Then
            Dim cNum As New frmNumPad("", False, False)
            cNum.textBox = sender
            Try
                cNum.ShowDialog()
            Finally
                cNum.Dispose()
            End Try
        End If
    End Sub
End Class
