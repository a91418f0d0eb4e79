' Handles clicks on the order screen's ticket grids and turns magnetic card swipes into payment
' fields. A row click on one of the four ticket grids does one of three things, chosen by
' form-level mode flags: it splits the item, undoes a split, or toggles the to_transfer flag for
' the item, its seat or its ticket. After each change, PopulateTickets redraws the grids. A click
' on a big ticket grid moves a previously chosen item onto that ticket. A swipe arrives as
' keystrokes in txtCard, where KeyPress counts sentinels in the shared Tracks and QuestCount
' fields, GetParseData extracts name, number and expiry and calls ProcessCredit, and Timer3 keeps
' focus on txtCard meanwhile.
Imports System.Data.SqlClient
Imports MELRATRA

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Varaible"

    ' Variables

    ' Pre-defined variables

    'Credit Card Functions

#End Region

#Region "Controls"

#End Region

#Region "Buttons"

    ''' <summary>
    ''' Column 0 of every handled grid must hold the pending_order unique_id. splitItems and
    ''' removeSplit are one-shot modes: each is cleared on the first row click, so one click does
    ''' one split or one unsplit. With neither set, the click toggles transfer selection.
    ''' </summary>
    Private Sub dgvTicket_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTicket1.CellClick, dgvTicket2.CellClick, dgvTicket3.CellClick, dgvTicket4.CellClick
        Dim itemid As Integer
        Dim TicketNum As Integer
        Dim seat As Integer
        Dim FeedID As Integer
        ' A header click gives RowIndex -1 and is ignored.
        If e.RowIndex > -1 Then
            itemid = CInt(CType(sender, System.Windows.Forms.DataGridView).Rows(e.RowIndex).Cells(0).Value)

            If splitItems = True Then
                ' The mode flag and button colour are reset before the pad opens, so a cancelled
                ' pad also leaves split mode. Clearing txtSplit makes the typed count replace any
                ' earlier one.
                Me.txtSplit.Text = ""
                splitItems = False
                btnSplit.Tag = "btnColorBlue"
                frmLogin.applyButtonTheme(btnSplit)
                Dim f As New frmNumPad("Split Item - How Many Times?", False, False)
                f.textBox = Me.txtSplit
                Using f
                    If f.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End Using

                ' A count above 20 is refused with a message and the cart is left untouched;
                ' exactly 20 passes.
                If CDbl(Me.txtSplit.Text) > 20 Then

                    Dim f3 As New frmDialog("Splitting items limited to 20 times.")
                    Using f3
                        f3.ShowDialog()

                        Exit Sub
                    End Using
                End If

                ' Cart.SplitItem does the split for this terminal, and the grid is then rebuilt.
                Cart.SplitItem(itemid, CInt(Me.txtSplit.Text), My.Settings.terminal)

                If method = "L" Then
                    PopulateTickets()
                Else
                    PopulateTickets()
                End If
            ElseIf removeSplit = True Then
                removeSplit = False
                btnUnsplit.Tag = "btnColorRed"
                frmLogin.applyButtonTheme(btnUnsplit)
                ' A nonzero oriUniqueID means the clicked row is itself a split piece, so the undo
                ' works on its parent (FeedID). A zero means the clicked row is the parent. Both
                ' branches then run the same steps.
                SQL = "SELECT oriUniqueID FROM pending_order WHERE unique_id = " & itemid
                If Not Query.SelectInteger(SQL, 0) = 0 Then
                    FeedID = Query.SelectInteger(SQL, 0)

                    ' Restores the parent's price from oriPrice. Rows with oriPrice 0 or a status
                    ' other than 'O' keep their current price.
                    SQL = "UPDATE pending_order SET price = oriPrice WHERE unique_id = " & FeedID & " AND oriPrice != 0 AND status = 'O'"
                    Query.NonQuery(SQL)

                    SQL = "UPDATE pending_options SET price = oriPrice WHERE unique_id = " & FeedID & " AND oriPrice != 0 AND status = 'O'"
                    Query.NonQuery(SQL)

                    ' Lists the parent's split pieces. For each piece, the loop deletes any open
                    ' rows whose oriUniqueID points at that piece, that is, pieces split off from
                    ' a piece.
                    SQL = "SELECT unique_id FROM pending_order WHERE oriUniqueID = " & FeedID

                    Try
                        myConn = New SqlConnection(myConnString)
                        myConn.Open()
                        myCommand = New SqlCommand(SQL, myConn)
                        myReader = myCommand.ExecuteReader
                        While myReader.Read
                            ' These deletes run through Query.NonQuery while this reader still
                            ' holds myConn open.
                            SQL = "DELETE FROM pending_order WHERE oriUniqueID = " & myReader.GetValue(0) & " AND status = 'O'"
                            Query.NonQuery(SQL)
                        End While
                        myReader.Close()
                        myCommand.Dispose()
                        myConn.Close()
                        myConn.Dispose()
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, SQL)
                        myConn.Dispose()
                    End Try
                    ' Once the nested pieces are gone, the parent's direct pieces are deleted from
                    ' pending_order and pending_options, leaving only the restored parent.
                    SQL = "DELETE FROM pending_order WHERE oriUniqueID = " & FeedID & " AND status = 'O'"
                    Query.NonQuery(SQL)
                    SQL = "DELETE FROM pending_options WHERE oriUniqueID = " & FeedID & " AND status = 'O'"
                    Query.NonQuery(SQL)
                Else
                    ' Same undo as above, with the clicked row itself as the parent.
                    SQL = "UPDATE pending_order SET price = oriPrice WHERE unique_id = " & itemid & " AND oriPrice != 0 AND status = 'O'"
                    Query.NonQuery(SQL)

                    SQL = "UPDATE pending_options SET price = oriPrice WHERE unique_id = " & itemid & " AND oriPrice != 0 AND status = 'O'"
                    Query.NonQuery(SQL)

                    SQL = "SELECT unique_id FROM pending_order WHERE oriUniqueID = " & itemid

                    Try
                        myConn = New SqlConnection(myConnString)
                        myConn.Open()
                        myCommand = New SqlCommand(SQL, myConn)
                        myReader = myCommand.ExecuteReader
                        While myReader.Read
                            SQL = "DELETE FROM pending_order WHERE oriUniqueID = " & myReader.GetValue(0) & " AND status = 'O'"
                            Query.NonQuery(SQL)
                        End While
                        myReader.Close()
                        myCommand.Dispose()
                        myConn.Close()
                        myConn.Dispose()
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, SQL)
                        myConn.Dispose()
                    End Try
                    SQL = "DELETE FROM pending_order WHERE oriUniqueID = " & itemid & " AND status = 'O'"
                    Query.NonQuery(SQL)
                    SQL = "DELETE FROM pending_options WHERE oriUniqueID = " & itemid & " AND status = 'O'"
                    Query.NonQuery(SQL)
                End If

                If method = "L" Then
                    PopulateTickets()
                Else
                    PopulateTickets()
                End If
            Else
                ' selectionMethod sets how wide a click toggles to_transfer. "Item" flips one row,
                ' while "Seat" and "Ticket" flip every open row of the current order that shares
                ' the clicked row's seat or ticket. Any other value changes nothing but still
                ' redraws.
                Select Case selectionMethod

                    Case "Item"
                        ' The Item toggle has no status filter, so it also flips rows whose status
                        ' is not 'O'.
                        SQL = "SELECT to_transfer FROM pending_order WHERE unique_Id = " & itemid
                        If Query.SelectString(SQL, 0) = "Y" Then
                            SQL = "UPDATE pending_order SET to_transfer = 'N' WHERE unique_id = " & itemid
                            Query.NonQuery(SQL)
                        Else
                            SQL = "UPDATE pending_order SET to_transfer = 'Y' WHERE unique_id = " & itemid
                            Query.NonQuery(SQL)
                        End If
                    Case "Seat"
                        SQL = "SELECT seat FROM pending_order WHERE unique_id = " & itemid
                        seat = Query.SelectInteger(SQL, 0)
                        ' The group's state comes from the single value Query.SelectString returns
                        ' for this seat and order, read without a status filter. The whole open
                        ' group is then set to the opposite value. Example: seat 2 has rows Y and
                        ' N; if Y is read, both rows become N.
                        SQL = "SELECT to_transfer FROM pending_order WHERE seat = " & seat & " AND id = " & orderID
                        If Query.SelectString(SQL, 0) = "Y" Then
                            SQL = "UPDATE pending_order SET to_transfer = 'N' WHERE id = " & orderID & " AND seat = " & seat & " AND status = 'O'"
                            Query.NonQuery(SQL)
                        Else
                            SQL = "UPDATE pending_order SET to_transfer = 'Y' WHERE id = " & orderID & " AND seat = " & seat & " AND status = 'O'"
                            Query.NonQuery(SQL)
                        End If
                    Case "Ticket"
                        SQL = "SELECT ticket FROM pending_order WHERE unique_id = " & itemid
                        TicketNum = Query.SelectInteger(SQL, 0)
                        ' Same toggle rule as Seat, keyed on the ticket number.
                        SQL = "SELECT to_transfer FROM pending_order WHERE ticket = " & TicketNum & " AND id = " & orderID
                        If Query.SelectString(SQL, 0) = "Y" Then
                            SQL = "UPDATE pending_order SET to_transfer = 'N' WHERE id = " & orderID & " AND ticket = " & TicketNum & " AND status = 'O'"
                            Query.NonQuery(SQL)
                        Else
                            SQL = "UPDATE pending_order SET to_transfer = 'Y' WHERE id = " & orderID & " AND ticket = " & TicketNum & " AND status = 'O'"
                            Query.NonQuery(SQL)
                        End If
                End Select
                PopulateTickets()
            End If
        End If
    End Sub
#End Region

#Region "Buttons:Genereal"

    ''' <summary>
    ''' Has no Handles clause, so it runs only for grids attached at run time. The target ticket
    ''' number comes from the grid's Tag. It acts only while moving is True, moves the item in
    ''' ticketItem, then clears moving, so one click moves one item.
    ''' </summary>
    Private Sub dgvBigTicket_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ticketNum As Integer = CType(sender, System.Windows.Forms.DataGridView).Tag
        If moving = True Then
            'Set Item Ticket
            SQL = "UPDATE pending_order SET ticket = '" & ticketNum & "' WHERE unique_id = '" & ticketItem & "'"
            Query.NonQuery(SQL)

            If method = "L" Then
                ' For method "L", a tables_orders link from the table to the destination ticket is
                ' inserted only if none exists, so repeated moves to one ticket add no duplicates.
                SQL = "SELECT * FROM tables_orders WHERE table_id = '" & tableID & "' AND ticket_id = '" & ticketNum & "'"
                Try
                    myConn = New SqlConnection(myConnString)
                    myConn.Open()
                    myCommand = New SqlCommand(SQL, myConn)
                    myReader = myCommand.ExecuteReader
                    If Not myReader.HasRows Then
                        SQL = "INSERT INTO tables_orders (table_id, order_id, ticket_id) VALUES ('" & tableID & "','" & orderID & "','" & ticketNum & "')"
                        Query.NonQuery(SQL)
                    End If
                    myReader.Close()
                    myCommand.Dispose()
                    myConn.Close()
                    myConn.Dispose()

                Catch ex As Exception
                    ' Errors here are shown to the user, not logged, and moving is still cleared
                    ' below.
                    MessageBox.Show(ex.Message)
                    myConn.Dispose()
                End Try

            End If
            If method = "L" Then
                PopulateTickets()
            Else
                PopulateTickets()
            End If
            moving = False
        End If
    End Sub

#End Region

    Private Sub Button218_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintAllTickets.Click
        ' Prints every unpaid ticket of the current order, one print job per ticket, in the order
        ' the rows come back.
        SQL = "SELECT ticket FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
        Dim ticID As Integer
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader
            While myReader.Read
                ticID = myReader.GetValue(0)
                ' The ticket text is built with the gratuity_amt setting from settings_pos.
                Dim t As String = Order.CreateTicket(chars, orderID, ticID, My.Settings.terminal, userID, tableID, 0, 0, 0, Query.GetSettingNum("gratuity_amt", "settings_pos"))
                ' SQL is reused inside the loop, so an error logged after this point reports the
                ' lookup query, not the ticket list.
                SQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticID & "'"
                Printers.Print(My.Settings.station_printer, t, My.Settings.terminal, Query.SelectInteger(SQL, 0), "Y", 0)
            End While
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, SQL)
        Finally
            ' Finally disposes the connection on both paths; the reader and command are closed
            ' only on success.
            myConn.Dispose()
        End Try
    End Sub
#Region "Buttons:Payment"

    ''' <summary>
    ''' While enabled, each tick pulls focus back to txtCard so swipe keystrokes are not lost to
    ''' other controls. KeyPress enables the timer at the '%' sentinel; parsing or Button222
    ''' disables it.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        If Not txtCard.Focused Then
            Me.txtCard.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Cancels a swipe by stopping the focus timer and hiding the swipe panel and manual button
    ''' panel. Tracks, QuestCount and txtCard are not reset here.
    ''' </summary>
    Private Sub Button222_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button222.Click
        Timer3.Enabled = False
        pnlSwipe.Visible = False
        pnlManualBtn.Visible = False
    End Sub

#End Region

#Region "Credit Card"

    ''' <summary>
    ''' Runs for each keystroke, before the key reaches txtCard.Text. A '%' marks a two-track swipe,
    ''' so parsing waits for the second '?' end sentinel; without '%', the first '?' triggers it.
    ''' Setting e.Handled keeps that final '?' out of the text.
    ''' </summary>
    Private Sub txtCard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCard.KeyPress
        On Error GoTo ErrHndlr
        Select Case e.KeyChar
            Case "%"c
                Tracks = 2
                Me.Timer3.Enabled = True
        End Select
        Select Case e.KeyChar
            Case "?"c
                QuestCount = QuestCount + 1
        End Select

        ' Example: for "%B1234^AB^2512?;1234=2512?", the first '?' is typed into the box. The
        ' second sets QuestCount to 2 and calls GetParseData on "%B1234^AB^2512?;1234=2512".
        If Tracks = 2 And QuestCount = 2 Then
            e.Handled = True
            lblCredit.Text = "Processing..."
            Me.Timer3.Enabled = False
            GetParseData()
        ElseIf Tracks <> 2 And QuestCount = 1 Then
            e.Handled = True
            lblCredit.Text = "Processing..."
            GetParseData()
        End If

        ' Runs on every key, using the text before this key is added. After a parse, it reads
        ' whatever txtCard holds at that point.
        Me.txtissuer.Text = Me.PCCharge.GetCreditCardType(txtCard.Text)
        Exit Sub
ErrHndlr:
        ' Errors raised inside GetParseData or ProcessCredit also land here. The swipe state and
        ' text are cleared only if the end-sentinel count was already reached, so an error
        ' mid-swipe keeps the partial data.
        If (Tracks = 2 And QuestCount >= 2) Or (Tracks <> 2 And QuestCount >= 1) Then
            Tracks = 0
            QuestCount = 0
            txtCard.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Parses the swipe text left in txtCard, sharing Tracks, QuestCount, TrackData and Manual with
    ''' the rest of the form. It resets the sentinel counters and calls ProcessCredit only when a
    ''' track-2 part was found.
    ''' </summary>
    Sub GetParseData()
        Dim CardNum As String 'Card num
        Dim CardPart1 As String 'Swipe Data
        Dim CardPart2 As String 'Swipe Data
        Dim HoldCardPart1 As String 'Copy of Swipe Data
        Dim Pos As Integer   'Location of a character
        Dim Exp As String  'Card Exp Date
        Dim ExpYear As String 'Card Exp Year
        Dim ExpMonth As String 'Card Exp Month
        Dim strFoundValue As String
        Dim intStartPos As Integer
        Dim intEndPos As Integer
        Dim Questionmark As Integer
        Dim Percent As Integer
        Dim length As Integer
        Dim Semicolon As Integer
        If txtCard.Text <> "" Then
            CardPart1 = txtCard.Text.Trim
            ' Without '%', Questionmark stays 0, so HoldCardPart1 becomes "". The name search
            ' below then fails inside its Try and leaves txtName unchanged.
            If Tracks = 2 Then
                Percent = CardPart1.IndexOf("%")
                Questionmark = CardPart1.IndexOf("?")
            End If
            Semicolon = CardPart1.IndexOf(";")
            length = CardPart1.Length
            ' Example: with "%B1234^AB^2512?;1234=2512", Questionmark is 14 and HoldCardPart1 is
            ' "%B1234^AB^2512".
            HoldCardPart1 = CardPart1.Substring(0, Questionmark)
            Try
                HoldCardPart1 = CardPart1.Substring(0, Questionmark)
            Catch
            End Try
            ' In the example, Semicolon is 15 and length is 25, so CardPart2 is "1234=2512". If
            ' there is no ';', Semicolon is -1 and CardPart2 is the whole text.
            CardPart2 = CardPart1.Substring(Semicolon + 1, (length - Semicolon - 1))
            'Collect TxtName
            If Semicolon > 0 Then
                Try
                    ' The name is the text between the first and second '^'; in the example, "AB".
                    intStartPos = HoldCardPart1.IndexOf("^") + 1
                    intEndPos = HoldCardPart1.IndexOf("^", intStartPos)
                    strFoundValue = HoldCardPart1.Substring(intStartPos, intEndPos - intStartPos)
                    txtName.Text = strFoundValue
                Catch
                End Try
            End If
            If CardPart2.Length > 0 Then
                CardPart2 = CardPart2.Replace(";", "")
                CardPart2 = CardPart2.Replace("?", "")

                Pos = CardPart2.IndexOf("=")   'Position of the = sign which separates the beginning of a swiped card code
                ' If there is no '=', Pos is -1 and Substring throws; the exception reaches
                ' txtCard_KeyPress's error handler.
                CardNum = CardPart2.Substring(0, Pos)  'Gets the zero through the 15-16th digit which is the card number
                Exp = CardPart2.Substring(Pos + 1, 4) 'The 4 digits after the = is the card expiration date
                ' In the example, Exp is "2512", ExpYear is "12" and ExpMonth is "25", so
                ' txtExpDate gets "1225".
                ExpYear = Exp.Substring(2, 2)     'The last two of the four positions of Exp date
                ExpMonth = Exp.Substring(0, 2)    'The first two of the four positions of Exp date
                Exp = ExpYear & ExpMonth  'expiration date is reorganized with its two halves swapped
                txtCard.Text = ""
                txtCard.Text = CardNum
                txtExpDate.Text = Exp
                Try
                    txtissuer.Text = PCCharge.GetCreditCardType(CardNum)
                Catch
                End Try
                txtTicket.Text = orderID
                ' TrackData keeps the track text with ';' and '?' removed, for example
                ' "1234=2512". The counters are reset before ProcessCredit runs.
                TrackData = CardPart2
                Manual = 1
                Tracks = 0
                HoldCardPart1 = ""
                CardPart2 = ""
                QuestCount = 0
                ProcessCredit()
                Timer3.Enabled = False
            End If
        End If


    End Sub
#End Region

End Class
