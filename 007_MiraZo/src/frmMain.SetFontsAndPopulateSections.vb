' When the current table has no open items on the current order, the reset handler clears the
' table; otherwise it refuses with a dialog. When clearing, it may first record cash tips, then
' wipes the table's status, users and order links, logs a close time, and redraws the tables.
' PopulateSections builds one button per section row, marking the current section blue and the
' others yellow through each button's tag. SectionClick stores the clicked tag's value in the
' shared section field, recolours every button to match, and redraws the tables. The methods share
' form-level fields such as SQL, section, tableID and the connection, command and reader objects.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Sub SetFonts()
    End Sub

    Private Sub ResetClick(sender As System.Object, e As System.EventArgs) Handles btnReset.Click
        'Ok lets first check if there are any seats that have items in db
        SQL = "SELECT unique_id FROM pending_order WHERE id = '" & orderID & "' AND status = 'O' AND ticket IN (SELECT ticket_id FROM tables_orders WHERE table_id = '" & tableID & "')"
        Try
            myConn = New SqlClient.SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlClient.SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader
            If myReader.HasRows Then
                ' On the blocking path the command and connection are released before the dialog,
                ' so the method can leave straight away.
                myCommand.Dispose()
                myConn.Close()
                myConn.Dispose()
                Dim dialog As New frmDialog("Sorry but you currently have items on this table that must be settled or removed prior to resetting table.")
                dialog.ShowDialog()
                Exit Sub
            End If
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ErrorLog.AppEventLog(ex, "")
            myConn.Dispose()
            Exit Sub
        End Try
        'end there are no orders check
        If Query.GetSetting("fee_group", "settings_pos", False, "") = "T" Then
            SQL = "SELECT fee_group FROM tables_info WHERE table_id = " & tableID
            Dim fee As Object = Query.SelectInteger(SQL, 0)
            If fee <> 0 Then
                Dim numpad As New frmNumPad("Enter Cash Tips For Table", False, False)
                numpad.textBox = txtTableTIps
                ' Dispose sits in Finally so the numpad form is released even if ShowDialog
                ' throws.
                Try
                    numpad.ShowDialog()
                Finally
                    numpad.Dispose()
                End Try
                ' AndAlso keeps the zero comparison from running on empty text, so leaving the pad
                ' blank or entering 0 records nothing.
                If Not txtTableTIps.Text = "" AndAlso Not txtTableTIps.Text = 0 Then
                    Till.AddTipsUntilled(userID, My.Settings.terminal, CDec(txtTableTIps.Text), 0D, 0D, 0D, 0, False, CInt(fee))
                End If
            End If
        End If
        'Reset the table no orders
        SQL = "UPDATE tables_info SET status = '0', server_id = '0', customer_id = 0 WHERE table_id = '" & tableID & "'"
        Query.NonQuery(SQL)
        SQL = "DELETE FROM tables_users WHERE table_id = '" & tableID & "'"
        Query.NonQuery(SQL)
        SQL = "INSERT INTO tables_times (employee_id, table_id, timestamp, status) VALUES ('" & userID & "','" & tableID & "'," & Time.returnTimeStamp(Now) & ",'C')"
        Query.NonQuery(SQL)
        SQL = "DELETE FROM tables_orders WHERE table_id = '" & tableID & "'"
        Query.NonQuery(SQL)

        PopulateTables()
    End Sub

    Sub PopulateSections()
        ' Clearing first keeps repeated calls from stacking duplicate buttons.
        pnlSections.Controls.Clear()

        SQL = "SELECT section_id, section_name FROM tables_sections"
        conn = New SqlClient.SqlConnection(myConnString)
        Dim i As Integer
        Try
            conn = New SqlClient.SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlClient.SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader
            While myReader.Read
                Dim readerButton As New Button
                Dim readerButtonTag As MELRATRA.ButtonTag
                ' Only the row whose section_id equals the current section turns blue, e.g. with
                ' section 3 only the button for id 3 is blue; the id stored in the tag is what
                ' SectionClick reads back as tagValue.
                If section = myReader.GetValue(0) Then
                    readerButtonTag = New MELRATRA.ButtonTag("btnColorBlue", myReader.GetValue(0), "", "")
                Else
                    readerButtonTag = New MELRATRA.ButtonTag("btnColorYellow", myReader.GetValue(0), "", "")
                End If
                readerButton.Tag = readerButtonTag
                readerButton.Text = myReader.GetString(1)
                readerButton.Size = New Size(115, 45)
                readerButton.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
                readerButton.FlatAppearance.BorderSize = 0
                readerButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
                readerButton.BackgroundImageLayout = ImageLayout.Stretch
                AddHandler readerButton.Click, AddressOf SectionClick
                readerButton.ImageAlign = ContentAlignment.TopCenter
                readerButton.Padding = New System.Windows.Forms.Padding(5)
                readerButton.TextAlign = ContentAlignment.MiddleCenter
                readerButton.Font = New Font(frmLogin.Theme.getFont("FUNCBUTTONS"), 11)
                readerButton.Padding = New System.Windows.Forms.Padding(5)
                pnlSections.Controls.Add(readerButton)
                i = i + 1
            End While
            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()
        Catch ex As SqlClient.SqlException
            MessageBox.Show("Error!" & ex.Message)
            ErrorLog.AppEventLog(ex, "")
            conn.Dispose()
        End Try
        ' Each button takes 47 pixels: 45 of height plus a 1-pixel margin above and below, so 4
        ' sections give a height of 188.
        pnlSections.Height = i * 47
        ' The theme runs after every button has been added, so each new button is included.
        frmLogin.applyTheme(pnlSections.Controls)
    End Sub

    Private Sub SectionClick(sender As Object, e As EventArgs)
        section = CType(CType(sender, Button).Tag, MELRATRA.ButtonTag).tagValue
        ' Every button is first reset to yellow, then the clicked one alone is set to blue, so
        ' exactly one section stays highlighted.
        For Each tableBtn As Button In pnlSections.Controls
            Dim buttonTag As New MELRATRA.ButtonTag("btnColorYellow", CType(tableBtn.Tag, MELRATRA.ButtonTag).tagValue, "", "")
            tableBtn.Tag = buttonTag
        Next
        Dim selectedTag As New MELRATRA.ButtonTag("btnColorBlue", CType(CType(sender, Button).Tag, MELRATRA.ButtonTag).tagValue, "", "")
        CType(sender, Button).Tag = selectedTag
        frmLogin.applyTheme(pnlSections.Controls)
        ' The tables are redrawn only after section has been updated to the clicked value.
        PopulateTables()
    End Sub

End Class
