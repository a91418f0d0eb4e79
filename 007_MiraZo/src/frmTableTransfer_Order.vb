' Moves a pending order onto a table that the user picks from a floor diagram. On load the form
' chooses a starting section, builds one button per section in pnlSections, then draws the tables
' of that section in pnlDiagram. Clicking a section button changes the shared section field and
' redraws only the diagram. Free tables are wired to TableClickOpen, which claims the table and
' starts a new order. Tables the user already holds are wired to TableClickOwn, which adds the
' pending items to that table's existing order as its first unused ticket. The SQL, conn,
' myCommand and myReader fields are shared and overwritten by each method in turn, and formMain
' must be set by the caller before a table is clicked.
Imports System.Data.SqlClient
Public Partial Class frmTableTransfer_Order
    ''' <summary>
    ''' Read once when the form is created; the Query helper and every SqlConnection opened below
    ''' use this same connection string.
    ''' </summary>
    Dim myConnString As String = MELRATRA.Security.returnConnStr("")
    Dim SQL As String
    ''' <summary>
    ''' Id of the section whose tables are drawn. It is written by the Load handler and
    ''' SectionClick, and read by both Populate methods.
    ''' </summary>
    Dim section As Integer
    Dim Query As New MELRATRA.Query(myConnString)
    Dim conn As SqlConnection
    Dim myCommand As SqlCommand
    Dim myReader As SqlDataReader
    Dim userID As Integer
    Public transferTo As Integer

    ''' <summary>
    ''' Public so the caller can hand in its forms; the table click handlers write tableID and
    ''' orderID into formMain.
    ''' </summary>
    Public formLogin As frmLogin
    Public formMain As frmMain
    ''' <summary>
    ''' Id of the pending_order row being moved; every table handler repoints that row away from
    ''' this id.
    ''' </summary>
    Dim mOrderID As Integer

    ''' <summary>
    ''' mUserID decides which occupied tables count as the user's own, and is recorded in
    ''' tables_users and tables_times when a free table is claimed.
    ''' </summary>
    Public Sub New(ByVal mUserID As Integer, ByVal orderID As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

        userID = mUserID
        mOrderID = orderID
    End Sub
    Sub PopulateTables()
        ' Walks backwards because disposing a control removes it from pnlDiagram.Controls, which
        ' shifts later indexes; going from the end keeps each remaining index valid. Each button
        ' was given its own Font, so that Font is disposed along with it.
        For i As Integer = pnlDiagram.Controls.Count - 1 To 0 Step -1
            Dim oldControl As Control = pnlDiagram.Controls(i)
            Dim oldFont As Font = oldControl.Font
            oldControl.Dispose()
            oldFont.Dispose()
        Next
        pnlDiagram.Controls.Clear()
        'Get scaling info
        SQL = "SELECT scale FROM tables_sections WHERE section_id = '" & section & "'"
        ' Multiplier for the base sizes of scalable shapes. For example, a scale of 0.8 turns type
        ' A's 100x100 into 80x80 and type H's 150x150 into 120x120. Types AA to JJ use fixed pixel
        ' sizes and ignore it.
        Dim scaling As Double = Convert.ToDouble(Query.SelectDecimal(SQL, 0))

        ' The loop reads columns by position: 0 table_number, 1 x, 2 y, 3 type, 4 table_id and 7
        ' text. Reordering this SELECT would change what each button shows.
        SQL = "SELECT table_number, x, y, type, table_id, status, server_id, text, type FROM tables_info WHERE section = '" & section & "'"

        conn = New SqlConnection(myConnString)
        Try
            conn = New SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read()
                Dim num As Integer = CInt(myReader.GetValue(5))
                Dim btnTable As New Button()
                ' Availability comes from a separate lookup of the table's status by id. A status
                ' of 0 means the table is free, so it turns green and opens a new order when
                ' clicked.
                SQL = "SELECT status FROM tables_info WHERE table_id = " & myReader.GetValue(4)
                'Table availability
                If Query.SelectInteger(SQL, 0) = 0 Then
                    btnTable.BackColor = Color.LightGreen
                    AddHandler btnTable.Click, AddressOf TableClickOpen
                Else
                    ' The table is occupied. A non-zero result means this user is linked to it in
                    ' tables_users, so it turns yellow and joins that order. Otherwise it turns
                    ' gray with no handler, so clicking it does nothing.
                    SQL = "SELECT user_id FROM tables_users WHERE table_id = '" & myReader.GetValue(4) & "' AND user_id = '" & userID & "'"
                    If Query.SelectInteger(SQL, 0) <> 0 Then
                        btnTable.BackColor = Color.Yellow
                        AddHandler btnTable.Click, AddressOf TableClickOwn
                    Else
                        btnTable.BackColor = Color.LightGray
                    End If
                End If
                ' Set before the Select so that type JJ can replace it with a larger font.
                btnTable.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
                ' Trimmed so that a padded type value such as "A " still matches "A". Types U to X
                ' and AA to II get no text. A type not listed here keeps the default button size
                ' and shows no number.
                Select Case (myReader.GetString(3).Trim)
                    Case "A"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.cir2h
                    Case "B"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.cir2v
                    Case "C"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.cir4
                    Case "D"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.cir6
                    Case "E"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.dia2h
                    Case "F"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.dia2v
                    Case "G"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.dia4
                    Case "H"
                        btnTable.Text = myReader.GetValue(0)
                        ' The only round or diamond shape with a 150 base, so at scale 1 it is
                        ' half again as wide and tall as the others.
                        btnTable.Size = New Size(CInt(150 * scaling), CInt(150 * scaling))
                        btnTable.BackgroundImage = My.Resources.dia8
                    Case "I"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.sqr2h
                    Case "J"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.sqr2v
                    Case "K"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.sqr4
                    Case "L"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(114 * scaling))
                        btnTable.BackgroundImage = My.Resources.sqr4h
                    Case "M"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(114 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.sqr4v
                    Case "N"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(130 * scaling))
                        btnTable.BackgroundImage = My.Resources.sqr6h
                    Case "O"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(130 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.sqr6v
                    Case "P"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(130 * scaling), CInt(130 * scaling))
                        btnTable.BackgroundImage = My.Resources.sqr8
                    Case "Q"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.bth4h
                    Case "R"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.bth4v
                    Case "S"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(114 * scaling))
                        btnTable.BackgroundImage = My.Resources.bth6h
                    Case "T"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(114 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.bth6v
                    Case "U"
                        btnTable.Size = New Size(CInt(50 * scaling), CInt(50 * scaling))
                        btnTable.BackgroundImage = My.Resources.cha1h
                    Case "V"
                        btnTable.Size = New Size(CInt(50 * scaling), CInt(50 * scaling))
                        btnTable.BackgroundImage = My.Resources.cha1hh
                    Case "W"
                        btnTable.Size = New Size(CInt(50 * scaling), CInt(50 * scaling))
                        btnTable.BackgroundImage = My.Resources.cha1v
                    Case "X"
                        btnTable.Size = New Size(CInt(50 * scaling), CInt(50 * scaling))
                        btnTable.BackgroundImage = My.Resources.cha1vv
                    ' Types AA to JJ are disabled decorations. Enabled = False stops Click from
                    ' firing even if a handler was attached above because the row's status is 0.
                    ' AA also replaces the availability color with gray.
                    Case "AA"
                        btnTable.Size = New Size(30, 30)
                        btnTable.BackColor = Color.LightGray
                        btnTable.Enabled = False
                    Case "BB"
                        btnTable.Size = New Size(50, 10)
                        btnTable.BackColor = Color.Black
                        btnTable.Enabled = False
                    Case "CC"
                        btnTable.Size = New Size(10, 50)
                        btnTable.BackColor = Color.Black
                        btnTable.Enabled = False
                    Case "DD"
                        btnTable.Size = New Size(30, 3)
                        btnTable.BackColor = Color.Black
                        btnTable.Enabled = False
                    Case "EE"
                        btnTable.Size = New Size(3, 30)
                        btnTable.BackColor = Color.Black
                        btnTable.Enabled = False
                    ' Door shapes are transparent so that only the door image shows over the
                    ' panel.
                    Case "FF"
                        btnTable.Size = New Size(66, 32)
                        btnTable.BackgroundImage = My.Resources.doorv
                        btnTable.BackColor = Color.Transparent
                        btnTable.Enabled = False
                    Case "GG"
                        btnTable.Size = New Size(66, 32)
                        btnTable.BackgroundImage = My.Resources.doorvv
                        btnTable.BackColor = Color.Transparent
                        btnTable.Enabled = False
                    Case "HH"
                        btnTable.Size = New Size(32, 66)
                        btnTable.BackgroundImage = My.Resources.doorh
                        btnTable.BackColor = Color.Transparent
                        btnTable.Enabled = False
                    Case "II"
                        btnTable.Size = New Size(32, 66)
                        btnTable.BackgroundImage = My.Resources.doorhh
                        btnTable.BackColor = Color.Transparent
                        btnTable.Enabled = False
                    ' A text label over the diagram. Its caption comes from column 7 rather than
                    ' the table number. A NULL there makes GetString throw, which the general
                    ' Exception handler catches, and the rest of the rows are not drawn.
                    Case "JJ"
                        btnTable.Size = New Size(400, 40)
                        btnTable.BackColor = Color.Transparent
                        btnTable.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
                        btnTable.Enabled = False
                        btnTable.Text = myReader.GetString(7)
                    Case "FT"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(223 * scaling), CInt(171 * scaling))
                        btnTable.BackgroundImage = My.Resources._14top
                    Case "KK"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(114 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.hibiachi_H
                    Case "LL"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(114 * scaling))
                        btnTable.BackgroundImage = My.Resources.hibiachi_V
                    Case "MM"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(228 * scaling), CInt(100 * scaling))
                        btnTable.BackgroundImage = My.Resources.hibiachi_long_H
                    Case "NN"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(100 * scaling), CInt(228 * scaling))
                        btnTable.BackgroundImage = My.Resources.hibiachi_long_V
                    Case "XX"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(50 * scaling), CInt(75 * scaling))
                        btnTable.BackgroundImage = My.Resources.cha_num_up
                    Case "WW"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(50 * scaling), CInt(75 * scaling))
                        btnTable.BackgroundImage = My.Resources.cha_num_down
                    Case "YY"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(75 * scaling), CInt(50 * scaling))
                        btnTable.BackgroundImage = My.Resources.cha_num_left
                        ' The number is aligned right here and left for ZZ instead of centered, so
                        ' it sits at one side of the chair image.
                        btnTable.TextAlign = ContentAlignment.MiddleRight
                    Case "ZZ"
                        btnTable.Text = myReader.GetValue(0)
                        btnTable.Size = New Size(CInt(75 * scaling), CInt(50 * scaling))
                        btnTable.BackgroundImage = My.Resources.cha_num_right
                        btnTable.TextAlign = ContentAlignment.MiddleLeft
                End Select
                btnTable.BackgroundImageLayout = ImageLayout.Stretch
                btnTable.FlatStyle = FlatStyle.Flat
                btnTable.FlatAppearance.BorderSize = 0
                ' Holds table_id. The click handlers read this value back to build their SQL.
                btnTable.Tag = myReader.GetValue(4)
                ' x and y are used as pixel positions inside pnlDiagram without scaling, so only
                ' sizes follow the section's scale.
                btnTable.Location = New Point(myReader.GetValue(1), myReader.GetValue(2))
                pnlDiagram.Controls.Add(btnTable)
            End While
            ' On the normal path everything is released here. Finally repeats the reader close and
            ' connection dispose so they are also released when an exception leaves the loop
            ' early; a second Close or Dispose has no further effect.
            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()
        Catch ex As SqlException
            MessageBox.Show("Error!" & ex.Message)
            ErrorLog.AppEventLog(ex, "")
            conn.Dispose()
        Catch ex As Exception
            MessageBox.Show("Error!" & ex.Message)
        Finally
            If myReader IsNot Nothing Then myReader.Close()
            conn.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Builds one button per tables_sections row. Each button's ButtonTag names a different style
    ''' for the current section than for the others, and the theme is applied afterwards.
    ''' </summary>
    Sub PopulateSections()
        pnlSections.Controls.Clear()
        SQL = "SELECT section_id, section_name FROM tables_sections"
        conn = New SqlConnection(myConnString)
        Try
            conn = New SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read()
                Dim btnSection As New Button()
                Dim btnTag As MELRATRA.ButtonTag
                ' On load this runs after section is assigned, so the starting section is compared.
                If section = myReader.GetValue(0) Then
                    btnTag = New MELRATRA.ButtonTag("btnColorBlue", myReader.GetValue(0), "", "")
                Else
                    btnTag = New MELRATRA.ButtonTag("btnColorYellow", myReader.GetValue(0), "", "")
                End If
                btnSection.Tag = btnTag
                btnSection.Text = myReader.GetString(1)
                btnSection.Size = New Size(115, 90)
                btnSection.FlatAppearance.BorderSize = 0
                btnSection.FlatStyle = FlatStyle.Flat
                btnSection.BackgroundImageLayout = ImageLayout.Stretch
                AddHandler btnSection.Click, AddressOf SectionClick
                btnSection.ImageAlign = ContentAlignment.TopCenter
                ' The icon is loaded from the theme folder. If the file is missing, FromFile
                ' throws an exception that the SqlException handler does not catch, so it leaves
                ' this method after Finally runs.
                btnSection.Image = System.Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/" & frmLogin.Theme.getButtonIcon("btnTableDiagram") & ".png")
                btnSection.Padding = New System.Windows.Forms.Padding(5)
                btnSection.TextAlign = ContentAlignment.BottomCenter
                btnSection.Font = New Font(frmLogin.Theme.getFont("FUNCBUTTONS"), 11)
                btnSection.Padding = New System.Windows.Forms.Padding(5)
                pnlSections.Controls.Add(btnSection)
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
        ' Applied after the loop so that the theme reaches every section button just created.
        frmLogin.applyTheme(pnlSections.Controls)
    End Sub


    ''' <summary>
    ''' Only the diagram is rebuilt here. The section buttons keep the styles from PopulateSections,
    ''' which still mark the starting section.
    ''' </summary>
    Private Sub SectionClick(sender As Object, e As EventArgs)
        section = CInt(CType(sender, Button).Tag)
        PopulateTables()
    End Sub

    Private Sub frmTableTransfer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A stored value of 0 is treated as unset, and section 1 is used instead.
        section = My.Settings.first_section
        If section = 0 Then
            section = 1
        End If
        ' Sections are built before tables and after section is set, so the starting section's
        ' button gets its distinct style.
        PopulateSections()
        PopulateTables()
    End Sub
    ''' <summary>
    ''' Claims a free table for the pending order. It marks the table taken (status 1), links the
    ''' user, creates a new order id for this terminal, ties that order to the table as ticket 1,
    ''' logs an open ('O') time entry, and moves pending_order from mOrderID to the new id. The
    ''' order id must exist before the tables_orders and pending_order statements use it. Each
    ''' statement runs on its own through NonQuery, so if a later one fails the earlier writes
    ''' remain.
    ''' </summary>
    Private Sub TableClickOpen(sender As Object, e As EventArgs)
        Dim newOrder As New MELRATRA.Orders(MELRATRA.Security.returnConnStr(""))

        SQL = "UPDATE tables_info SET status = 1 WHERE table_id = " & CType(sender, Button).Tag
        Query.NonQuery(SQL)

        SQL = "INSERT INTO tables_users (table_id, user_id) VALUES (" & CType(sender, Button).Tag & "," & userID & ")"
        Query.NonQuery(SQL)

        Dim orderID As Integer = newOrder.CreateOrderID(My.Settings.terminal)

        SQL = "INSERT INTO tables_orders (table_id, order_id, ticket_id) VALUES (" & CType(sender, Button).Tag & "," & orderID & ",1)"
        Query.NonQuery(SQL)

        Dim Time As New MELRATRA.Time()

        ' The timestamp from returnTimeStamp is placed without quotes, unlike the ids, so the
        ' column receives it as a number.
        SQL = "INSERT INTO tables_times (employee_id, table_id, timestamp, status) VALUES ('" & userID & "','" & CType(sender, Button).Tag & "'," & Time.returnTimeStamp(Now) & ",'O')"
        Query.NonQuery(SQL)

        SQL = "UPDATE pending_order SET id = " & orderID & ", ticket = 1 WHERE id = " & mOrderID
        Query.NonQuery(SQL)

        ' The main form now follows the new order and the table it was placed on.
        formMain.orderID = orderID
        formMain.tableID = CType(sender, Button).Tag

        Using d As New frmDialog("The order has been transferred.")
            d.ShowDialog()
        End Using

        ' OK tells the caller the transfer happened; Button2 closes with Cancel instead.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Moves the pending order onto a table held by another server. It looks up that server's user
    ''' id, shows their name, and requires their password in frmPassword before continuing. It then
    ''' finds the lowest free ticket on the table's order. Only formMain.tableID is updated here.
    ''' </summary>
    Private Sub TableClickOthers(sender As Object, e As EventArgs)
        SQL = "SELECT user_id FROM tables_users WHERE table_id = " & CType(sender, Button).Tag
        ' First and last names are stored encrypted and are decrypted inside the query with SQL
        ' Server's DECRYPTBYPASSPHRASE, then joined with a space.
        Dim user As String = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & Query.SelectInteger(SQL, 0)
        Dim username As String = Query.SelectString(user, 0)
        ' The user-id lookup runs a second time to pass the server's id to frmPassword. Any result
        ' other than OK leaves the method with nothing changed.
        Using f As New frmPassword("Transferring to this table requires the server's password." & vbCrLf & "Server: " & username, Query.SelectInteger(SQL, 0), "None", "None", False, "")
            f.formMain = formMain
            f.formLogin = formMain.formLogin
            If f.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using
        formMain.tableID = CType(sender, Button).Tag
        'Grab ticket with lowest number and make the active one

        'Grab order id from table
        SQL = "SELECT order_id FROM tables_orders WHERE table_id = " & CType(sender, Button).Tag
        Dim orderID As Integer = Query.SelectInteger(SQL, 0)

        'Get lowest available ticket from order
        Dim mCart As New MELRATRA.Cart(MELRATRA.Security.returnConnStr(""))

        mCart.UpdateTickets(orderID)

        ' Finds the lowest ticket number with no orders_tickets row, starting at 1. For example,
        ' with tickets 1, 2 and 4, numbers 1 and 2 are found and 3 is not, so services becomes 3
        ' and the gap is filled before appending. An order with no tickets gets 1.
        Dim services As Integer = 1
        Dim finished As Integer = 0
        While finished <> 1
            SQL = "SELECT null FROM orders_tickets WHERE ticket = " & services & " AND order_id = " & orderID
            If Query.NumRows(SQL) > 0 Then
                services = services + 1
            Else
                finished = 1
            End If
        End While
        ' Repoints the pending order to the table's existing order under the free ticket number,
        ' so its items become a separate ticket on that order.
        SQL = "UPDATE pending_order SET id = " & orderID & ", ticket = " & services & " WHERE id = " & mOrderID
        Query.NonQuery(SQL)

        Using d As New frmDialog("The ticket has been transferred.")
            d.ShowDialog()
        End Using

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Used for tables this user already holds, so no password is asked. Like TableClickOthers, it
    ''' moves the pending order to the table's order at the lowest unused ticket, but it also sets
    ''' formMain.orderID.
    ''' </summary>
    Private Sub TableClickOwn(sender As Object, e As EventArgs)
        SQL = "SELECT order_id FROM tables_orders WHERE table_id = " & CType(sender, Button).Tag
        Dim orderID As Integer = Query.SelectInteger(SQL, 0)

        'Get lowest available ticket from order
        Dim mCart As New MELRATRA.Cart(MELRATRA.Security.returnConnStr(""))

        mCart.UpdateTickets(orderID)

        Dim services As Integer = 1
        Dim finished As Integer = 0
        ' Same scan as in TableClickOthers; for example, existing tickets 1 and 2 give services =
        ' 3.
        While finished <> 1
            SQL = "SELECT null FROM orders_tickets WHERE ticket = " & services & " AND order_id = " & orderID
            If Query.NumRows(SQL) > 0 Then
                services = services + 1
            Else
                finished = 1
            End If
        End While
        SQL = "UPDATE pending_order SET id = " & orderID & ", ticket = " & services & " WHERE id = " & mOrderID
        Query.NonQuery(SQL)

        formMain.tableID = CType(sender, Button).Tag
        formMain.orderID = orderID

        Using d As New frmDialog("The order has been transferred.")
            d.ShowDialog()
        End Using

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without writing anything; the Cancel result tells the caller that no transfer took
    ''' place.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
