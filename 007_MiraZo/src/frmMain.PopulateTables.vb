' Rebuilds the floor-plan diagram for the current section as a set of buttons, one per row of
' tables_info. It hides the order-entry controls, disposes the old diagram buttons, reads the
' section's scale, and then builds each button in turn. For every button it picks a colour from
' the table's status, a click handler from the user's link to the table and section, and a size
' and image from the table's type code. When the user has the right privilege, an occupied table
' also shows a name prefix and how long it has been open. The method relies on the shared form
' fields section, userID, conn, myCommand, myReader and SQL being set or reused here.
Imports System.Data.SqlClient
Imports MiraZo.TransactionEngine
Imports System.Net.Sockets
Imports System.Text
Imports MiraZo.Sales
Imports MiraZo.Glide
Imports MiraZo.Bookings
Imports MiraZo.TipsManagement
Imports DPFP
Imports DPFP.Capture
Imports GalleTia
Imports System.Net.Mail

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub PopulateTables()
        ' The diagram stays hidden while its buttons are torn down and rebuilt, and is shown again
        ' at the end of the method, even after a caught SQL error.
        pnlDiagram.Visible = False

        ' Switches the form to the table-picking state: only the order-type panel stays on screen,
        ' and every order, cart and send control is hidden until a table is chosen.
        pnlOrderType.Visible = True
        btnCurrentOrder.Visible = False
        pnlOrder.Visible = False
        btnSaveOrder.Visible = False
        btnSendForHere.Visible = False
        btnSendDT.Visible = False
        btnSendKit.Visible = False
        pnlCart.Visible = False
        btnTables.Visible = False
        btnSendKit.Visible = False
        btnManage.Visible = False
        btnBarSelectTable.Visible = False

        btnSavePrint.Visible = False

        ' Walks the collection from the last index down, because disposing a child control also
        ' removes it from its parent. Counting upward would shift the remaining controls under the
        ' index and skip every other button.
        If pnlDiagram.Controls.Count > 0 Then
            For I As Integer = (pnlDiagram.Controls.Count - 1) To 0 Step -1
                Dim buttons As Control = pnlDiagram.Controls(I)
                buttons.Dispose()
            Next
        End If
        ' Clear runs after the loop so the collection is empty even when it had no controls to
        ' dispose.
        pnlDiagram.Controls.Clear()

        ' Each section stores its own scale factor, and that factor multiplies every scalable
        ' button size below. Single quotes in the section value are doubled so the literal stays
        ' well formed.
        SQL = "SELECT scale FROM tables_sections WHERE section_id = '" & Replace(CStr(section), "'", "''") & "'"
        Dim scale As Decimal = Query.SelectDecimal(SQL, 0)

        ' mult stays at 1 for the whole method, so stored x and y coordinates are used as they are
        ' and only scale changes the sizes.
        Dim mult As Decimal = 1.0
        ' Columns are read by position below: 0 table_number, 1 x, 2 y, 3 type, 4 table_id, 5
        ' status, 7 text, 9 assigned_section. Reordering this list would break every GetValue and
        ' GetString call.
        SQL = "SELECT table_number, x, y, type, table_id, status, server_id, text, type, assigned_section FROM tables_info WHERE section = @section"
        Try
            Dim statusColor As String
            Dim btn As Windows.Forms.Button
            Dim tableStat As Integer
            conn = New SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlCommand(SQL, conn)
            myCommand.Parameters.AddWithValue("@section", CStr(section))
            myReader = myCommand.ExecuteReader()
            Do While myReader.Read = True
                ' The status code picks the button colour here, and further down it decides
                ' whether a table the user is not linked to counts as taken.
                tableStat = myReader.GetValue(5)
                SQL = "SELECT color FROM tables_statuses WHERE status = '" & tableStat & "'"
                statusColor = Query.SelectString(SQL, 0)
                btn = New Windows.Forms.Button
                ' Stored colour names map to lighter shades so the dark table number text stays
                ' readable. Any other name leaves the button at its default back colour.
                Select Case statusColor
                    Case "Yellow"
                        btn.BackColor = Drawing.Color.Gold
                    Case "Blue"
                        btn.BackColor = Drawing.Color.LightBlue
                    Case "Orange"
                        btn.BackColor = Drawing.Color.Orange
                    Case "Brown"
                        btn.BackColor = Drawing.Color.Wheat
                    Case "Red"
                        btn.BackColor = Drawing.Color.LightPink
                    Case Else

                End Select
                btn.ForeColor = Drawing.Color.Black
                ' This branch applies when section assignment is switched on. A table the user
                ' already holds keeps its status colour and opens normally. A taken table the user
                ' does not hold goes light gray and uses the override handler. A free table is
                ' green and opens normally only when the employee assigned to the table's section
                ' is the current user; otherwise it is pink and uses the override handler.
                If Query.GetSetting("assign_sections", "settings_pos", False, "") = "Y" Then
                    SQL = "SELECT user_id FROM tables_users WHERE table_id = '" & myReader.GetValue(4) & "' AND user_id = '" & userID & "'"

                    ' A nonzero result means a tables_users row links this table to the current
                    ' user.
                    If Not Query.SelectInteger(SQL, 0) = 0 Then
                        AddHandler btn.Click, AddressOf TableClick
                    ElseIf myReader.GetValue(5) <> 0 Then
                        btn.BackColor = Color.LightGray
                        AddHandler btn.Click, AddressOf TableClickOverride
                    Else
                        ' assigned_section from column 9 identifies the section whose assigned
                        ' employee is compared with userID.
                        SQL = "SELECT employee_id FROM tables_assign_sections WHERE section_id = " & myReader.GetValue(9)
                        If Query.SelectInteger(SQL, 0) = userID Then
                            btn.BackColor = Color.Green
                            AddHandler btn.Click, AddressOf TableClick
                        Else
                            btn.BackColor = Color.LightPink
                            AddHandler btn.Click, AddressOf TableClickOverride
                        End If
                    End If
                Else
                    ' Without section assignment, a free table is always green and opens normally.
                    ' Only a nonzero status on a table the user does not hold leads to gray and
                    ' the override handler.
                    SQL = "SELECT user_id FROM tables_users WHERE table_id = '" & myReader.GetValue(4) & "' AND user_id = '" & userID & "'"
                    If Not Query.SelectInteger(SQL, 0) = 0 Then
                        AddHandler btn.Click, AddressOf TableClick
                    ElseIf myReader.GetValue(5) <> 0 Then
                        btn.BackColor = Drawing.Color.Gray
                        AddHandler btn.Click, AddressOf TableClickOverride
                    Else
                        btn.BackColor = Drawing.Color.Green
                        AddHandler btn.Click, AddressOf TableClick
                    End If
                End If
                btn.Font = New Drawing.Font("Microsoft Sans Serif", 9, Drawing.FontStyle.Bold)
                ' The type code is trimmed so that values padded with spaces still match the cases
                ' below.
                Select Case myReader.GetString(3).Trim
                    Case "A"
                        btn.Text = myReader.GetValue(0)
                        ' Scalable sizes are base pixels times scale times mult, rounded by
                        ' Convert.ToInt32, which rounds halves to even. At scale 0.75 this button
                        ' is 75 by 75, and case H gives 150 × 0.75 = 112.5, which rounds to 112.
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.cir2h
                    Case "B"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.cir2v
                    Case "C"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.cir4
                    Case "D"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.cir6
                    Case "E"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.dia2h
                    Case "F"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.dia2v
                    Case "G"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.dia4
                    Case "H"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(150 * scale * mult), System.Convert.ToInt32(150 * scale * mult))
                        btn.BackgroundImage = My.Resources.dia8
                    Case "I"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.sqr2h
                    Case "J"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.sqr2v
                    Case "K"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.sqr4
                    Case "L"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(114 * scale * mult))
                        btn.BackgroundImage = My.Resources.sqr4h
                    Case "M"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(114 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.sqr4v
                    Case "N"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(130 * scale * mult))
                        btn.BackgroundImage = My.Resources.sqr6h
                    Case "O"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(130 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.sqr6v
                    Case "P"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(130 * scale * mult), System.Convert.ToInt32(130 * scale * mult))
                        btn.BackgroundImage = My.Resources.sqr8
                    Case "Q"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.bth4h
                    Case "R"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.bth4v
                    Case "S"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(114 * scale * mult))
                        btn.BackgroundImage = My.Resources.bth6h
                    Case "T"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(114 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.bth6v
                    Case "U"
                        ' Types U to X set no text, so these small buttons show only their image.
                        btn.Size = New Size(System.Convert.ToInt32(50 * scale * mult), System.Convert.ToInt32(50 * scale * mult))
                        btn.BackgroundImage = My.Resources.cha1h
                    Case "V"
                        btn.Size = New Size(System.Convert.ToInt32(50 * scale * mult), System.Convert.ToInt32(50 * scale * mult))
                        btn.BackgroundImage = My.Resources.cha1hh
                    Case "W"
                        btn.Size = New Size(System.Convert.ToInt32(50 * scale * mult), System.Convert.ToInt32(50 * scale * mult))
                        btn.BackgroundImage = My.Resources.cha1v
                    Case "X"
                        btn.Size = New Size(System.Convert.ToInt32(50 * scale * mult), System.Convert.ToInt32(50 * scale * mult))
                        btn.BackgroundImage = My.Resources.cha1vv
                    Case "AA"
                        ' Types AA to JJ use fixed pixel sizes that ignore the section scale. They
                        ' are also disabled, so they take no clicks even though a click handler
                        ' was attached above.
                        btn.Size = New Size(30, 30)
                        btn.BackColor = Color.LightGray
                        btn.Enabled = False
                    Case "BB"
                        btn.Size = New Size(50, 10)
                        btn.BackColor = Drawing.Color.Black
                        btn.Enabled = False
                    Case "CC"
                        btn.Size = New Size(10, 50)
                        btn.BackColor = Drawing.Color.Black
                        btn.Enabled = False
                    Case "DD"
                        btn.Size = New Size(30, 3)
                        btn.BackColor = Drawing.Color.Black
                        btn.Enabled = False
                    Case "EE"
                        btn.Size = New Size(3, 30)
                        btn.BackColor = Drawing.Color.Black
                        btn.Enabled = False
                    Case "FF"
                        btn.Size = New Size(66, 32)
                        btn.BackgroundImage = My.Resources.doorv
                        btn.BackColor = Color.Transparent
                        btn.Enabled = False
                    Case "GG"
                        btn.Size = New Size(66, 32)
                        btn.BackgroundImage = My.Resources.doorvv
                        btn.BackColor = Color.Transparent
                        btn.Enabled = False
                    Case "HH"
                        btn.Size = New Size(32, 66)
                        btn.BackgroundImage = My.Resources.doorh
                        btn.BackColor = Color.Transparent
                        btn.Enabled = False
                    Case "II"
                        btn.Size = New Size(32, 66)
                        btn.BackgroundImage = My.Resources.doorhh
                        btn.BackColor = Color.Transparent
                        btn.Enabled = False
                    Case "JJ"
                        btn.Size = New Size(400, 40)
                        btn.BackColor = Color.Transparent
                        btn.Font = New Drawing.Font("Microsoft Sans Serif", 12, Drawing.FontStyle.Bold)
                        btn.Enabled = False
                        ' For type JJ the caption is taken from the text column, not from the
                        ' table number.
                        btn.Text = myReader.GetString(7)
                    Case "FT"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(223 * scale * mult), System.Convert.ToInt32(171 * scale * mult))
                        btn.BackgroundImage = My.Resources._14top
                    Case "KK"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(114 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.hibiachi_H
                    Case "LL"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(114 * scale * mult))
                        btn.BackgroundImage = My.Resources.hibiachi_V
                    Case "MM"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(228 * scale * mult), System.Convert.ToInt32(100 * scale * mult))
                        btn.BackgroundImage = My.Resources.hibiachi_long_H
                    Case "NN"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(100 * scale * mult), System.Convert.ToInt32(228 * scale * mult))
                        btn.BackgroundImage = My.Resources.hibiachi_long_V
                    Case "XX"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(50 * scale * mult), System.Convert.ToInt32(75 * scale * mult))
                        btn.BackgroundImage = My.Resources.cha_num_up
                        btn.BackgroundImageLayout = ImageLayout.Center
                    Case "WW"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(50 * scale * mult), System.Convert.ToInt32(75 * scale * mult))
                        btn.BackgroundImage = My.Resources.cha_num_down
                        btn.BackgroundImageLayout = ImageLayout.Center
                    Case "YY"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(75 * scale * mult), System.Convert.ToInt32(50 * scale * mult))
                        btn.BackgroundImage = My.Resources.cha_num_left
                        btn.TextAlign = ContentAlignment.MiddleRight
                    Case "ZZ"
                        btn.Text = myReader.GetValue(0)
                        btn.Size = New Size(System.Convert.ToInt32(75 * scale * mult), System.Convert.ToInt32(50 * scale * mult))
                        btn.BackgroundImage = My.Resources.cha_num_right
                        btn.TextAlign = ContentAlignment.MiddleLeft
                    ' An unknown type code keeps the default button size, no image and no caption,
                    ' but keeps the colour and click handler chosen above.
                    Case Else
                End Select

                ' The occupied-table caption is shown only at scale 1 or 0.75, only when the user
                ' has the table_info or all_tables privilege, and only when the status is nonzero.
                If ((scale = 1 Or scale = 0.75) And (User.HasPrivaledge("table_info", userID) Or User.HasPrivaledge("all_tables", userID)) And myReader.GetValue(5) <> 0) Then
                    Dim sort As String
                    SQL = "SELECT TOP 1 user_id FROM tables_users WHERE table_id = " & myReader.GetValue(4)
                    ' The right-hand side runs first, so Query.SelectInteger still executes the
                    ' previous tables_users query and its user_id becomes the employee_id in this
                    ' name lookup. The name columns are decrypted by the server inside the query.
                    SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & Query.SelectInteger(SQL, 0)
                    sort = ""
                    sort = Query.SelectString(SQL, 0)
                    Dim orderUsed As Boolean = False
                    ' If any order on this table has a non-blank customer first name, that name
                    ' replaces the employee's name in the caption.
                    SQL = "SELECT customer_fname FROM orders_tabs WHERE order_id IN (SELECT order_id FROM tables_orders WHERE table_id = " & myReader.GetValue(4) & ") AND LTRIM(RTRIM(customer_fname)) <> ''"
                    If Query.NumRows(SQL) > 0 Then
                        sort = Query.SelectString(SQL, 0)
                        orderUsed = True
                    End If
                    Try
                        ' Keeps the first five characters plus a space, so "Margaret" becomes
                        ' "Marga ". A shorter string makes Substring throw, and the Catch then
                        ' just appends a space, so "Bo" becomes "Bo ".
                        sort = sort.Substring(0, 5) & " "
                    Catch
                        sort &= " "
                    End Try
                    ' Removing the padding at scale 0.75 leaves more room for three caption lines
                    ' on the smaller button.
                    If scale = 0.75 Then
                        btn.Padding = New Windows.Forms.Padding(0)
                    End If
                    ' The newest timestamp with status 'O' for this table is taken as the moment
                    ' it was opened.
                    SQL = "SELECT TOP 1 timestamp FROM tables_times WHERE table_id = " & myReader.GetValue(4) & " AND status = 'O' ORDER BY timestamp DESC "
                    Dim myStart As Integer = Query.SelectInteger(SQL, 0)
                    ' The current time is converted to the same integer timestamp form through the
                    ' same Query path, so the two values can be subtracted.
                    SQL = "SELECT " & Time.returnTimeStamp(Now) & ""
                    Dim myCur As Integer = Query.SelectInteger(SQL, 0)
                    ' The difference in seconds becomes hours and minutes. For example, 7,500
                    ' seconds shows "2h:5m". A span of a day or more adds a days line, so 90,000
                    ' seconds shows "1 days" and then "1h:0m".
                    Dim seconds As Integer = myCur - myStart
                    Dim ts As TimeSpan = TimeSpan.FromSeconds(seconds)
                    Dim timeString As String
                    timeString = ts.Hours & "h:" & ts.Minutes & "m"
                    If ts.Days > 0 Then
                        timeString = ts.Days & " days" & vbCrLf & ts.Hours & "h:" & ts.Minutes & "m"
                    End If
                    ' The image is dropped so that the three caption lines (table number, name
                    ' prefix, elapsed time) are readable.
                    btn.BackgroundImage = Nothing
                    btn.Text = myReader.GetValue(0) & vbCrLf & sort & vbCrLf & timeString
                End If

                ' These settings apply to every button after the type-specific ones: images
                ' stretch to fill the button, and the flat style with no border lets the image or
                ' colour fill the whole shape.
                btn.BackgroundImageLayout = ImageLayout.Stretch
                btn.FlatStyle = Windows.Forms.FlatStyle.Flat
                btn.FlatAppearance.BorderSize = 0
                ' Tag holds table_id, so each button carries the identity of the table it stands
                ' for.
                btn.Tag = myReader.GetValue(4)
                ' Position comes straight from the stored x and y. Scale is applied only to size
                ' and not to position, so with x = 240 and y = 80 the button sits at (240, 80) at
                ' any scale.
                btn.Location = New Point(myReader.GetValue(1) * mult, myReader.GetValue(2) * mult)
                pnlDiagram.Controls.Add(btn)
            Loop
            ' The reader is closed before the connection, and the command is disposed in between.
            ' These steps run only when the loop finishes without an exception.
            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()
        Catch sqlex As SqlException
            MessageBox.Show("Error!" & sqlex.Message)
            ErrorLog.AppEventLog(sqlex, "")
            conn.Dispose()
        End Try
        pnlDiagram.Visible = True
    End Sub


End Class
