' Shows the table floor plan so that a pending ticket, identified by the order ID and ticket ID
' given to the constructor, can be moved onto another table. On load, the form picks a section,
' draws one button per section and one button per table in that section. Each table's colour and
' click handler depend on its status and on whether the current user is linked to it in
' tables_users. A free table gets a brand-new order, with the ticket moved there as ticket 1. An
' occupied table (the user's own or someone else's) receives the ticket under the first unused
' ticket number of its existing order. Every successful transfer ends with DialogResult OK, and
' Button2 cancels without touching the database.
Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmTableTransfer_Ticket

    ''' <summary>
    ''' Read once per form instance and shared by the Query helper and the raw SqlConnections opened
    ''' in PopulateTables and PopulateSections.
    ''' </summary>
    Dim myConnString As String = Security.returnConnStr("")
    ''' <summary>
    ''' Scratch SQL text shared by every method; each method assigns it before use, so no value is
    ''' carried between calls.
    ''' </summary>
    Dim SQL As String
    ''' <summary>
    ''' Currently displayed section id. It is set in Load and SectionClick, filters the tables in
    ''' PopulateTables and picks the highlighted button in PopulateSections.
    ''' </summary>
    Dim section As Integer
    Dim Query As New MELRATRA.Query(myConnString)
    ''' <summary>
    ''' Connection, command and reader are fields shared by both populate methods, so their Finally
    ''' blocks can check and close whatever the Try left open.
    ''' </summary>
    Dim conn As SqlConnection
    Dim myCommand As SqlCommand
    Dim myReader As SqlDataReader

    ''' <summary>
    ''' Starts as the user passed to the constructor. TableClickOpen may overwrite it with the
    ''' employee already attached to the source order's table.
    ''' </summary>
    Dim userID As Integer


    Public transferTo As Integer
    Public formLogin As frmLogin
    Public formMain As frmMain

    ''' <summary>
    ''' Together with mTicketID, this selects the pending_order rows that every transfer rewrites
    ''' (WHERE id = mOrderID AND ticket = mTicketID).
    ''' </summary>
    Dim mOrderID As Integer
    Dim mTicketID As Integer

    ''' <summary>
    ''' Only applies the theme and stores the IDs; no database work happens until the Load event.
    ''' </summary>
    Public Sub New(ByVal mUserID As Integer, ByVal orderID As Integer, ByVal ticketID As Integer)
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)

        frmLogin.applyTheme(Me.Controls)


        userID = mUserID

        mOrderID = orderID
        mTicketID = ticketID
    End Sub

    ''' <summary>
    ''' Rebuilds pnlDiagram for the current section: one button per tables_info row, positioned,
    ''' sized, coloured and wired to a click handler.
    ''' </summary>
    Sub PopulateTables()
        ' Walks backwards because disposing a control removes it from pnlDiagram.Controls, which
        ' shifts the later indexes. Each button's Font is disposed as well, since every button is
        ' given its own Font object.
        For i As Integer = pnlDiagram.Controls.Count - 1 To 0 Step -1
            Dim oldControl As Control = pnlDiagram.Controls(i)
            Dim oldFont As Font = oldControl.Font
            oldControl.Dispose()
            oldFont.Dispose()
        Next
        pnlDiagram.Controls.Clear()
        ' The section scale multiplies the size of most shapes. For example, with a scale of 1.25,
        ' type A becomes 125 x 125 and type H becomes 187.5, which converts to 188 when passed to
        ' Size.
        SQL = "SELECT scale FROM tables_sections WHERE section_id = '" & section & "'"
        Dim scalar As Double = Query.SelectDecimal(SQL, 0)
        ' Columns are read by position: 0 number, 1 x, 2 y, 3 type, 4 table_id, 7 text. Changing
        ' the column order breaks the GetValue and GetString indexes below.
        SQL = "SELECT table_number, x, y, type, table_id, status, server_id, text, type FROM tables_info WHERE section = '" & section & "'"

        Try
            conn = New SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader

            While myReader.Read()
                Dim tableStatus As Integer = CInt(myReader.GetValue(5))
                Dim button As New Button()

                ' Status is fetched again per table through Query. A value of 0 means the table is
                ' free: it turns green, and clicking it opens a new order.
                SQL = "SELECT status FROM tables_info WHERE table_id = " & myReader.GetValue(4)

                If Query.SelectInteger(SQL, 0) = 0 Then 'Active
                    button.BackColor = Color.LightGreen
                    AddHandler button.Click, AddressOf TableClickOpen
                Else
                    ' A matching tables_users row makes the table yellow, with the own-table
                    ' handler. Otherwise it turns orange and gets the others-table handler.
                    SQL = "SELECT user_id FROM tables_users WHERE table_id = '" & myReader.GetValue(4) & "' AND user_id = '" & userID & "'"
                    If Query.SelectInteger(SQL, 0) <> 0 Then
                        button.BackColor = Color.Yellow
                        AddHandler button.Click, AddressOf TableClickOwn
                    Else
                        button.BackColor = Color.Orange
                        AddHandler button.Click, AddressOf TableClickOthers
                    End If
                End If
                ' Default font for every button. The disposal loop at the top of this method
                ' disposes whatever Font each button ends up holding.
                button.Font = New Font("Microsoft Sans Serif", 9.0, FontStyle.Bold)

                ' The trimmed type code picks the shape. Single letters and FT, KK-NN and WW-ZZ
                ' are table or chair shapes scaled by the section scale. AA-JJ are fixed-size,
                ' disabled decorations. An unlisted code keeps the default button size with no
                ' image, but stays clickable.
                Dim t As String = myReader.GetString(3).Trim
                If t = "A" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.cir2h
                ElseIf t = "B" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.cir2v
                ElseIf t = "C" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.cir4
                ElseIf t = "D" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.cir6
                ElseIf t = "E" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.dia2h
                ElseIf t = "F" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.dia2v
                ElseIf t = "G" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.dia4
                ElseIf t = "H" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(150 * scalar, 150 * scalar)
                    button.BackgroundImage = My.Resources.dia8
                ElseIf t = "I" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.sqr2h
                Elseif t = "J" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.sqr2v
                Elseif t = "K" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.sqr4
                Elseif t = "L" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 114 * scalar)
                    button.BackgroundImage = My.Resources.sqr4h
                Elseif t = "M" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(114 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.sqr4v
                Elseif t = "N" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 130 * scalar)
                    button.BackgroundImage = My.Resources.sqr6h
                Elseif t = "O" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(130 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.sqr6v
                ElseIf t = "P" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(130 * scalar, 130 * scalar)
                    button.BackgroundImage = My.Resources.sqr8
                ElseIf t = "Q" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.bth4h
                Elseif t = "R" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.bth4v
                Elseif t = "S" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 114 * scalar)
                    button.BackgroundImage = My.Resources.bth6h
                Elseif t = "T" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(114 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.bth6v
                ElseIf t = "U" Then
                    ' Types U-X get a size and image but no text, so they show only the picture.
                    button.Size = New Size(50 * scalar, 50 * scalar)
                    button.BackgroundImage = My.Resources.cha1h
                ElseIf t = "V" Then
                    button.Size = New Size(50 * scalar, 50 * scalar)
                    button.BackgroundImage = My.Resources.cha1hh
                Elseif t = "W" Then
                    button.Size = New Size(50 * scalar, 50 * scalar)
                    button.BackgroundImage = My.Resources.cha1v
                Elseif t = "X" Then
                    button.Size = New Size(50 * scalar, 50 * scalar)
                    button.BackgroundImage = My.Resources.cha1vv
                ElseIf t = "AA" Then
                    ' Disabled decorations keep the click handler attached above, but it can never
                    ' fire. The status colour is overwritten by gray or black.
                    button.Size = New Size(30, 30)
                    button.BackColor = Color.LightGray
                    button.Enabled = False
                ElseIf t = "BB" Then
                    button.Size = New Size(50, 10)
                    button.BackColor = Color.Black
                    button.Enabled = False
                elseIf t = "CC" Then
                    button.Size = New Size(10, 50)
                    button.BackColor = Color.Black
                    button.Enabled = False
                Elseif t = "DD" Then
                    button.Size = New Size(30, 3)
                    button.BackColor = Color.Black
                    button.Enabled = False
                elseif t = "EE" Then
                    button.Size = New Size(3, 30)
                    button.BackColor = Color.Black
                    button.Enabled = False
                Elseif t = "FF" Then
                    button.Size = New Size(66, 32)
                    button.BackgroundImage = My.Resources.doorv
                    button.BackColor = Color.Transparent
                    button.Enabled = False
                elseif t = "GG" Then
                    button.Size = New Size(66, 32)
                    button.BackgroundImage = My.Resources.doorvv
                    button.BackColor = Color.Transparent
                    button.Enabled = False
                Elseif t = "HH" Then
                    button.Size = New Size(32, 66)
                    button.BackgroundImage = My.Resources.doorh
                    button.BackColor = Color.Transparent
                    button.Enabled = False
                Elseif t = "II" Then
                    button.Size = New Size(32, 66)
                    button.BackgroundImage = My.Resources.doorhh
                    button.BackColor = Color.Transparent
                    button.Enabled = False
                ElseIf t = "JJ" Then
                    'Text box
                    button.Size = New Size(400, 40)
                    button.BackColor = Color.Transparent
                    button.Font = New Font("Microsoft Sans Serif", 12.0, FontStyle.Bold)
                    button.Enabled = False
                    ' JJ is a label: it shows the free text from column 7 instead of the table
                    ' number, using a larger font.
                    button.Text = myReader.GetString(7)
                ElseIf t = "FT" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(223 * scalar, 171 * scalar)
                    button.BackgroundImage = My.Resources._14top
                ElseIf t = "KK" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(114 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.hibiachi_H
                Elseif t = "LL" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 114 * scalar)
                    button.BackgroundImage = My.Resources.hibiachi_V
                ElseIf t = "MM" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(228 * scalar, 100 * scalar)
                    button.BackgroundImage = My.Resources.hibiachi_long_H
                ElseIf t = "NN" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(100 * scalar, 228 * scalar)
                    button.BackgroundImage = My.Resources.hibiachi_long_V
                ElseIf t = "XX" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(50 * scalar, 75 * scalar)
                    button.BackgroundImage = My.Resources.cha_num_up
                ElseIf t = "WW" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(50 * scalar, 75 * scalar)
                    button.BackgroundImage = My.Resources.cha_num_down
                ElseIf t = "YY" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(75 * scalar, 50 * scalar)
                    button.BackgroundImage = My.Resources.cha_num_left
                    ' The text is pushed away from the picture side so the number does not sit on
                    ' the drawn chair. ZZ mirrors this with left alignment.
                    button.TextAlign = ContentAlignment.MiddleRight
                ElseIf t = "ZZ" Then
                    button.Text = CStr(myReader.GetValue(0))
                    button.Size = New Size(75 * scalar, 50 * scalar)
                    button.BackgroundImage = My.Resources.cha_num_right
                    button.TextAlign = ContentAlignment.MiddleLeft
                End If
                button.BackgroundImageLayout = ImageLayout.Stretch
                button.FlatStyle = FlatStyle.Flat
                button.FlatAppearance.BorderSize = 0
                ' The table_id stored here is what all three click handlers read back through
                ' CType(sender, Button).Tag.
                button.Tag = myReader.GetValue(4)

                ' Positions come straight from x and y; only sizes are multiplied by the scale.
                button.Location = New Point(CInt(myReader.GetValue(1)), CInt(myReader.GetValue(2)))
                pnlDiagram.Controls.Add(button)
            End While

            ' Normal cleanup path. The Finally block repeats the close and dispose for the
            ' exception path.
            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()

        Catch ex As SqlException
            MessageBox.Show("Error!" & ex.Message)
            ErrorLog.AppEventLog(ex, "")
            conn.Dispose()
        Finally
            If myReader IsNot Nothing AndAlso Not myReader.IsClosed Then myReader.Close()
            conn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Builds one themed button per row in tables_sections. The button for the current section gets
    ''' the "btnColorBlue" tag, and the others get "btnColorYellow"; frmLogin.applyTheme is called
    ''' with these after the loop.
    ''' </summary>
    Sub PopulateSections()
        pnlSections.Controls.Clear()
        SQL = "SELECT section_id, section_name FROM tables_sections"

        conn = New SqlConnection(myConnString)
        Try
            conn = New SqlConnection(myConnString)
            conn.Open()

            myCommand = New SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader

            While myReader.Read()
                Dim button As New Button()
                Dim tag As ButtonTag

                ' Late-bound comparison between the integer section and the section_id column.
                If section = myReader.GetValue(0) Then
                    tag = New ButtonTag("btnColorBlue", myReader.GetValue(0), "", "")
                Else
                    tag = New ButtonTag("btnColorYellow", myReader.GetValue(0), "", "")
                End If

                button.Tag = tag
                button.Text = myReader.GetString(1)
                button.Size = (New Size(115, 90))
                button.FlatAppearance.BorderSize = 0
                button.FlatStyle = FlatStyle.Flat
                button.BackgroundImageLayout = ImageLayout.Stretch
                AddHandler button.Click, AddressOf SectionClick
                button.ImageAlign = ContentAlignment.TopCenter
                ' The icon is loaded from disk on each iteration, from the theme folder and the
                ' theme's btnTableDiagram icon name.
                button.Image = Image.FromFile(frmLogin.Theme.themePath & "icons/" & frmLogin.Theme.getButtonIcon("btnTableDiagram") & ".png")
                button.Padding = New Padding(5)
                button.TextAlign = ContentAlignment.BottomCenter
                button.Font = New Font(frmLogin.Theme.getFont("FUNCBUTTONS"), 11)
                button.Padding = New Padding(5)

                pnlSections.Controls.Add(button)
            End While

            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()

        Catch ex As SqlException
            MessageBox.Show("Error!" & ex.Message)
            ErrorLog.AppEventLog(ex, "")
            conn.Dispose()
        Finally
            If myReader IsNot Nothing AndAlso Not myReader.IsClosed Then myReader.Close()
            conn.Dispose()
        End Try

        ' Runs after the Try, so the theme is applied even when the query failed and the panel
        ' holds fewer buttons.
        frmLogin.applyTheme(pnlSections.Controls)
    End Sub

    Private Sub SectionClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Redraws only the tables. PopulateSections is not called again, so the section highlight
        ' stays on the section chosen at load.
        section = CInt(CType(sender, Button).Tag)
        PopulateTables()
    End Sub

    Private Sub frmTableTransfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A stored first_section of 0 is treated as unset and falls back to section 1.
        section = My.Settings.first_section
        If section = 0 Then
            section = 1
        End If

        ' Sections are drawn first, then the tables of the chosen section.
        PopulateSections()
        PopulateTables()
    End Sub

    ''' <summary>
    ''' Transfers the ticket to a free table. It marks the table occupied, logs the opening, links
    ''' an employee, creates a new order and moves the pending rows there as ticket 1.
    ''' </summary>
    Private Sub TableClickOpen(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim orders As New MELRATRA.Orders(Security.returnConnStr(""))
        Dim newOrder As Integer
        Dim empID = 0


        ' Finds the employee linked to the table that holds the source order. A nonzero result
        ' replaces userID, so the new table is opened under that employee instead of the logged-in
        ' user.
        SQL = "SELECT user_id FROM tables_users WHERE table_id IN (SELECT table_id FROM tables_orders WHERE order_id = " & mOrderID & ")"

        empID = Query.SelectInteger(SQL, 0)

        If empID <> 0 Then
            userID = empID
        End If


        ' Status 1 makes the table no longer green the next time the diagram is drawn.
        SQL = "UPDATE tables_info SET status = 1 WHERE table_id = " & CType(sender, Button).Tag
        Query.NonQuery(SQL)

        Dim time_f As New MELRATRA.Time
        ' Records the opening event 'O' with a timestamp from MELRATRA.Time, for the chosen
        ' employee and table.
        SQL = "INSERT INTO tables_times (employee_id, table_id, timestamp, status) VALUES ('" & userID & "','" & CType(sender, Button).Tag & "'," & time_f.returnTimeStamp(Now()) & ",'O')"
        Query.NonQuery(SQL)

        ' Links the employee to the table. On later draws, the table then shows yellow for that
        ' employee and orange for everyone else.
        SQL = "INSERT INTO tables_users (table_id, user_id) VALUES (" & CType(sender, Button).Tag & "," & userID & ")"
        Query.NonQuery(SQL)

        ' The new order ID is created for the terminal in My.Settings. It must exist before the
        ' tables_orders insert and the pending_order update, both of which use it.
        newOrder = orders.CreateOrderID(My.Settings.terminal)

        SQL = "INSERT INTO tables_orders (table_id, order_id, ticket_id) VALUES (" & CType(sender, Button).Tag & "," & newOrder & ",1)"
        Query.NonQuery(SQL)

        ' Moves only the selected ticket's pending rows: the old order/ticket pair is rewritten to
        ' the new order as ticket 1.
        SQL = "UPDATE pending_order SET id = " & newOrder & ", ticket = 1 WHERE id = " & mOrderID & " AND ticket = " & mTicketID
        Query.NonQuery(SQL)

        Dim newDialog As New frmDialog("The ticket has been transferred.")
        Try
            newDialog.ShowDialog()
        Finally
            newDialog.Dispose()
        End Try

        ' Setting OK tells the caller of ShowDialog that a transfer happened.
        DialogResult = DialogResult.OK

        Close()
    End Sub

    Private Sub TableClickOthers(ByVal sender As Object, ByVal e As System.EventArgs)
        SQL = "SELECT user_id FROM tables_users WHERE table_id = " & CType(sender, Button).Tag

        Dim fullName As String = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & Query.SelectInteger(SQL, 0)
        Dim name As String = Query.SelectString(fullName, 0)

        ' Looks up the order already attached to the clicked table; this is the order that
        ' receives the ticket.
        SQL = "SELECT order_id FROM tables_orders WHERE table_id = " & CType(sender, Button).Tag
        Dim orderID As Integer = Query.SelectInteger(SQL, 0)

        Dim cart As New MELRATRA.Cart(Security.returnConnStr(""))
        ' MELRATRA.Cart.UpdateTickets runs on the target order before the scan for a free ticket
        ' number.
        cart.UpdateTickets(orderID)

        Dim lastTicket As Integer = 1

        ' Linear probe for the first missing ticket number, starting at 1. For example, if tickets
        ' 1, 2 and 4 exist, the loop stops at 3 and fills the gap. Each step costs one query.
        Dim found = 0
        Do Until found = 1
            SQL = "SELECT null FROM orders_tickets WHERE ticket = " & lastTicket & " AND order_id = " & orderID
            If Query.NumRows(SQL) > 0 Then
                lastTicket += 1
            Else
                found = 1
            End If
        Loop


        ' Rewrites the source ticket's pending rows onto the target order under the free number
        ' found above. Other tickets of the source order are not touched.
        SQL = "UPDATE pending_order SET id = " & orderID & ", ticket = " & lastTicket & " WHERE id = " & mOrderID & " AND ticket = " & mTicketID
        Query.NonQuery(SQL)


        Dim newDialog As New frmDialog("The ticket has been transferred.")
        Try
            newDialog.ShowDialog()
        Finally
            newDialog.Dispose()
        End Try


        DialogResult = DialogResult.OK
        Close()

    End Sub

    ''' <summary>
    ''' Same transfer into an existing order as TableClickOthers, used for tables linked to the
    ''' current user, without the employee name lookup.
    ''' </summary>
    Private Sub TableClickOwn(ByVal sender As Object, ByVal e As System.EventArgs)

        SQL = "SELECT order_id FROM tables_orders WHERE table_id = " & CType(sender, Button).Tag
        Dim orderID As Integer = Query.SelectInteger(SQL, 0)

        Dim cart As New MELRATRA.Cart(Security.returnConnStr(""))
        cart.UpdateTickets(orderID)

        Dim lastTicket As Integer = 1

        Dim found = 0
        ' Same probe as in TableClickOthers. For example, if only ticket 1 exists, lastTicket ends
        ' at 2.
        Do Until found = 1
            SQL = "SELECT null FROM orders_tickets WHERE ticket = " & lastTicket & " AND order_id = " & orderID
            If Query.NumRows(SQL) > 0 Then
                lastTicket += 1
            Else
                found = 1
            End If
        Loop


        SQL = "UPDATE pending_order SET id = " & orderID & ", ticket = " & lastTicket & " WHERE id = " & mOrderID & " AND ticket = " & mTicketID
        Query.NonQuery(SQL)


        Dim newDialog As New frmDialog("The ticket has been transferred.")
        Try
            newDialog.ShowDialog()
        Finally
            newDialog.Dispose()
        End Try


        DialogResult = DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Closes with Cancel and leaves the database unchanged.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
