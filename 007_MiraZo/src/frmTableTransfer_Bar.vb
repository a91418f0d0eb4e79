' Lets a user attach an existing order to a free table by picking it from a floor diagram drawn
' from the database. On load the starting section comes from settings, then PopulateSections
' builds one button per section and PopulateTables draws the chosen section's tables as scaled,
' image-backed buttons. Clicking a section stores its id in the shared section field and redraws
' the diagram. Clicking a free table writes its status, order, user and time rows, then closes the
' form with OK. The SQL, connection, command and reader fields are shared by both populate
' methods, which run one after another and never overlap.
Imports MELRATRA

Public Class frmTableTransfer_Bar

    ''' <summary>
    ''' Connection string built once per form instance; Query and every SqlConnection opened below
    ''' reuse it.
    ''' </summary>
    Dim myConnString As String = Security.returnConnStr("")
    Dim SQL As String
    ''' <summary>
    ''' Id of the section whose tables are drawn; set on load and by SectionClick, read by both
    ''' populate methods.
    ''' </summary>
    Dim section As Int32
    Dim Query As New Query(myConnString)
    Dim conn As System.Data.SqlClient.SqlConnection
    Dim myCommand As System.Data.SqlClient.SqlCommand
    Dim myReader As System.Data.SqlClient.SqlDataReader
    Dim userID As Int32

    Public transferTo As Integer
    Public formLogin As frmLogin
    Public formMain As frmMain
    Private mOrderID As Integer

    ''' <summary>
    ''' Themes the form before storing the ids, so controls added later by the populate methods are
    ''' themed again separately.
    ''' </summary>
    Public Sub New(ByVal mUserID As Int32, ByVal orderID As Int32)
        ' This call is necessary by the designer.
        InitializeComponent()
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        Me.userID = mUserID
        ' Order that TableClickOpen links to the chosen table.
        mOrderID = orderID
    End Sub

    ''' <summary>
    ''' Rebuilds the diagram panel: clears it, reads the section's scale, then adds one button per
    ''' tables_info row, sized and pictured by its type code.
    ''' </summary>
    Public Sub PopulateTables()
        ' Define varibles
        Dim aButton As Button

        '====================
        ' -> Delete all controls
        For i As Integer = pnlDiagram.Controls.Count - 1 To 0 Step -1
            ' Walks backwards because disposing a control removes it from its parent's collection,
            ' which would shift the indexes of a forward loop.
            Dim oldControl As Control = pnlDiagram.Controls(i)
            Dim oldFont As Font = oldControl.Font
            oldControl.Dispose()
            ' Each button gets its own Font object, so it is freed along with its control rather
            ' than left behind.
            oldFont.Dispose()
        Next
        pnlDiagram.Controls.Clear()

        SQL = "SELECT scale FROM tables_sections WHERE section_id = '" & section & "'"
        ' The section's scale becomes a size multiplier, e.g. 1.2 makes a type "H" table 150 × 1.2
        ' = 180 pixels square.
        Dim multiplier As Double = Convert.ToDouble(Query.SelectDecimal(SQL, 0))

        ' Column positions used below: 0 table_number, 1 x, 2 y, 3 type, 4 table_id, 5 status, 7
        ' text.
        SQL = "SELECT table_number, x, y, type, table_id, status, server_id, text, type FROM tables_info WHERE section = '" & section & "'"
        Try
            conn = New System.Data.SqlClient.SqlConnection(myConnString)
            conn.Open()
            myCommand = New System.Data.SqlClient.SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader()

            'we now iterate through the records.
            Do While myReader.Read() = True
                Dim tableStatus As Integer = CInt(myReader.GetValue(5))
                aButton = New Button

                ' -> Get status of table
                SQL = "SELECT status FROM tables_info WHERE table_id = " & myReader.GetValue(4)
                ' Status is re-read per table by its id; 0 means free, which makes the button
                ' green and clickable, and any other value greys and disables it.
                If Query.SelectInteger(SQL, 0) = 0 Then
                    aButton.BackColor = Color.LightGreen
                    AddHandler aButton.Click, AddressOf TableClickOpen
                Else
                    aButton.BackColor = Color.LightGray
                    aButton.Enabled = False
                End If

                ' General button features
                aButton.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
                ' Type code picks the size and image; an unmatched code leaves a default-sized
                ' button with no picture and no text.
                Select Case myReader.GetString(3).Trim
                    Case "A"
                        aButton.Text = myReader.GetValue(0)
                        ' Double results are converted implicitly to Integer, rounding to nearest
                        ' with ties to even, e.g. 114 × 0.75 = 85.5 becomes 86.
                        aButton.Size = New Size(100 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.cir2h
                    Case "B"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(100 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.cir2v
                    Case "C"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(100 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.cir4
                    Case "D"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(100 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.cir6
                    Case "E"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(100 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.dia2h
                    Case "F"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(100 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.dia2v
                    Case "G"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(100 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.dia4
                    Case "H"
                        aButton.Text = myReader.GetValue(0)
                        ' Larger than the other table shapes: 150 units instead of 100 before
                        ' scaling.
                        aButton.Size = New Size(150 * multiplier, 150 * multiplier)
                        aButton.BackgroundImage = My.Resources.dia8
                    Case "I"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(100 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.sqr2h
                    Case "J"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(100 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.sqr2v
                    Case "K"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(100 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.sqr4
                    Case "L"
                        aButton.Text = myReader.GetValue(0)
                        ' Rectangular shapes swap width and height between the paired codes, e.g.
                        ' L is 100×114 while M is 114×100.
                        aButton.Size = New Size(100 * multiplier, 114 * multiplier)
                        aButton.BackgroundImage = My.Resources.sqr4h
                    Case "M"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(114 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.sqr4v
                    Case "N"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(100 * multiplier, 130 * multiplier)
                        aButton.BackgroundImage = My.Resources.sqr6h
                    Case "O"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(130 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.sqr6v
                    Case "P"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(130 * multiplier, 130 * multiplier)
                        aButton.BackgroundImage = My.Resources.sqr8
                    Case "Q"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(100 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.bth4h
                    Case "R"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(100 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.bth4v
                    Case "S"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(100 * multiplier, 114 * multiplier)
                        aButton.BackgroundImage = My.Resources.bth6h
                    Case "T"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(114 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.bth6v
                    ' Codes U to X get a scaled size and image but no label.
                    Case "U"
                        aButton.Size = New Size(50 * multiplier, 50 * multiplier)
                        aButton.BackgroundImage = My.Resources.cha1h
                    Case "V"
                        aButton.Size = New Size(50 * multiplier, 50 * multiplier)
                        aButton.BackgroundImage = My.Resources.cha1hh
                    Case "W"
                        aButton.Size = New Size(50 * multiplier, 50 * multiplier)
                        aButton.BackgroundImage = My.Resources.cha1v
                    Case "X"
                        aButton.Size = New Size(50 * multiplier, 50 * multiplier)
                        aButton.BackgroundImage = My.Resources.cha1vv
                    ' AA to EE use fixed pixel sizes that ignore the section scale and are
                    ' disabled, overriding any green colour and click handler set above.
                    Case "AA"
                        aButton.Size = New Size(30, 30)
                        aButton.BackColor = Color.LightGray
                        aButton.Enabled = False
                    Case "BB"
                        aButton.Size = New Size(50, 10)
                        aButton.BackColor = Color.Black
                        aButton.Enabled = False
                    Case "CC"
                        aButton.Size = New Size(10, 50)
                        aButton.BackColor = Color.Black
                        aButton.Enabled = False
                    Case "DD"
                        aButton.Size = New Size(30, 3)
                        aButton.BackColor = Color.Black
                        aButton.Enabled = False
                    Case "EE"
                        aButton.Size = New Size(3, 30)
                        aButton.BackColor = Color.Black
                        aButton.Enabled = False
                    Case "FF"
                        ' Codes FF to II use fixed sizes with transparent backgrounds and are
                        ' disabled, whatever the status check decided.
                        aButton.Size = New Size(66, 32)
                        aButton.BackgroundImage = My.Resources.doorv
                        aButton.BackColor = Color.Transparent
                        aButton.Enabled = False
                    Case "GG"
                        aButton.Size = New Size(66, 32)
                        aButton.BackgroundImage = My.Resources.doorvv
                        aButton.BackColor = Color.Transparent
                        aButton.Enabled = False
                    Case "HH"
                        aButton.Size = New Size(32, 66)
                        aButton.BackgroundImage = My.Resources.doorh
                        aButton.BackColor = Color.Transparent
                        aButton.Enabled = False
                    Case "II"
                        aButton.Size = New Size(32, 66)
                        aButton.BackgroundImage = My.Resources.doorhh
                        aButton.BackColor = Color.Transparent
                        aButton.Enabled = False
                    Case "JJ"
                        ' JJ shows the row's free text (column 7) in a larger font instead of the
                        ' table number, at a fixed 400×40.
                        aButton.Size = New Size(400, 40)
                        aButton.BackColor = Color.Transparent
                        aButton.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
                        aButton.Enabled = False
                        aButton.Text = myReader.GetString(7)
                    Case "FT"
                        aButton.Text = myReader.GetValue(0)
                        ' FT is the largest scaled shape, e.g. at scale 1.0 it is 223×171.
                        aButton.Size = New Size(223 * multiplier, 171 * multiplier)
                        aButton.BackgroundImage = My.Resources._14top
                    Case "KK"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(114 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.hibiachi_H
                    Case "LL"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(100 * multiplier, 114 * multiplier)
                        aButton.BackgroundImage = My.Resources.hibiachi_V
                    Case "MM"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(228 * multiplier, 100 * multiplier)
                        aButton.BackgroundImage = My.Resources.hibiachi_long_H
                    Case "NN"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(100 * multiplier, 228 * multiplier)
                        aButton.BackgroundImage = My.Resources.hibiachi_long_V
                    Case "XX"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(50 * multiplier, 75 * multiplier)
                        aButton.BackgroundImage = My.Resources.cha_num_up
                    Case "WW"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(50 * multiplier, 75 * multiplier)
                        aButton.BackgroundImage = My.Resources.cha_num_down
                    Case "YY"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(75 * multiplier, 50 * multiplier)
                        aButton.BackgroundImage = My.Resources.cha_num_left
                        ' YY and ZZ push the number towards one edge of the image.
                        aButton.TextAlign = ContentAlignment.MiddleRight
                    Case "ZZ"
                        aButton.Text = myReader.GetValue(0)
                        aButton.Size = New Size(75 * multiplier, 50 * multiplier)
                        aButton.BackgroundImage = My.Resources.cha_num_right
                        aButton.TextAlign = ContentAlignment.MiddleLeft
                End Select
                ' Settings shared by every type, applied after the Select so no case can skip
                ' them.
                aButton.BackgroundImageLayout = ImageLayout.Stretch
                aButton.FlatStyle = FlatStyle.Flat
                aButton.FlatAppearance.BorderSize = 0
                ' Tag carries table_id so TableClickOpen can identify the table.
                aButton.Tag = myReader.GetValue(4)
                ' Position uses stored x and y unscaled, so only sizes follow the section scale.
                aButton.Location = New Point(myReader.GetValue(1), myReader.GetValue(2))

                ' Add controls to panel
                pnlDiagram.Controls.Add(aButton)
            Loop

            'In the case that this is the last record in the table, close the
            'connections that we opened.
            myReader.Close()
            myCommand.Dispose()
            ' Normal path closes everything here; the Finally repeats the dispose, which is
            ' harmless on an already disposed connection.
            conn.Close()
            conn.Dispose()
        Catch ex As System.Data.SqlClient.SqlException
            ' Catch any possible SQL exceptions
            MessageBox.Show("Error!" & ex.Message)
            ' Only SqlException is caught; other exceptions still run the Finally and then
            ' propagate to the caller.
            AppEventLog(ex, "")

            'Code to perform necessary action when database error occurs goes here
            conn.Dispose()
        Finally
            ' Runs on success and failure alike, so the reader is closed even if the loop threw
            ' part way.
            If myReader IsNot Nothing AndAlso Not myReader.IsClosed Then myReader.Close()
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the section strip with one themed button per tables_sections row and wires each to
    ''' SectionClick.
    ''' </summary>
    Public Sub PopulateSections()
        ' Define varibles
        Dim aButton As Button
        Dim bTag As ButtonTag

        ' -> Delete all controls
        pnlSections.Controls.Clear()
        SQL = "SELECT section_id, section_name FROM tables_sections"
        ' The connection is created again on the next line, so the one from this line is never
        ' opened.
        conn = New System.Data.SqlClient.SqlConnection(myConnString)
        Try
            conn = New System.Data.SqlClient.SqlConnection(myConnString)
            conn.Open()
            myCommand = New System.Data.SqlClient.SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader()


            'we now iterate through the records.
            Do While myReader.Read() = True

                aButton = New Button
                ' The section now shown gets the blue colour key; every other section gets yellow.
                If section = myReader.GetValue(0) Then
                    bTag = New ButtonTag("btnColorBlue", CStr(myReader.GetValue(0)), "", "")
                Else
                    bTag = New ButtonTag("btnColorYellow", CStr(myReader.GetValue(0)), "", "")
                End If

                ' Tag holds a ButtonTag carrying the colour key and section id as text.
                aButton.Tag = bTag
                aButton.Text = myReader.GetString(1)
                aButton.Size = New Size(115, 90)
                aButton.FlatAppearance.BorderSize = 0
                aButton.FlatStyle = FlatStyle.Flat
                aButton.BackgroundImageLayout = ImageLayout.Stretch

                ' Add Handlers
                AddHandler aButton.Click, AddressOf SectionClick

                ' -> Set icon and text layout
                aButton.ImageAlign = ContentAlignment.TopCenter

                ' Icon path comes from the current theme; a missing file throws outside the
                ' SqlException catch.
                aButton.Image = Image.FromFile(frmLogin.Theme.themePath & "icons/" & frmLogin.Theme.getButtonIcon("btnTableDiagram") & ".png")
                aButton.Padding = New Padding(5)
                aButton.TextAlign = ContentAlignment.BottomCenter
                aButton.Font = New Font(frmLogin.Theme.getFont("FUNCBUTTONS"), 11)
                aButton.Padding = New Padding(5)
                pnlSections.Controls.Add(aButton)
            Loop

            'Close all readers, commands
            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()

        Catch ex As System.Data.SqlClient.SqlException
            ' Catch and database exceptions
            MessageBox.Show("Error!" & ex.Message)
            ' The error is shown to the user and logged, then the Finally block disposes the
            ' connection.
            AppEventLog(ex, "")

            'Code to perform necessary action when database error occurs goes here
            conn.Dispose()
        Finally
            If myReader IsNot Nothing AndAlso Not myReader.IsClosed Then myReader.Close()
            conn.Dispose()
        End Try
        ' Theme is applied after the Try, so buttons added before a database error are still
        ' styled.
        frmLogin.applyTheme(pnlSections.Controls)
    End Sub

    ''' <summary>
    ''' Stores the clicked section's id in the shared field and redraws the diagram for it; the
    ''' section strip is not rebuilt.
    ''' </summary>
    Private Sub SectionClick(ByVal sender As Object, ByVal e As System.EventArgs)
        section = CInt(DirectCast(sender, Button).Tag)
        PopulateTables()
    End Sub

    ''' <summary>
    ''' Sections are built before tables so both reflect the same starting section.
    ''' </summary>
    Private Sub frmTableTransfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Initialize from MySettings
        section = My.Settings.first_section
        ' A setting of 0 falls back to section 1.
        If (section = 0) Then
            section = 1
        End If
        PopulateSections()
        PopulateTables()
    End Sub

    ''' <summary>
    ''' Claims a free table for the order in four separate statements, all keyed by the clicked
    ''' button's Tag (table_id).
    ''' </summary>
    Private Sub TableClickOpen(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Status 1 makes this table grey and disabled the next time any diagram is drawn.
        SQL = "UPDATE tables_info SET status = 1, server_id = '" & userID & "'" & " WHERE table_id = " & DirectCast(sender, Button).Tag
        Query.NonQuery(SQL)

        ' ticket_id is always 1 for a transfer made from this form.
        SQL = "INSERT INTO tables_orders (table_id, order_id, ticket_id) VALUES (" & DirectCast(sender, Button).Tag & "," & mOrderID & ",1)"
        Query.NonQuery(SQL)


        SQL = "INSERT INTO tables_users (table_id, user_id) VALUES ('" & DirectCast(sender, Button).Tag & "','" & userID & "')"
        Query.NonQuery(SQL)

        Dim time As New Time()
        ' Logs the event with status 'O' and a timestamp from Time.returnTimeStamp for the current
        ' moment.
        SQL = "INSERT INTO tables_times (employee_id, table_id, timestamp, status) VALUES ('" & userID & "','" & DirectCast(sender, Button).Tag & "'," & time.returnTimeStamp(Now) & ",'O')"
        Query.NonQuery(SQL)

        Using aForm As New frmDialog("The tab has been assigned to the table.")
            aForm.ShowDialog()
        End Using

        ' OK tells the caller a table was assigned; the Cancel button returns Cancel instead.
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaves without writing anything to the database.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
