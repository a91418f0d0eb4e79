' Shows a floor-plan dialog where a user marks tables and hands them over to another server. On
' load it picks a section, builds one button per section in pnlSections and one button per
' tables_info row in pnlDiagram, placed at the stored x/y and sized by a shape code times the
' section scale. Clicking a selectable table swaps its colour between light green and light pink
' and writes transfer 'N' or 'Y' to tables_users, and TableClick reads that colour back to decide
' the next state. Button1 moves every row flagged 'Y' to a chosen server and then clears all
' flags, while Button2 clears this user's flags and cancels. The SQL, section, conn, myCommand and
' myReader fields are shared by all methods, so each populate call or handler overwrites them.
Option Explicit On
Imports System.Data
Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmTableTransfer

    ''' <summary>
    ''' Read once with an empty argument and shared by the Query helper and by every SqlConnection
    ''' this form opens.
    ''' </summary>
    Dim myConnString As String = Security.returnConnStr("")
    Dim SQL As String
    ''' <summary>
    ''' Id of the section being drawn. Load and SectionClick set it, and it is put into the SQL as
    ''' quoted text.
    ''' </summary>
    Dim section As Integer
    ''' <summary>
    ''' Query helper on the same connection string. Its Select calls take a SQL string and a column
    ''' index, and a Select call runs the query again each time it is made.
    ''' </summary>
    Dim Query As New Query(myConnString)
    Dim conn As SqlConnection
    Dim myCommand As SqlCommand
    Dim myReader As SqlDataReader
    ''' <summary>
    ''' The user the form was opened for. It decides which tables count as owned, and Button2 and
    ''' btnDelete use it to find which rows to reset or reassign.
    ''' </summary>
    Dim userID As Integer
    ''' <summary>
    ''' Target server id. Button1 fills it from txtServerID. btnDelete reads it after frmServerUser
    ''' closes, and it gives that dialog this form as formTableTransfer, so btnDelete uses whatever
    ''' value the field holds at that point.
    ''' </summary>
    Public transferTo As Integer
    Public formLogin As frmLogin
    ''' <summary>
    ''' Set by the caller. Button1 reads formMain._UserID, so this must be assigned before Button1
    ''' is clicked or that line gets a null reference.
    ''' </summary>
    Public formMain As frmMain
    ''' <summary>
    ''' Builds the timestamp expression that PopulateTables sends to the database to get the current
    ''' time.
    ''' </summary>
    Dim Time As New Time()

    'Constructor
    Public Sub New(ByVal mUserID As Integer)

        ' Create controls
        InitializeComponent()
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Controls)
        userID = mUserID

    End Sub

    ''' <summary>
    ''' Rebuilds pnlDiagram for the current section. It reads the section scale, then streams the
    ''' tables_info rows. For each row it picks a colour and click handling from tables_users and
    ''' the transfer privilege, then a size and image from the type code, and for occupied tables at
    ''' some scales it swaps the image for number, server and elapsed-time text.
    ''' </summary>
    Public Sub PopulateTables()

        'Clear our panel
        For i As Integer = pnlDiagram.Controls.Count - 1 To 0 Step -1
            ' Walks backward because disposing a control removes it from the collection, and a
            ' forward loop would skip every other control. Each button was given its own Font, so
            ' the font is disposed as well.
            Dim oldControl As Control = pnlDiagram.Controls(i)
            Dim oldFont As Font = oldControl.Font
            oldControl.Dispose()
            oldFont.Dispose()
        Next
        pnlDiagram.Controls.Clear()

        'Loading tables will be in the background. Let's create the project.
        SQL = "SELECT scale FROM tables_sections WHERE section_id = '" & section & "'"
        ' The scale multiplies most shape sizes. At 0.75, for example, a 100-unit table becomes 75
        ' by 75.
        Dim mScale As Decimal = Query.SelectDecimal(SQL, 0)
        ' Column order used below: 0 is the number, 1 and 2 are x and y, 3 is the type code, 4 is
        ' table_id, 5 is status and 7 is label text.
        SQL = "SELECT table_number, x, y, type, table_id, status, server_id, text, type FROM tables_info WHERE section = '" & section & "'"

        'Connect to our database and get all of our items
        conn = New SqlConnection(myConnString)
        Try
            conn = New SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read
                'Create our button
                Dim status As Integer = myReader.GetValue(5)
                Dim myButton As New Button
                ' Looks for this user's own row for the table. Column 0 is user_id and column 1 is
                ' the transfer flag, so a nonzero column 0 means the current user owns the table.
                SQL = "SELECT user_id, transfer FROM tables_users WHERE table_id = '" & myReader.GetValue(4) & "' AND user_id = '" & userID & "'"


                'If we have tables users, 
                If Query.SelectInteger(SQL, 0) <> 0 Then
                    ' 'Y' means the table is already marked, so it shows pink. Any other flag
                    ' shows green, and TableClick later compares against exactly these two
                    ' colours.
                    If Query.SelectString(SQL, 1) = "Y" Then
                        myButton.BackColor = Color.LightPink
                    Else
                        myButton.BackColor = Color.LightGreen
                    End If
                    AddHandler myButton.Click, AddressOf TableClick
                Else


                    'Check if we have privaledge. If we have privaledge for transferring, allow the transfer if the status isnt 0.
                    Dim User As New User(Security.returnConnStr(""))
                    ' Users with the transfer privilege may select tables owned by others, but
                    ' only when status is nonzero. And does not short-circuit, so HasPrivaledge
                    ' runs in every case. The flag shown here comes from whichever tables_users
                    ' row the query returns for that table.
                    If (User.HasPrivaledge("transfer", userID) And (myReader.GetValue(5) <> 0)) Then
                        SQL = "SELECT user_id, transfer FROM tables_users WHERE table_id = '" & myReader.GetValue(4) & "'"
                        If Query.SelectString(SQL, 1) = "Y" Then
                            myButton.BackColor = Color.LightPink
                        Else
                            myButton.BackColor = Color.LightGreen
                        End If
                        AddHandler myButton.Click, AddressOf TableClick
                    Else
                        ' Gray buttons get no Click handler, so they show but cannot be selected.
                        myButton.BackColor = Color.LightGray
                    End If

                End If
                ' Default font for every button. The JJ label replaces it with a larger one, and
                ' PopulateTables later disposes whichever font each button ends up holding.
                myButton.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
                ' Trim lets padded type codes match. Table shapes scale with mScale, for example H
                ' at scale 1 is 150 by 150. The AA–JJ decorations use fixed pixel sizes, set their
                ' own BackColor over the ownership colour, and are disabled, so they never raise
                ' Click even if a handler was added. An unmatched code keeps the default button
                ' size with no image.
                Select Case myReader.GetString(3).Trim
                    Case "A"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.cir2h
                    Case "B"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.cir2v
                    Case "C"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.cir4
                    Case "D"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.cir6
                    Case "E"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.dia2h
                    Case "F"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.dia2v
                    Case "G"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.dia4
                    Case "H"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(150 * (mScale), 150 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.dia8
                    Case "I"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.sqr2h
                    Case "J"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.sqr2v
                    Case "K"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.sqr4
                    Case "L"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 114 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.sqr4h
                    Case "M"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(114 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.sqr4v
                    Case "N"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 130 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.sqr6h
                    Case "O"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(130 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.sqr6v
                    Case "P"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(130 * (mScale), 130 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.sqr8
                    Case "Q"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.bth4h
                    Case "R"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.bth4v
                    Case "S"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 114 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.bth6h
                    Case "T"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(114 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.bth6v
                    Case "U"
                        ' Codes U through X get a scaled size and image but no text.
                        myButton.Size = New System.Drawing.Size(50 * (mScale), 50 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.cha1h
                    Case "V"
                        myButton.Size = New System.Drawing.Size(50 * (mScale), 50 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.cha1hh
                    Case "W"
                        myButton.Size = New System.Drawing.Size(50 * (mScale), 50 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.cha1v
                    Case "X"
                        myButton.Size = New System.Drawing.Size(50 * (mScale), 50 * (mScale))
                        myButton.BackgroundImage = My.Resources.Resources.cha1vv
                    Case "AA"
                        myButton.Size = New System.Drawing.Size(30, 30)
                        myButton.BackColor = Color.LightGray
                        myButton.Enabled = False
                    Case "BB"
                        myButton.Size = New System.Drawing.Size(50, 10)
                        myButton.BackColor = Color.Black
                        myButton.Enabled = False
                    Case "CC"
                        myButton.Size = New System.Drawing.Size(10, 50)
                        myButton.BackColor = Color.Black
                        myButton.Enabled = False
                    Case "DD"
                        myButton.Size = New System.Drawing.Size(30, 3)
                        myButton.BackColor = Color.Black
                        myButton.Enabled = False
                    Case "EE"
                        myButton.Size = New System.Drawing.Size(3, 30)
                        myButton.BackColor = Color.Black
                        myButton.Enabled = False
                    Case "FF"
                        myButton.Size = New System.Drawing.Size(66, 32)
                        myButton.BackgroundImage = My.Resources.doorv
                        myButton.BackColor = Color.Transparent
                        myButton.Enabled = False
                    Case "GG"
                        myButton.Size = New System.Drawing.Size(66, 32)
                        myButton.BackgroundImage = My.Resources.doorvv
                        myButton.BackColor = Color.Transparent
                        myButton.Enabled = False
                    Case "HH"
                        myButton.Size = New System.Drawing.Size(32, 66)
                        myButton.BackgroundImage = My.Resources.doorh
                        myButton.BackColor = Color.Transparent
                        myButton.Enabled = False
                    Case "II"
                        myButton.Size = New System.Drawing.Size(32, 66)
                        myButton.BackgroundImage = My.Resources.doorhh
                        myButton.BackColor = Color.Transparent
                        myButton.Enabled = False
                    Case "JJ"
                        myButton.Size = New System.Drawing.Size(400, 40)
                        myButton.BackColor = Color.Transparent
                        myButton.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
                        myButton.Enabled = False
                        ' Only JJ shows column 7, as a disabled text label.
                        myButton.Text = myReader.GetString(7)
                    Case "FT" 'Resterauntdemo
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(223 * (mScale), 171 * (mScale))
                        myButton.BackgroundImage = My.Resources._14top
                    Case "KK" 'Resterauntdemo
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(114 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.hibiachi_H

                    Case "LL" 'Resterauntdemo
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 114 * (mScale))
                        myButton.BackgroundImage = My.Resources.hibiachi_V

                    Case "MM" 'Resterauntdemo
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(228 * (mScale), 100 * (mScale))
                        myButton.BackgroundImage = My.Resources.hibiachi_long_H

                    Case "NN" 'Resterauntdemo
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(100 * (mScale), 228 * (mScale))
                        myButton.BackgroundImage = My.Resources.hibiachi_long_V
                    Case "XX"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(50 * (mScale), 75 * (mScale))
                        myButton.BackgroundImage = My.Resources.cha_num_up
                    Case "WW"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(50 * (mScale), 75 * (mScale))
                        myButton.BackgroundImage = My.Resources.cha_num_down
                    Case "YY"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(75 * (mScale), 50 * (mScale))
                        myButton.BackgroundImage = My.Resources.cha_num_left
                        myButton.TextAlign = ContentAlignment.MiddleRight
                    Case "ZZ"
                        myButton.Text = myReader.GetValue(0)
                        myButton.Size = New System.Drawing.Size(75 * (mScale), 50 * (mScale))
                        myButton.BackgroundImage = My.Resources.cha_num_right
                        myButton.TextAlign = ContentAlignment.MiddleLeft
                End Select


                ' Detail text is drawn only when the scale is exactly 1 or 0.75 and status is
                ' nonzero. At any other scale an occupied table keeps its image and number.
                If (((mScale = 1 Or mScale = 0.75)) And myReader.GetValue(5) <> 0) Then
                    ' This string is never run as is. SelectInteger runs it on the next line to
                    ' get the owning user's id, which is then put into the employee query.
                    SQL = "SELECT TOP 1 user_id FROM tables_users WHERE table_id = " & myReader.GetValue(4) & ""
                    ' The name columns are stored encrypted and decrypted inside the query with
                    ' DECRYPTBYPASSPHRASE, which returns varbinary, so it is converted to varchar.
                    SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & Query.SelectInteger(SQL, 0)
                    Dim employee As String
                    Try
                        ' The result is the first four letters of the first name plus the
                        ' last-name initial, so a seven-letter first name shows its first four
                        ' letters, a space and one letter. Substring throws for a first name under
                        ' four characters or an empty last name. The empty Catch then leaves
                        ' employee as Nothing, and that line of the button text is blank.
                        employee = Query.SelectString(SQL, 0).Substring(0, 4) & " " & Query.SelectString(SQL, 1).Substring(0, 1)
                    Catch

                    End Try

                    ' At 0.75 the padding is removed so the three text lines fit the smaller
                    ' button.
                    If mScale = 0.75 Then myButton.Padding = New Padding(0)

                    'Get our time as string
                    SQL = "SELECT TOP 1 timestamp FROM tables_times WHERE table_id = " & myReader.GetValue(4) & " AND status = 'O' ORDER BY timestamp DESC"
                    Dim previous As Integer = Query.SelectInteger(SQL, 0)
                    ' The current time comes from the database using the same expression, so both
                    ' values share units. The difference is treated as seconds.
                    SQL = "SELECT " & Time.returnTimeStamp(Now) & ""
                    Dim currentTimeStamp As Integer = Query.SelectInteger(SQL, 0)
                    'Get our time elapsed by subtracting our timestamp
                    Dim timeDiff As Integer = currentTimeStamp - previous
                    Dim TimeDiffSpan As TimeSpan = TimeSpan.FromSeconds(timeDiff)
                    ' Hours exclude whole days. For example, 3725 seconds gives "1h:2m", and 90000
                    ' seconds gives "1 days", a new line, then "1h:0m".
                    Dim totalTime As String = TimeDiffSpan.Hours & "h:" & TimeDiffSpan.Minutes & "m"
                    If TimeDiffSpan.Days > 0 Then
                        totalTime = TimeDiffSpan.Days & " days" & vbNewLine & TimeDiffSpan.Hours & "h:" & TimeDiffSpan.Minutes & "m"
                    End If

                    ' The image is dropped so the three text lines are readable on the plain
                    ' background colour.
                    myButton.BackgroundImage = Nothing
                    myButton.Text = myReader.GetValue(0) & vbNewLine & employee & vbNewLine & totalTime
                End If


                'Buttons don't want to shift images on mouseover.
                'Let's flatten the button so that it doesn't do this.
                myButton.BackgroundImageLayout = ImageLayout.Stretch
                myButton.FlatStyle = FlatStyle.Flat
                myButton.FlatAppearance.BorderSize = 0

                'Set our location
                myButton.Tag = myReader.GetValue(4)
                ' The position comes straight from x and y and is not scaled, because the scale
                ' only changes size.
                myButton.Location = New Point(myReader.GetValue(1), myReader.GetValue(2))
                pnlDiagram.Controls.Add(myButton)
            End While
            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()
        Catch myerror As SqlException
            ' Only SqlException is caught. Other errors, such as a failed cast from a column
            ' value, go to the caller after Finally has closed the reader and disposed the
            ' connection.
            MessageBox.Show("Error!" & myerror.Message)
            ErrorLog.AppEventLog(myerror, "")
            conn.Dispose()
        Finally
            If myReader IsNot Nothing AndAlso Not myReader.IsClosed Then myReader.Close()
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Builds one button per tables_sections row. The current section is tagged "btnColorBlue" and
    ''' the others "btnColorYellow", and applyTheme runs only after every button is added.
    ''' </summary>
    Public Sub PopulateSections()
        pnlSections.Controls.Clear()
        'Loading table sections will be in the background. Let's create the project.
        SQL = "SELECT section_id, section_name FROM tables_sections"

        'Connect to our database and get all of our items
        conn = New SqlConnection(myConnString)
        Try
            conn = New SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read
                Dim myButton As New Button
                Dim sectionTag As ButtonTag
                ' Compares the Integer section with the column value, so the highlight depends on
                ' section being set before this runs, which Load does.
                If section = myReader.GetValue(0) Then
                    sectionTag = New ButtonTag("btnColorBlue", myReader.GetValue(0), "", "")
                Else
                    sectionTag = New ButtonTag("btnColorYellow", myReader.GetValue(0), "", "")
                End If
                myButton.Tag = sectionTag
                myButton.Text = myReader.GetString(1)
                myButton.Size = New Size(115, 90)

                'Buttons don't want to shift images on mouseover.
                'Let's flatten the button so that it doesn't do this.
                myButton.FlatAppearance.BorderSize = 0
                myButton.FlatStyle = FlatStyle.Flat
                myButton.BackgroundImageLayout = ImageLayout.Stretch

                AddHandler myButton.Click, AddressOf SectionClick
                myButton.ImageAlign = ContentAlignment.TopCenter
                ' The icon file path comes from the theme. Image.FromFile throws if the file is
                ' missing, and that exception is not the SqlException caught below.
                myButton.Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/" & My.Forms.frmLogin.Theme.getButtonIcon("btnTableDiagram") & ".png")
                myButton.Padding = New Padding(5)
                myButton.TextAlign = ContentAlignment.BottomCenter
                myButton.Font = New Font(My.Forms.frmLogin.Theme.getFont("FUNCBUTTONS"), 11)
                myButton.Padding = New Padding(5)

                pnlSections.Controls.Add(myButton)
            End While
            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()
        Catch myerror As SqlException
            MessageBox.Show("Error!" & myerror.Message)
            ErrorLog.AppEventLog(myerror, "")
            conn.Dispose()
        Finally
            If myReader IsNot Nothing AndAlso Not myReader.IsClosed Then myReader.Close()
            conn.Dispose()
        End Try
        ' Applied after the loop so the newly created section buttons are themed too.
        frmLogin.applyTheme(pnlSections.Controls)

    End Sub

    ''' <summary>
    ''' Assigns the button's Tag, which is a ButtonTag set by PopulateSections, to the Integer
    ''' section, so it depends on that type converting. Only the tables are redrawn, so the section
    ''' highlight stays on the section chosen at load.
    ''' </summary>
    Private Sub SectionClick(ByVal sender As Object, ByVal e As EventArgs)
        section = CType(sender, Button).Tag
        PopulateTables()
    End Sub

    ''' <summary>
    ''' Section 0 from settings is treated as section 1. Sections are built before tables so the
    ''' chosen section is already set when its button is highlighted.
    ''' </summary>
    Private Sub frmTableTransfer_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Set our first_section
        section = My.Settings.first_section
        If section = 0 Then section = 1
        PopulateSections()
        PopulateTables()
    End Sub

    ''' <summary>
    ''' The toggle is decided by colour alone: green becomes pink with 'Y', and anything else
    ''' becomes green with 'N'. The UPDATE matches every tables_users row for that table_id, not
    ''' just the current user's row.
    ''' </summary>
    Private Sub TableClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim elemBackColor As Color = CType(sender, Button).BackColor

        If elemBackColor = Color.LightGreen Then
            CType(sender, Button).BackColor = Color.LightPink
            SQL = "UPDATE tables_users SET transfer = 'Y' WHERE table_id = '" & CType(sender, Button).Tag & "'"
        Else
            CType(sender, Button).BackColor = Color.LightGreen
            SQL = "UPDATE tables_users SET transfer = 'N' WHERE table_id = '" & CType(sender, Button).Tag & "'"
        End If
        Query.NonQuery(SQL)


    End Sub

    ''' <summary>
    ''' Clears flags only on rows owned by this user, then closes with Cancel. Flags set through the
    ''' privilege on other users' tables are left as they are.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        SQL = "UPDATE tables_users SET transfer = 'N' WHERE user_id = '" & userID & "'"
        Query.NonQuery(SQL)
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' When the form belongs to the main user and override_transfer is 'Y', a password dialog must
    ''' return OK first. Any other result aborts with nothing changed.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        'Check the main user to see if we have permissions

        If userID = formMain._UserID Then
            If Query.GetSetting("override_transfer", "settings_pos", False, "") = "Y" Then
                Using frmPassword As New frmPassword("Transfer tables?", 0, "Table", "transfer", True, "")
                    frmPassword.formLogin = formLogin
                    If Not frmPassword.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End Using
            End If
        End If

        'Modify all of our deleted tables, and assign them to our parent.
        Using frmServerUser As New frmServerUser
            frmServerUser.textBox = txtServerID
            ' Only Cancel stops here. Any other result goes on with whatever frmServerUser wrote
            ' into txtServerID.
            If frmServerUser.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        End Using

        ' Implicit conversion of the text to Integer. Text that is not numeric throws before any
        ' update runs.
        transferTo = txtServerID.Text


        ' The order matters. tables_info is updated first, because it finds its rows through the
        ' 'Y' flags. Then the same flagged rows change owner, and only after that are all flags
        ' reset. Clearing the flags earlier would lose the selected set.
        SQL = "UPDATE tables_info SET server_id = '" & transferTo & "' WHERE table_id IN (SELECT table_id FROM tables_users WHERE transfer = 'Y')"
        Query.NonQuery(SQL)
        SQL = "UPDATE tables_users SET user_id = '" & transferTo & "' WHERE transfer = 'Y'"
        Query.NonQuery(SQL)
        ' Resets flags on every row, not just the transferred ones, so no stale marks carry into
        ' the next session.
        SQL = "UPDATE tables_users SET transfer = 'N'"
        Query.NonQuery(SQL)
        Using frmDialog As New frmDialog("The selected tables have been transferred.")
            frmDialog.ShowDialog()
        End Using

        Me.Close()
    End Sub

    ''' <summary>
    ''' Moves every tables_users row of this user to transferTo, whether flagged or not, using the
    ''' value held in transferTo after frmServerUser closes.
    ''' </summary>
    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click

        Using frmServerUser As New frmServerUser
            frmServerUser.formTableTransfer = Me
            If frmServerUser.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        End Using
        SQL = "UPDATE tables_users SET user_id = '" & transferTo & "' WHERE user_id = '" & userID & "'"
        Query.NonQuery(SQL)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Requires the password check under "Main" before sections can be managed. The sections and
    ''' tables on this form are not redrawn afterward.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click

        'Manage Sections
        Using frmPassword As New frmPassword("Transfer tables?", 0, "Main", "transfer", True, "")
            frmPassword.formMain = formMain
            frmPassword.formLogin = formLogin
            If Not frmPassword.ShowDialog() = Windows.Forms.DialogResult.OK Then Exit Sub
        End Using

        Using frmSections As New frmSections
            frmSections.ShowDialog()
        End Using


    End Sub

End Class
