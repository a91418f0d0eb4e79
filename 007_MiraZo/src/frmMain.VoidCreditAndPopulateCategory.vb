' Voids stored card transactions through one of two configured processors, and drives the order
' screen's panel switching and category buttons. VoidCredit reads the amount and terminal from
' orders_credit and asks the processor to void. On success it prints a slip and marks the row
' approved = 'V'. The two click handlers toggle panels using shared form state such as orderID,
' gotoBar and tabID; the pending-order handler sets gotoBar, which PopulateCategory later reads to
' load the first category's menu. PopulateCategory and ClickCat fill and recolor the category
' buttons, and the image helpers copy picture blobs from the database into files.
Imports System.Data.SqlClient
Imports AxEvveTia
Imports System.Drawing.Text
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the stored amount and terminal for transID, then voids it with whichever processor
    ''' My.Settings.credit_processor names; any other setting value does nothing. On failure the row
    ''' is left unchanged and the user sees the processor's error.
    ''' </summary>
    Private Sub VoidCredit(ByVal transID As Integer)
        SQL = "SELECT amount, ocpp_term FROM orders_credit WHERE trans_id = " & transID
        ' Column 0 of the query is the amount and column 1 the terminal; the terminal picks which
        ' server is tried below.
        Dim transAmount As Decimal = Query.SelectDecimal(SQL, 0)
        Dim transTerminal As String = Query.SelectString(SQL, 1)

        If My.Settings.credit_processor = "OCPayment" Then
            transID = transID
            Dim PG As New GalleTia.API
            Dim canProcess As Boolean = False

            ' Only servers registered for the transaction's terminal are looked up.
            Dim ocppConnection As New SqlConnection(myConnString)
            SQL = "SELECT server_path, terminal FROM ocpp_servers WHERE terminal = @terminal"
            Try
                ocppConnection = New SqlConnection(myConnString)
                ocppConnection.Open()
                Dim myCommand1 As New SqlCommand(SQL, ocppConnection)
                ' A null terminal is sent as an empty string so the parameter always has a value.
                myCommand1.Parameters.AddWithValue("@terminal", If(transTerminal, ""))
                Dim myReader1 As SqlDataReader = myCommand1.ExecuteReader()

                ' Servers are tried in reader order and the first one whose connection opens wins;
                ' if none open, canProcess stays False.
                While myReader1.Read
                    PG.SetServer(myReader1.GetString(0), myReader1.GetString(1))
                    If PG.OpenConn Then
                        canProcess = True
                        Exit While
                    End If
                End While
                myReader1.Close()
                myCommand1.Dispose()
                ocppConnection.Close()
                ocppConnection.Dispose()
            Catch ex As Exception
                ' A database failure is logged with the query text and leaves canProcess False, so
                ' the user gets the cannot-connect message instead of an unhandled error.
                ErrorLog.AppEventLog(ex, SQL)
                ocppConnection.Dispose()
            End Try

            If canProcess = True Then
                ' The connection opened in the loop is used for the void and closed right after,
                ' whatever the response.
                Dim PG_response As GalleTia.Response = PG.VoidTransaction(transID, transTerminal)
                PG.CloseConn()

                ' Only a trimmed status of exactly "VOID" counts as success; any other status,
                ' including a blank one, shows the status and text response and keeps the row
                ' unvoided.
                Select Case Trim(PG_response._status)
                    Case "VOID"
                        'print void slip
                        Printers.Print(My.Settings.station_printer, VoidCreditSlip(transID, transAmount), My.Settings.terminal, "", "Y", 0)
                        ' Runs after the slip is printed; 'V' is the value this code writes for a
                        ' voided row.
                        SQL = "UPDATE orders_credit SET approved = 'V' WHERE trans_id = '" & transID & "'"
                        Query.NonQuery(SQL)
                    Case Else
                        Dim dialog As New frmDialog(PG_response._status & " - Transaction NOT Voided." & vbCrLf & "Error Code: " & PG_response._textResponse)
                        Try
                            dialog.ShowDialog()
                        Finally
                            dialog.Dispose()
                        End Try
                End Select
            Else
                MessageBox.Show("Can't connect to the OCPP Server that contains this transaction.")
            End If

        ElseIf My.Settings.credit_processor = "PCCharge" Then
            ' Every field is set on the processor object here before the send.
            With PCCharge
                .Path = My.Settings.pccharge_path
                .IPAddress = My.Settings.pccharge_ip
                .Port = My.Settings.pccharge_port

                ' A True result is reported as the processor not running, and the sub exits before
                ' anything is sent.
                If .PccSysExists = True Then
                    MessageBox.Show("PCCharge not running", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    .User = My.Settings.pccharge_user
                    .Action = "3"
                    .TimeOut = My.Settings.pccharge_timeout
                    .Multi = My.Settings.pccharge_multi
                    ' Processor receipts are off here; on success the void slip goes through
                    ' Printers instead.
                    .PrintReceipts = "0"
                    .TroutD = transID
                    .XMLtran = True
                    .Send()

                    Dim response As String = Trim(.GetResult)

                    ' Both "VOIDED" and "CAPTURED" are treated as a successful void, so either
                    ' prints the slip and marks the row 'V'.
                    Select Case response
                        Case "VOIDED", "CAPTURED"
                            'print void slip
                            Printers.Print(My.Settings.station_printer, VoidCreditSlip(transID, transAmount), My.Settings.terminal, "", "Y", 0)
                            SQL = "UPDATE orders_credit SET approved = 'V' WHERE trans_id = '" & transID & "'"
                            Query.NonQuery(SQL)
                            ' Both outcomes end with DeleteUserFiles and Clear, so the processor
                            ' object is reset whether the void worked or not.
                            .DeleteUserFiles()
                            .Clear()
                        Case Else
                            MessageBox.Show("Error Code: " & .GetErrorCode & " " & .GetResult & vbCrLf & "Error Description: " & .GetErrorDesc, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            .DeleteUserFiles()
                            .Clear()
                    End Select
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the pending-orders panel. When item removal is allowed by override, the current order
    ''' is flagged remove = 'Y' first. With start_order "B" it then goes straight to bar tabs,
    ''' unless the till checks refuse.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPendingOrder.Click
        tabsShowAll = False
        ' Either the local remove_override setting or a stored override_remove_item value of "I"
        ' enables the flag.
        If My.Settings.remove_override Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I" Then
            SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"
            Query.NonQuery(SQL)
        End If
        ' gotoBar tells PopulateCategory to load My.Settings.first_cat's menu the next time
        ' categories are filled.
        gotoBar = True
        pnlTickets.Visible = False
        pnlBarTabs.Visible = False
        pnlDineIn.Visible = False
        pnlCustomer.Visible = False
        pnlCPanel.Visible = False
        pnlPendingOrders.Visible = True
        pnlOrderType.Visible = False
        pnlOrder.Visible = False
        btnSaveOrder.Visible = False
        btnSendForHere.Visible = False
        btnSendDT.Visible = False
        btnSendKit.Visible = False
        btnCurrentOrder.Visible = True
        pnlCart.Visible = False
        pnlDelivery.Visible = False
        pnlTakeoutPending.Visible = False
        pnlDriveThruPending.Visible = False
        pnlDrivePending.Visible = False
        txtLookup.Focus()
        ' Enter in this view triggers Button170.
        AcceptButton = Button170

        ' On a till terminal, GetTillUser returning 0 for this user means not assigned, and then
        ' bank_bar must be "Y"; without a till, bank_bar must be "Y" regardless. A refusal shows a
        ' dialog and exits with the pending-orders panel still shown.
        If My.Settings.start_order = "B" Then
            If My.Settings.has_till Then
                If Till.GetTillUser(userID, My.Settings.terminal) = 0 Then
                    If Not Query.GetSetting("bank_bar", "settings_pos", False, "") = "Y" Then
                        Dim dialog As New frmDialog("You are not assigned to this till and personal banks are not allowed on this order type.")
                        Try
                            dialog.ShowDialog()
                        Finally
                            dialog.Dispose()
                        End Try
                        Exit Sub
                    End If
                End If
            Else
                If Not Query.GetSetting("bank_bar", "settings_pos", False, "") = "Y" Then
                    Dim dialog As New frmDialog("Till not configured on this terminal and personal banks are not allowed on this order type.")
                    Try
                        dialog.ShowDialog()
                    Finally
                        dialog.Dispose()
                    End Try
                    Exit Sub
                End If
            End If
            ' Starts a fresh bar context: no tab, ticket 1 on both ticket buttons, then swaps
            ' pending orders for the bar tabs list.
            tabID = 0
            ticketID = 1
            btnTIcket.Text = 1
            btnTicketShow.Text = "Ticket #" & ticketID
            pnlPendingOrders.Visible = False
            pnlBarTabs.Visible = True
            PopulateTabs()
        End If
    End Sub

    ''' <summary>
    ''' A nonzero orderID reopens the order panel with category page 1 and the cart reloaded; zero
    ''' means no order is open, so the tab and ready date are cleared and the order-type chooser is
    ''' shown instead.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCurrentOrder.Click
        ' Same removal flag as the pending-order handler; it is written even when orderID is 0.
        If My.Settings.remove_override Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I" Then
            SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"
            Query.NonQuery(SQL)
        End If
        If Not orderID = 0 Then
            pnlTickets.Visible = False
            pnlDineIn.Visible = False
            pnlBarTabs.Visible = False
            pnlCustomer.Visible = False
            pnlCPanel.Visible = False
            pnlOrder.Visible = True
            btnCurrentOrder.Visible = False
            pnlCart.Visible = True
            pnlCartReset()
            pnlOrderType.Visible = False
            pnlPendingOrders.Visible = False
            ' catNum selects which page of menu_category rows PopulateCategory loads, so it is set
            ' to 1 first.
            catNum = 1
            PopulateCategory()
            ShowItems(dgvCart, orderID, False, False)
        Else
            tabID = 0
            readyDate = ""
            pnlTickets.Visible = False
            pnlDineIn.Visible = False
            pnlBarTabs.Visible = False
            pnlCustomer.Visible = False
            pnlCPanel.Visible = False
            pnlOrderType.Visible = True
            btnCurrentOrder.Visible = False
            pnlPendingOrders.Visible = False
            pnlTakeoutPending.Visible = False
            pnlDriveThruPending.Visible = False
            pnlDrivePending.Visible = False
            pnlDelivery.Visible = False
            pnlOrder.Visible = False
            btnSaveOrder.Visible = False
            btnSendForHere.Visible = False
            btnSendDT.Visible = False
            btnSendKit.Visible = False
            pnlCart.Visible = False
            ' Tables are filled only on stations configured for them.
            If My.Settings.station_tables Then
                PopulateTables()
            End If
        End If
    End Sub

    Private Sub showLoginForm()
        formLogin.Show()
    End Sub

    ''' <summary>
    ''' Rebuilds category page catNum for the current order method and highlights lastCatID, leaving
    ''' all modifier buttons and the custom-option button disabled and light gray.
    ''' </summary>
    Sub PopulateCategory()
        SetFonts()
        showAll = False
        ' gotoBar is set by the pending-order button and cleared by ClickCat, so the first
        ' category's menu loads only when arriving from that path.
        If gotoBar = True Then
            pnlSubItemPages.Visible = False
            PopulateMenu(My.Settings.first_cat)
            lastCatID = My.Settings.first_cat
        End If

        For Each btn As Button In btnModList
            With btn
                .Tag = "btnColorLightGray"
                frmLogin.applyButtonTheme(btn)
                .Enabled = False
                .ForeColor = Color.Black
            End With
        Next

        With btnCustomOption
            .Tag = "btnColorLightGray"
            .Enabled = False
            frmLogin.applyButtonTheme(btnCustomOption)
        End With

        ' Every category button is hidden first, so slots with no row on this page stay hidden.
        For Each btn2 As Button In btnCatList
            btn2.Visible = False
        Next

        ' ot stays Nothing when show-all items is on and showall_ordertype is "Y"; it then adds
        ' nothing to the query and categories of every order type are listed.
        Dim ot As String
        If Not (showAllItems And Query.GetSetting("showall_ordertype", "settings_pos", False, "") = "Y") Then
            ' The order method letter picks the flag column: method "T" adds AND hasTakeout = 'Y',
            ' "B" adds AND hasBar = 'Y', and "D", "F", "G", "U" or any other letter all use
            ' hasDineIn.
            Select Case method
                Case "T"
                    ot = "AND hasTakeout = 'Y'"
                Case "V"
                    ot = "AND hasDelivery = 'Y'"
                Case "D"
                    ot = "AND hasDineIn = 'Y'"
                Case "L"
                    ot = "AND hasTable = 'Y'"
                Case "B"
                    ot = "AND hasBar = 'Y'"
                Case "F"
                    ot = "AND hasDineIn = 'Y'"
                Case "G"
                    ot = "AND hasDineIn = 'Y'"
                Case "U"
                    ot = "AND hasDineIn = 'Y'"
                Case Else
                    ot = "AND hasDineIn = 'Y'"
            End Select
        End If

        SQL = "SELECT cat_id, cat_name, slot, color, pos_image FROM menu_category WHERE page = '" & catNum & "' " & ot
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            Do While myReader.Read()
                ' A category is shown when Cart.CheckCatTime passes for its id, or when show-all
                ' items is on and showall_timeset is "Y", which bypasses the time check.
                If Cart.CheckCatTime(myReader.GetValue(0)) Or
                    (showAllItems And Query.GetSetting("showall_timeset", "settings_pos", False, "") = "Y") Then
                    ' The slot column indexes btnCatList directly, so it must be 0 to Count - 1.
                    ' An out-of-range slot throws an exception that is not a SqlException; the
                    ' last Catch logs it and closes the connection.
                    With btnCatList(myReader.GetValue(2))
                        Dim menuCatId As Integer = myReader.GetValue(0)
                        ' A single & in a Windows Forms caption marks a mnemonic, so it is doubled
                        ' to show literally, e.g. "Fish & Chips" becomes "Fish && Chips".
                        .Text = myReader.GetString(1).Replace("&", "&&")
                        .Visible = True
                        .Tag = New MELRATRA.ButtonTag("btnColor" & myReader.GetString(3), menuCatId, "", "")
                        ' The last chosen category keeps the sapphire highlight with white text
                        ' after the page is rebuilt.
                        If myReader.GetValue(0) = lastCatID Then
                            .Tag = New MELRATRA.ButtonTag("btnColorSapphire", menuCatId, "", "")
                            .ForeColor = Color.White
                        End If
                        ' The category image is written to c_<cat_id>.jpg under images/custom, and
                        ' the same path is stored in the tag's bgCustomImage.
                        If myReader.GetString(4) = "Y" Then
                            GetCatImage(Application.StartupPath & "/images/custom/c_" & myReader.GetValue(0) & ".jpg", myReader.GetValue(0))
                            CType(.Tag, MELRATRA.ButtonTag).bgCustomImage = Application.StartupPath & "/images/custom/c_" & myReader.GetValue(0) & ".jpg"
                        End If
                    End With
                End If
            Loop

            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
        Catch myerror As SqlException
            ' Database errors show a non-modal dialog and are logged without the query text; other
            ' errors are only logged, with the SQL.
            Dim dialog As New frmDialog("An error has occured with the database connection." & vbCrLf & "Error: " & myerror.Message)
            dialog.Show()
            ErrorLog.AppEventLog(myerror, "")
            myConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, SQL)
            myConn.Dispose()
        End Try

        ' Applied once at the end, after every category tag and color has been set.
        frmLogin.applyTheme(pnlCat.Controls)
    End Sub

    ''' <summary>
    ''' Handles all sixteen category buttons. Loads the clicked category's menu, records it as
    ''' lastCatID, resets every category button to its database color with black text, then marks
    ''' the clicked one sapphire with white text.
    ''' </summary>
    Private Sub ClickCat(ByVal sender As Object, ByVal e As EventArgs) Handles btnCat1.Click, btnCat2.Click, btnCat3.Click, btnCat4.Click, btnCat5.Click, btnCat6.Click, btnCat7.Click, btnCat8.Click, btnCat9.Click, btnCat10.Click, btnCat11.Click, btnCat12.Click, btnCat13.Click, btnCat14.Click, btnCat15.Click, btnCat16.Click
        ' Clearing gotoBar keeps PopulateCategory from loading the first category over this
        ' choice.
        gotoBar = False
        pnlSubItemPages.Visible = False

        PopulateMenu(DirectCast(sender, Button).Tag)
        lastCatID = DirectCast(sender, Button).Tag

        Dim i As Integer = 0
        ' i advances with btn, so btnCatList(i) is the button being reset.
        For Each btn As Button In btnCatList
            With btn
                Dim catid As Integer = btnCatList(i).Tag
                .ForeColor = Color.Black
                ' One query per button reads its stored color; the category id becomes the new
                ' tag's value.
                SQL = "SELECT color FROM menu_category WHERE cat_id = '" & btnCatList(i).Tag & "'"
                .Tag = New MELRATRA.ButtonTag("btnColor" & Query.SelectString(SQL, 0), catid, "", "")
            End With
            i += 1
        Next

        ' The clicked button's id is read back from the tag just rebuilt above, so the highlight
        ' keeps the same category id.
        Dim lastCatTag As Integer = CType(DirectCast(sender, Button).Tag, MELRATRA.ButtonTag).tagValue
        DirectCast(sender, Button).Tag = New MELRATRA.ButtonTag("btnColorSapphire", lastCatTag, "", "")
        DirectCast(sender, Button).ForeColor = Color.White

        frmLogin.applyTheme(pnlCat.Controls)
    End Sub

    ''' <summary>
    ''' Writes a menu item's picture from menu_items_images to DestFilePath. The old file is deleted
    ''' first, so a failed read leaves no image; failures of both steps are silently ignored.
    ''' </summary>
    Friend Sub GetMenuImage(ByVal DestFilePath As String, ByVal mItemID As Integer)
        Try
            IO.File.Delete(DestFilePath)
        Catch ex As Exception
            'people will understand if it cant... currently in popup
        End Try
        'this code recreates the temporary file before the picturebox displays it.
        Try
            Dim blob() As Byte

            Dim mySqlConn As New SqlConnection(myConnString)
            Dim mySqlCmd As New SqlCommand("SELECT picture FROM menu_items_images WHERE item_id='" & mItemID & "'", mySqlConn)
            mySqlConn.Open()
            Dim ImageData As Object
            ImageData = mySqlCmd.ExecuteScalar
            ' If no row matches, blob stays Nothing and the Write throws after File.Create has
            ' made an empty file; a DBNull picture instead fails this cast before any file is
            ' made.
            blob = CType(ImageData, Byte())
            mySqlConn.Close()
            Using fs As IO.FileStream = IO.File.Create(DestFilePath)
                fs.Write(blob, 0, blob.Length)
            End Using
        Catch ex As Exception
            'users don't care =)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as GetMenuImage, reading menu_subitems_images by item_id.
    ''' </summary>
    Friend Sub GetItemImage(ByVal DestFilePath As String, ByVal mItemID As Integer)
        Try
            IO.File.Delete(DestFilePath)
        Catch ex As Exception
            'people will understand if it cant... currently in popup
        End Try
        'this code recreates the temporary file before the picturebox displays it.
        Try
            Dim blob() As Byte

            Dim mySqlConn As New SqlConnection(myConnString)
            Dim mySqlCmd As New SqlCommand("SELECT picture FROM menu_subitems_images WHERE item_id='" & mItemID & "'", mySqlConn)
            mySqlConn.Open()
            Dim ImageData As Object
            ImageData = mySqlCmd.ExecuteScalar
            blob = CType(ImageData, Byte())
            mySqlConn.Close()
            Using fs As IO.FileStream = IO.File.Create(DestFilePath)
                fs.Write(blob, 0, blob.Length)
            End Using
        Catch ex As Exception
            'users don't care =)
        End Try
    End Sub

    ''' <summary>
    ''' Reads a category picture from menu_category_images. The old file is deleted only after the
    ''' blob is read, so a failed read leaves the previous image in place.
    ''' </summary>
    Friend Sub GetCatImage(ByVal DestFilePath As String, ByVal mCatID As Integer)
        Try
            Dim blob() As Byte
            Dim ColumnNumber As Int32 = 0
            Using mySqlConn As New SqlConnection(myConnString)
                Dim mySqlCmd As New SqlCommand("SELECT picture FROM menu_category_images WHERE cat_id='" & mCatID & "'", mySqlConn)
                mySqlConn.Open()
                Dim myReader As SqlDataReader = mySqlCmd.ExecuteReader ' --fetch file from sql server
                myReader.Read()
                ' GetBytes with a Nothing buffer returns the field length, and ReDim takes the
                ' upper bound, hence the minus one: a 5000-byte picture gives blob(4999), which
                ' holds 5000 bytes. With no row, Read returns False and GetBytes throws into the
                ' silent catch.
                ReDim blob(CInt(myReader.GetBytes(ColumnNumber, 0, Nothing, 0, Integer.MaxValue) - 1))
                myReader.GetBytes(ColumnNumber, 0, blob, 0, blob.Length)
                myReader.Close()
                mySqlConn.Close()
            End Using
            IO.File.Delete(DestFilePath)
            ' FileMode.Create overwrites any file the delete above left behind.
            Dim fs As New IO.FileStream(DestFilePath, IO.FileMode.Create, IO.FileAccess.Write)
            fs.Write(blob, 0, blob.Length)
            fs.Close()
        Catch ex As Exception
            'users don't care =)
        End Try
    End Sub

    ''' <summary>
    ''' Option-image counterpart of GetCatImage, reading menu_options_images by option_id; it skips
    ''' the delete and relies on FileMode.Create to overwrite, so a failed read leaves the old file
    ''' untouched.
    ''' </summary>
    Private Sub SqlBlob2File_Option(ByVal DestFilePath As String, ByVal mItemID As Integer)
        Try
            Dim blob() As Byte
            Dim ColumnNumber As Int32 = 0
            Dim mySqlConn As New SqlConnection(myConnString)
            Dim mySqlCmd As New SqlCommand("SELECT picture FROM menu_options_images WHERE option_id='" & mItemID & "'", mySqlConn)
            mySqlConn.Open()
            Dim myReader As SqlDataReader = mySqlCmd.ExecuteReader ' --fetch file from sql server
            myReader.Read()
            ReDim blob(CInt(myReader.GetBytes(ColumnNumber, 0, Nothing, 0, Integer.MaxValue) - 1))
            myReader.GetBytes(ColumnNumber, 0, blob, 0, blob.Length)
            myReader.Close()
            mySqlConn.Close()
            Dim fs As New IO.FileStream(DestFilePath, IO.FileMode.Create, IO.FileAccess.Write)
            fs.Write(blob, 0, blob.Length)
            fs.Close()
        Catch ex As Exception
            'users don't care =)
        End Try
    End Sub

End Class
