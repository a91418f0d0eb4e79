Imports System.Data.OleDb
Imports MELRATRA
Imports System.Data.SqlClient
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Saves the customer form. VIP enrolment runs first, then the address is saved, then the
    ''' customer row and notes. Last comes the next screen, picked by the flags reservation and
    ''' method. The saves happen before any delivery check below, so leaving at one of those prompts
    ''' keeps the data but skips the screen change.
    ''' </summary>
    Private Sub Button146_Click(sender As System.Object, e As System.EventArgs) Handles Button146.Click

        ' When addVIP is set, one of two VIP dialogs opens for the current customerID. The
        ' hosted_vip setting picks which one, and each dialog is disposed in a Finally block even
        ' if ShowDialog throws.
        If addVIP = True Then
            If Query.GetSetting("hosted_vip", "settings_vip", False, "") = "Y" Then
                Dim addVIPHosted As frmVIPHosted_Add = New frmVIPHosted_Add(customerID)
                addVIPHosted.formMain = Me
                Try
                    addVIPHosted.ShowDialog()
                Finally
                    addVIPHosted.Dispose()
                End Try
            Else
                ' Non-hosted VIP form; unlike the hosted one it is not given a reference to this
                ' form.
                Dim addVip As frmVIP_Add = New frmVIP_Add(customerID)
                Try
                    addVip.ShowDialog()
                Finally
                    addVip.Dispose()
                End Try
            End If
        End If

        ' newAddress marks an address typed in as new, so it is always inserted. The flag is then
        ' cleared so a second save updates that row instead of adding another one.
        If newAddress = True Then
            ' address1, address2 and phone are stored with ENCRYPTBYPASSPHRASE; city, state,
            ' zipcode and notes are stored as plain text.
            SQL = "INSERT INTO customers_addresses (customer_id, address1, address2, city, state, zipcode, phone, notes) VALUES ('" & customerID & "',ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtInfoAdd1.Text) & "'),ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtInfoAdd2.Text) & "'),'" & Query.EscapeString(txtInfoCity.Text) & "','" & Query.EscapeString(cmbInfoState.Text) & "','" & Query.EscapeString(txtInfoZipcode.Text) & "',ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtInfoPhone.Text) & "'),'" & Query.EscapeString(txtInfoNotes.Text) & "')"
            Query.NonQuery(SQL)
            ' The INSERT gives back no key, so the new address_id is found again by matching
            ' customer_id and the decrypted phone, address1 and address2, plus city and zipcode.
            ' If several rows match, the database decides which id comes back.
            SQL = "SELECT address_id FROM customers_addresses WHERE customer_id = '" & customerID & "' AND CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) = '" & Query.EscapeString(txtInfoPhone.Text) & "' AND CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) = '" & Query.EscapeString(txtInfoAdd1.Text) & "' AND CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)) = '" & Query.EscapeString(txtInfoAdd2.Text) & "' AND city = '" & Query.EscapeString(txtInfoCity.Text) & "' AND zipcode = '" & Query.EscapeString(txtInfoZipcode.Text) & "'"
            ' SelectInteger is passed 0 as its fallback, so addressID becomes 0 when the lookup
            ' finds nothing.
            addressID = Query.SelectInteger(SQL, 0)
            newAddress = False
        Else
            ' Checks that addressID is a row owned by this customer; a result of 0 means no such
            ' row, for example when addressID is still 0.
            SQL = "SELECT address_id FROM customers_addresses WHERE address_id = '" & addressID & "' AND customer_id = '" & customerID & "'"
            If Query.SelectInteger(SQL, 0) = 0 Then
                ' No matching row, so the form's address is inserted as new, the same way as the
                ' newAddress branch above.
                SQL = "INSERT INTO customers_addresses (customer_id, address1, address2, city, state, zipcode, phone, notes) VALUES ('" & customerID & "',ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtInfoAdd1.Text) & "'),ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtInfoAdd2.Text) & "'),'" & Query.EscapeString(txtInfoCity.Text) & "','" & Query.EscapeString(cmbInfoState.Text) & "','" & Query.EscapeString(txtInfoZipcode.Text) & "',ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtInfoPhone.Text) & "'),'" & Query.EscapeString(txtInfoNotes.Text) & "')"
                Query.NonQuery(SQL)
                SQL = "SELECT address_id FROM customers_addresses WHERE customer_id = '" & customerID & "' AND CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) = '" & Query.EscapeString(txtInfoPhone.Text) & "' AND CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) = '" & Query.EscapeString(txtInfoAdd1.Text) & "' AND CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)) = '" & Query.EscapeString(txtInfoAdd2.Text) & "' AND city = '" & Query.EscapeString(txtInfoCity.Text) & "' AND zipcode = '" & Query.EscapeString(txtInfoZipcode.Text) & "'"
                addressID = Query.SelectInteger(SQL, 0)
            Else
                ' The row exists and is overwritten in place. This UPDATE sets address1, address2,
                ' city, state, zipcode and notes; phone is not in its SET list.
                SQL = "UPDATE customers_addresses SET address1 = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtInfoAdd1.Text) & "'), address2 = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtInfoAdd2.Text) & "'), city = '" & Query.EscapeString(txtInfoCity.Text) & "', state = '" & Query.EscapeString(cmbInfoState.Text) & "', zipcode = '" & Query.EscapeString(txtInfoZipcode.Text) & "', notes = '" & Query.EscapeString(txtInfoNotes.Text) & "' WHERE address_id = '" & addressID & "' AND customer_id = '" & customerID & "'"
                Query.NonQuery(SQL)
            End If
        End If

        ' Writes the name, phone and email fields encrypted and the business name as plain text to
        ' the customers row for customerID.
        SQL = "UPDATE customers SET fname = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtInfoFName.Text) & "'), lname = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtInfoLName.Text) & "'), phone = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtInfoPhone.Text) & "'), email = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtEmail.Text) & "'), business = '" & Query.EscapeString(txtBusiness.Text) & "' WHERE customer_id = '" & customerID & "'"
        Query.NonQuery(SQL)

        ' Notes are replaced, not merged: every note row for the customer is deleted, then the
        ' text box is inserted as a single new row.
        SQL = "DELETE FROM customers_notes WHERE customer_id = '" & customerID & "'"
        Query.NonQuery(SQL)

        SQL = "INSERT INTO customers_notes (customer_id, note) VALUES ('" & customerID & "','" & Query.EscapeString(txtInfoNotes.Text) & "')"
        Query.NonQuery(SQL)

        ' Reservation mode: the new reservation form opens for this customer with 0 as its second
        ' argument, then the customer panel is hidden.
        If reservation = True Then
            Dim newReserv As frmReservation_New = New frmReservation_New(customerID, 0)
            Try
                newReserv.ShowDialog()
            Finally
                newReserv.Dispose()
            End Try
            pnlCustomer.Visible = False
        Else
            ' Method "L" ties the customer and chosen address to the current table by writing both
            ' ids into tables_info for tableID, then redraws the cart for orderID.
            If method = "L" Then
                SQL = "UPDATE tables_info SET customer_id = " & customerID & ", address_id = " & addressID & " WHERE table_id = " & tableID
                Query.NonQuery(SQL)

                pnlCustomer.Visible = False
                Call ShowItems(dgvCart, orderID, False, False)
            ElseIf method = "V" Then
                ' check address against list and return answer
                Dim address As String = CheckAddress(addressID)
                If address = "N" Then
                    ' House number is the text before the first space of the trimmed address1. For
                    ' "123 Main St", InStr gives 4, so Mid takes 3 characters, "123". With no
                    ' space, InStr is 0 and Math.Max turns -1 into 0, so num is empty.
                    Dim num As String = Mid(Trim(txtInfoAdd1.Text), 1, Math.Max(InStr(Trim(txtInfoAdd1.Text), " ") - 1, 0))
                    ' The street part starts one past that first space; for "123 Main St" it is
                    ' "Main St". With no space it starts at position 1, the whole line.
                    Dim st_dir As String = Mid(txtInfoAdd1.Text, (InStr(Trim(txtInfoAdd1.Text), " ") + 1), txtInfoAdd1.Text.Length)
                    ' A delivery zone matches when num lies between its no_start and no_end and
                    ' its street contains st_dir anywhere. A result of 0 means no zone matched.
                    SQL = "SELECT address_id FROM delivery_addresses WHERE no_start <= '" & Query.EscapeString(num) & "' AND no_end >= '" & Query.EscapeString(num) & "' AND street LIKE '%" & Query.EscapeString(st_dir) & "%'"
                    If Query.SelectInteger(SQL, 0) = 0 Then
                        ' The staff member must answer Yes to go on with an address outside every
                        ' zone; any other answer leaves the sub with the customer panel still
                        ' showing.
                        Dim confirm As frmConfirm = New frmConfirm("Delivery is not available to this address.  Use address anyway?", False, "", "")
                        Try
                            If confirm.ShowDialog <> System.Windows.Forms.DialogResult.Yes Then
                                Exit Sub
                            End If
                        Finally
                            confirm.Dispose()
                        End Try
                        ' When override_delivery_address is "Y", a password dialog must also
                        ' return OK before the out-of-zone address is accepted. It is given
                        ' formLogin and this form.
                        If Query.GetSetting("override_delivery_address", "settings_pos", False, "") = "Y" Then
                            Dim pwd As frmPassword = New frmPassword("Delivery to address?", 0, "Main", "delivery_address", True, "")
                            pwd.formLogin = formLogin
                            pwd.formMain = Me
                            Try
                                If pwd.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                            Finally
                                pwd.Dispose()
                            End Try
                        End If
                    End If
                End If
                ' Same zone lookup and prompts as the "N" case, but with a different message; the
                ' two blocks differ only in that text.
                If address = "E" Then
                    Dim num As String = Mid(Trim(txtInfoAdd1.Text), 1, Math.Max(InStr(Trim(txtInfoAdd1.Text), " ") - 1, 0))
                    Dim st_dir As String = Mid(txtInfoAdd1.Text, (InStr(Trim(txtInfoAdd1.Text), " ") + 1), txtInfoAdd1.Text.Length)
                    SQL = "SELECT address_id FROM delivery_addresses WHERE no_start <= '" & Query.EscapeString(num) & "' AND no_end >= '" & Query.EscapeString(num) & "' AND street LIKE '%" & Query.EscapeString(st_dir) & "%'"
                    If Query.SelectInteger(SQL, 0) = 0 Then
                        Dim confirm As frmConfirm = New frmConfirm("Delivery address could not be located.  Use address anyway?", False, "", "")
                        Try
                            If confirm.ShowDialog <> System.Windows.Forms.DialogResult.Yes Then
                                Exit Sub
                            End If
                        Finally
                            confirm.Dispose()
                        End Try
                        If Query.GetSetting("override_delivery_address", "settings_pos", False, "") = "Y" Then
                            Dim pwd As frmPassword = New frmPassword("Delivery to address?", 0, "Main", "delivery_address", True, "")
                            pwd.formLogin = formLogin
                            pwd.formMain = Me
                            Try
                                If pwd.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                            Finally
                                pwd.Dispose()
                            End Try
                        End If
                    End If
                End If
                ' Copies the name and address onto the order screen labels, resets the category
                ' list to the first category, shows the order and cart panels and redraws the cart
                ' for orderID.
                lblCustomer.Text = txtInfoFName.Text & " " & txtInfoLName.Text
                lblCustomer.Visible = True
                lblAddress1.Text = txtInfoAdd1.Text & " " & txtInfoAdd2.Text
                lblAddress2.Text = txtInfoCity.Text & ", " & cmbInfoState.Text & " " & txtInfoZipcode.Text
                lblAddress1.Visible = True
                lblAddress2.Visible = True
                pnlCustomer.Visible = False
                catNum = 1
                PopulateCategory()
                pnlOrder.Visible = True
                btnCurrentOrder.Visible = False
                pnlCart.Visible = True
                pnlCartReset()
                Call ShowItems(dgvCart, orderID, False, False)
            Else
                ' Any other method skips the address step: it shows only the customer name, opens
                ' the order panels and redraws the cart.
                pnlOrder.Visible = True
                btnCurrentOrder.Visible = False
                pnlCart.Visible = True
                pnlCartReset()
                lblCustomer.Text = txtInfoFName.Text & " " & txtInfoLName.Text
                lblCustomer.Visible = True
                catNum = 1
                PopulateCategory()
                pnlCustomer.Visible = False
                Call ShowItems(dgvCart, orderID, False, False)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches the lookup area to the phone search panel and hides the info, new customer and
    ''' last-name panels.
    ''' </summary>
    Private Sub Button138_Click(sender As System.Object, e As System.EventArgs) Handles Button138.Click
        pnlCustInfo.Visible = False
        pnlPhone.Visible = True
        pnlNewCustomer.Visible = False
        pnlLastName.Visible = False
    End Sub

    ''' <summary>
    ''' Switches the lookup area to the last-name search panel and hides the others.
    ''' </summary>
    Private Sub Button137_Click(sender As System.Object, e As System.EventArgs) Handles Button137.Click
        pnlCustInfo.Visible = False
        pnlPhone.Visible = False
        pnlNewCustomer.Visible = False
        pnlLastName.Visible = True

    End Sub

    ''' <summary>
    ''' The digit buttons, from here down to Button125, each append one character to txtInputPhone;
    ''' the text grows with each press and is limited only by the text box.
    ''' </summary>
    Private Sub Button124_Click(sender As System.Object, e As System.EventArgs) Handles Button124.Click
        txtInputPhone.Text = txtInputPhone.Text & "1"
    End Sub

    Private Sub Button134_Click(sender As System.Object, e As System.EventArgs) Handles Button134.Click
        txtInputPhone.Text = txtInputPhone.Text & "0"
    End Sub

    Private Sub Button132_Click(sender As System.Object, e As System.EventArgs) Handles Button132.Click
        txtInputPhone.Text = txtInputPhone.Text & "9"
    End Sub

    Private Sub Button131_Click(sender As System.Object, e As System.EventArgs) Handles Button131.Click
        txtInputPhone.Text = txtInputPhone.Text & "8"
    End Sub

    Private Sub Button130_Click(sender As System.Object, e As System.EventArgs) Handles Button130.Click
        txtInputPhone.Text = txtInputPhone.Text & "7"
    End Sub

    Private Sub Button129_Click(sender As System.Object, e As System.EventArgs) Handles Button129.Click
        txtInputPhone.Text = txtInputPhone.Text & "6"
    End Sub

    Private Sub Button128_Click(sender As System.Object, e As System.EventArgs) Handles Button128.Click
        txtInputPhone.Text = txtInputPhone.Text & "5"
    End Sub

    Private Sub Button127_Click(sender As System.Object, e As System.EventArgs) Handles Button127.Click
        txtInputPhone.Text = txtInputPhone.Text & "4"
    End Sub

    Private Sub Button126_Click(sender As System.Object, e As System.EventArgs) Handles Button126.Click
        txtInputPhone.Text = txtInputPhone.Text & "3"
    End Sub

    Private Sub Button125_Click(sender As System.Object, e As System.EventArgs) Handles Button125.Click
        txtInputPhone.Text = txtInputPhone.Text & "2"
    End Sub

    ''' <summary>
    ''' Clears the phone entry so a new number can be typed.
    ''' </summary>
    Private Sub Button135_Click(sender As System.Object, e As System.EventArgs) Handles Button135.Click
        txtInputPhone.Text = ""
    End Sub

    ''' <summary>
    ''' Starts a phone search from the first page, setting the form-level begin_num and end_num to 0
    ''' and 20 before filling the result panel.
    ''' </summary>
    Private Sub Button136_Click(sender As System.Object, e As System.EventArgs) Handles btnSearchPhone.Click
        lblNone.Visible = False
        pnlShow.Visible = True
        pnlCustInfo.Visible = False
        pnlNewCustomer.Visible = False
        begin_num = 0
        end_num = 20
        PopulateCustomer(txtInputPhone.Text, 0, 20)
    End Sub

    ''' <summary>
    ''' Fills pnlCustomers with one button per matching customer, at most 20, sorted by the lname
    ''' column; customer_id 1 is always left out. Old buttons are cleared first, so results never
    ''' pile up across searches.
    ''' </summary>
    Private Sub PopulateCustomer(last4 As String, begin_num As Integer, end_num As Integer)
        pnlShow.Visible = True
        pnlNewCustomer.Visible = False
        pnlCustomers.Controls.Clear()
        type = "phone"

        ' The LIKE pattern is '%' followed by the entered digits, so it matches phone numbers that
        ' end with them. Entering 1234 matches a stored 5551234 but not 1234555.
        SQL = "SELECT TOP 20 CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name, customer_id, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)), vip_card_id FROM customers WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) LIKE '%' + @phone AND customer_id != 1 ORDER BY lname"

        Try
            conn = New SqlClient.SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlClient.SqlCommand(SQL, conn)
            ' The search text is bound as a parameter, taken from txtInputPhone, so it is not
            ' pasted into the SQL string.
            myCommand.Parameters.AddWithValue("@phone", txtInputPhone.Text)
            myReader = myCommand.ExecuteReader()
            Dim x As Integer = 0
            While myReader.Read
                Dim newButton As Button = New Button()
                ' Each button keeps the full name as its Name, shows the name plus the phone, and
                ' stores customer_id in Tag for CustomerClick.
                newButton.Name = myReader.GetString(0)
                newButton.Text = myReader.GetString(0) & " " & myReader.GetString(2)
                newButton.Tag = myReader.GetValue(1)
                ' A nonzero vip_card_id gives the button the VIP background image; zero gives the
                ' plain menu image.
                If myReader.GetValue(3) <> 0 Then
                    newButton.BackgroundImage = My.Resources.button_vip
                Else
                    newButton.BackgroundImage = My.Resources.menu_button
                End If
                newButton.FlatAppearance.BorderSize = 0
                newButton.ForeColor = Color.Black
                newButton.FlatStyle = FlatStyle.Flat
                newButton.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold, GraphicsUnit.Point, 0)
                newButton.Size = New System.Drawing.Size(122, 66)
                AddHandler newButton.Click, AddressOf CustomerClick
                pnlCustomers.Controls.Add(newButton)
                x = x + 1
            End While
            ' x counts the rows read; if none came back, lblNone is shown.
            If x = 0 Then
                lblNone.Visible = True
            End If
            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()
        Catch myerror As SqlClient.SqlException
            ' A database error is reported in a dialog shown without blocking the form, and the
            ' connection is disposed.
            Dim newDialog As frmDialog = New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & myerror.Message)
            newDialog.Show()
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Handles a click on a customer button, whose Tag holds the customer_id. Delivery orders ("V")
    ''' go on to choose an address. Other methods take the customer's first address, or 0 when none
    ''' comes back, then load the customer's details.
    ''' </summary>
    Private Sub CustomerClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If method = "V" Then
            ' Clears newAddress so a later save updates or checks an existing address instead of
            ' always inserting one.
            newAddress = False
            begin_num = 0
            end_num = 6
            pnlShow.Visible = False
            pnlNewCustomer.Visible = False
            ' Loads the clicked customer with address 0. The address list is then built from the
            ' form-level customerID, not from the button's Tag.
            PopulateCustomerInfo(CType(sender, Button).Tag, 0)
            PopulateAddress(customerID)
            pnlAddressShow.Visible = True
            pnlCustInfo.Visible = False
        Else
            ' Picks one address_id for this customer; with several rows, the database decides
            ' which one is returned.
            SQL = "SELECT address_id FROM customers_addresses WHERE customer_id = " & CType(sender, Button).Tag
            addressID = Query.SelectInteger(SQL, 0)
            PopulateCustomerInfo(CType(sender, Button).Tag, 0)
        End If

    End Sub

    ''' <summary>
    ''' Shows the address list for the current customer in place of the info panel, so another
    ''' stored address can be picked.
    ''' </summary>
    Private Sub Button144_Click(sender As System.Object, e As System.EventArgs) Handles btnDiffAdd.Click
        PopulateAddress(customerID)
        pnlAddressShow.Visible = True
        pnlCustInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Rebuilds pnlAddress with up to 20 of the customer's addresses, one button each, showing
    ''' decrypted street lines, city, state, zipcode, then phone on three lines.
    ''' </summary>
    Private Sub PopulateAddress(ByVal custID As Integer)
        SQL = "SELECT TOP 20 address_id, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city, state, zipcode, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)), label FROM customers_addresses WHERE customer_id = '" & custID & "'"
        pnlAddress.Controls.Clear()

        Try
            conn = New SqlClient.SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlClient.SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader()
            Do While myReader.Read
                Dim newButton As Button = New Button()
                newButton.Name = myReader.GetValue(0)
                newButton.Text = myReader.GetValue(1) & " " & myReader.GetValue(2) & vbNewLine & myReader.GetValue(3) & ", " & myReader.GetValue(4) & " " & myReader.GetValue(5) & vbNewLine & myReader.GetString(6)
                ' Tag holds address_id so AddressButtonClick can load that exact address.
                newButton.Tag = myReader.GetValue(0)
                newButton.BackgroundImage = My.Resources.big_button
                newButton.FlatAppearance.BorderSize = 0
                newButton.ForeColor = Color.Black
                newButton.FlatStyle = FlatStyle.Flat
                newButton.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold, GraphicsUnit.Point, 0)
                newButton.Size = New System.Drawing.Size(200, 100)
                AddHandler newButton.Click, AddressOf AddressButtonClick
                pnlAddress.Controls.Add(newButton)
            Loop
            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()
        Catch myerror As SqlClient.SqlException
            Dim newDialog As frmDialog = New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & myerror.Message)
            newDialog.Show()
            conn.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Loads the current customer with the chosen address_id from the button Tag, then goes back
    ''' from the address list to the info panel.
    ''' </summary>
    Private Sub AddressButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PopulateCustomerInfo(customerID, CType(sender, Button).Tag)
        pnlCustInfo.Visible = True
        pnlAddressShow.Visible = False
    End Sub

    ''' <summary>
    ''' Saves the form's address fields as a new address for customerID. It then looks the row up
    ''' again by its decrypted fields to set addressID, with 0 if the lookup finds nothing.
    ''' </summary>
    Private Sub Button153_Click(sender As System.Object, e As System.EventArgs) Handles Button153.Click
        SQL = "INSERT INTO customers_addresses (customer_id, address1, address2, city, state, zipcode, phone, notes) VALUES ('" & customerID & "',ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtInfoAdd1.Text) & "'),ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtInfoAdd2.Text) & "'),'" & Query.EscapeString(txtInfoCity.Text) & "','" & Query.EscapeString(cmbInfoState.Text) & "','" & Query.EscapeString(txtInfoZipcode.Text) & "',ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtInfoPhone.Text) & "'),'" & Query.EscapeString(txtInfoNotes.Text) & "')"
        Query.NonQuery(SQL)
        SQL = "SELECT address_id FROM customers_addresses WHERE customer_id = '" & customerID & "' AND CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) = '" & Query.EscapeString(txtInfoPhone.Text) & "' AND CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) = '" & Query.EscapeString(txtInfoAdd1.Text) & "' AND CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)) = '" & Query.EscapeString(txtInfoAdd2.Text) & "' AND city = '" & Query.EscapeString(txtInfoCity.Text) & "' AND zipcode = '" & Query.EscapeString(txtInfoZipcode.Text) & "'"
        addressID = Query.SelectInteger(SQL, 0)
    End Sub
End Class
