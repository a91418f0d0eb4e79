' Builds the checkout form's cart view. The caller sets the order context through write-only
' properties, and ShowItems reads orderID and ticketID to rebuild dgvCart from formMain.cartItems
' and formMain.cartOptions. Each item row is followed by its option rows, then a row for each
' nonzero payment amount kept in the form's fields. The summary labels are filled from Cart totals
' plus the form's tip and gratuity fields. loadButtons fills the preset amount buttons from
' settings.
Imports MELRATRA

Partial Public Class frmCheckout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These setters are the only code shown that fills orderID and related fields, so set them
    ''' before ShowItems runs. The values are untyped and are converted when assigned.
    ''' </summary>
    WriteOnly Property _OrderID
        Set(ByVal value)
            Me.orderID = value
        End Set
    End Property
    WriteOnly Property _Terminal
        Set(ByVal value)
            Me.terminal = value
        End Set
    End Property
    WriteOnly Property _TicketID
        Set(ByVal value)
            Me.ticketID = value
        End Set
    End Property
    WriteOnly Property _Chars
        Set(ByVal value)
            Me.chars = value
        End Set
    End Property
    WriteOnly Property _Prefix
        Set(ByVal value)
            Me.prefix = value
        End Set
    End Property
    WriteOnly Property _CustID
        Set(ByVal value)
            Me.customerID = value
        End Set
    End Property
    Private Sub ShowItems(ByVal id As Integer, ByVal prefix As String)
        'this is for loading the entire order into the datagrid

        Cart.AddRoundOffItem(orderID, formMain.cartItems, formMain.cartOptions, ticketID, CInt(Order.GetUniqueID(My.Settings.terminal)), My.Settings.terminal)

        ' Clearing first makes each call a full rebuild, so calling again after a payment does not
        ' duplicate rows.
        dgvCart.Rows.Clear()
        ' Columns added by name alone are String columns, so the numbers placed in Tbl are kept as
        ' text.
        Dim Tbl As New DataTable
        Tbl.Columns.Add("Unique ID")
        Tbl.Columns.Add("remove")
        Tbl.Columns.Add("QTY")
        Tbl.Columns.Add("Item Name")
        Tbl.Columns.Add("Price")
        Tbl.Columns.Add("Total")
        Tbl.Columns.Add("Item ID")

        'new item code
        Dim results As DataRow()
        ' For the TP, VP and DP methods, every row of the ticket is shown whatever its status.
        ' Otherwise only rows with status 'O' are shown.
        If formMain._Method = "TP" Or _
           formMain._Method = "VP" Or _
           formMain._Method = "DP" Then
            ' The filter is built by string concatenation, so orderID and ticketID must format as
            ' plain numbers for the expression to parse.
            results = formMain.cartItems.Select("id = " & orderID & " AND ticket = " & ticketID)
        Else
            results = formMain.cartItems.Select("id = " & orderID & " AND ticket =" & ticketID & " AND status = 'O'")
        End If

        For Each row As DataRow In results
            'to get the modifiers prices
            Dim modifier_price As Decimal
            ' Compute returns DBNull when no option rows match the item, so the modifier sum falls
            ' back to zero.
            If formMain.cartOptions.Compute("SUM(price)", "unique_id = " & row("unique_id")) IsNot DBNull.Value Then
                modifier_price = formMain.cartOptions.Compute("SUM(price)", "unique_id = " & row("unique_id"))
            Else
                modifier_price = 0.0
            End If

            Dim newRow As DataRow = Tbl.NewRow()
            newRow(0) = row("unique_id")
            newRow(1) = row("seat")
            newRow(2) = CDbl(row("quantity"))
            newRow(3) = row("item_name")
            newRow(4) = row("price")
            ' The line total includes option prices per unit. For example, quantity 2, price 3.50
            ' and options summing 0.75 give 2 × 4.25 = 8.50, shown in the current culture's
            ' currency format.
            newRow(5) = Format(row("quantity") * (row("price") + modifier_price), "c")
            newRow(6) = row("itemID")
            Tbl.Rows.Add(newRow)
        Next

        ' count always equals the grid index of the next row to be added, which lets the colour
        ' change below target the option row just added.
        Dim count As Integer = 0
        For Each row As DataRow In Tbl.Rows
            Dim unique_id = CInt(row.Item(0))

            Dim rowArray As String() = {CStr(row.Item(0)), CStr(row.Item(1)), _
                           CStr(row.Item(2)), CStr(row.Item(3)), _
                           CStr(row.Item(4)), CStr(row.Item(5)), _
                           CStr(row.Item(6))}
            dgvCart.Rows.Add(rowArray)
            count += 1

            'this section is the part that displays the modifiers
            Dim theRows As DataRow() = formMain.cartOptions.Select("unique_id = " & unique_id, "modifier DESC")
            For Each p_row As DataRow In theRows
                Dim qty As String = ""
                ' Builds the text prefix. For example, modifier "ADD", qty_mod 2 and option
                ' "Cheese" show as "-ADD- 2 Cheese".
                If p_row("modifier") <> "" Then
                    qty = "-" & p_row("modifier") & "- "
                End If

                ' The nested If checks for DBNull before comparing with 0, because comparing
                ' DBNull with a number would throw.
                If p_row("qty_mod") IsNot DBNull.Value Then If p_row("qty_mod") <> 0 Then qty &= p_row("qty_mod") & " "

                Dim msgArray As String() = {CStr(p_row("unique_id")), Nothing, Nothing, qty & p_row("option_name"), CStr(p_row("price")), Nothing, CStr(row.Item(6))}
                dgvCart.Rows.Add(msgArray)
                dgvCart.Rows.Item(count).DefaultCellStyle.ForeColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor"))
                count += 1
            Next
        Next

        ' Each payment row shows its label in the Price column and its amount in the Total column.
        ' Only nonzero amounts get a row.
        If cash_paid <> 0 Then
            Dim addRow As String() = {Nothing, Nothing, Nothing, Nothing, "Cash:", String.Format("{0:c}", cash_paid), Nothing}
            dgvCart.Rows.Add(addRow)
        End If

        If credit_paid <> 0 Then
            Dim addRow As String() = {Nothing, Nothing, Nothing, Nothing, "Credit:", String.Format("{0:c}", credit_paid), Nothing}
            dgvCart.Rows.Add(addRow)
        End If

        If giftcard_paid <> 0 Then
            Dim addRow As String() = {Nothing, Nothing, Nothing, Nothing, "Giftcard:", String.Format("{0:c}", giftcard_paid), Nothing}
            dgvCart.Rows.Add(addRow)
        End If

        If check_paid <> 0 Then
            Dim addRow As String() = {Nothing, Nothing, Nothing, Nothing, "Check:", String.Format("{0:c}", check_paid), Nothing}
            dgvCart.Rows.Add(addRow)
        End If

        If ebt_paid <> 0 Then
            Dim addRow As String() = {Nothing, Nothing, Nothing, Nothing, "EBT:", String.Format("{0:c}", ebt_paid), Nothing}
            dgvCart.Rows.Add(addRow)
        End If

        If giftcert_paid <> 0 Then
            Dim addRow As String() = {Nothing, Nothing, Nothing, Nothing, "Gift Certificate:", String.Format("{0:c}", giftcert_paid), Nothing}
            dgvCart.Rows.Add(addRow)
        End If

        ' Called with the same order and ticket before the Cart total fields are read below.
        Cart.getTotals(orderID, formMain.cartItems, formMain.cartOptions, ticketID)
        lblEBTTotal.Text = String.Format("{0:c}", Cart.GetEBTTotal(orderID, ticketID))


        If formMain._Method = "TP" Or _
           formMain._Method = "VP" Or _
           formMain._Method = "DP" Then
            lblSubtotal.Text = String.Format("{0:c}", Cart.subTotal)
            lblTaxTotal.Text = String.Format("{0:c}", Cart.taxTotal)
            ' Tips and gratuity are added to the total in both branches. For these methods the
            ' tips label alone shows a fixed $0.00.
            lblTotal.Text = String.Format("{0:c}", Cart.grandTotal + cash_tips + credit_tips + check_tips + giftcard_tips + gratuityAmt)
            lblTips.Text = "$0.00"
            lblDiscount.Text = String.Format("{0:c}", Cart.discountTotal)
        Else
            lblSubtotal.Text = String.Format("{0:c}", Cart.subTotal)
            lblTaxTotal.Text = String.Format("{0:c}", Cart.taxTotal)
            lblTotal.Text = String.Format("{0:c}", Cart.grandTotal + cash_tips + credit_tips + check_tips + giftcard_tips + gratuityAmt)
            lblTips.Text = String.Format("{0:c}", cash_tips + credit_tips + check_tips + giftcard_tips + gratuityAmt)
            lblDiscount.Text = String.Format("{0:c}", Cart.discountTotal)

            ' The pole display is updated only when the balance label reads zero or more. Any
            ' exception from the display calls is swallowed, so checkout continues without it.
            If My.Settings.pole_display = True Then
                If CDec(lblBalance.Text) >= 0 Then
                    Try
                        formMain.formLogin.tmrDemo.Enabled = False
                        VFDDisplay.Clear()
                        VFDDisplay.WriteMessage("Balance Due", lblBalance.Text)
                    Catch ex As Exception
                    End Try
                End If
            End If
        End If

        ' Removes the default selection the grid applies after rows are added.
        dgvCart.ClearSelection()

    End Sub

    ''' <summary>
    ''' Each of the nine buttons shows the numeric setting btn_amount1 through btn_amount9 from
    ''' settings_pos, formatted as currency.
    ''' </summary>
    Sub loadButtons()

        btnAmount1.Text = Format(mQuery.GetSettingNum("btn_amount1", "settings_pos"), "c")
        btnAmount2.Text = Format(mQuery.GetSettingNum("btn_amount2", "settings_pos"), "c")
        btnAmount3.Text = Format(mQuery.GetSettingNum("btn_amount3", "settings_pos"), "c")
        btnAmount4.Text = Format(mQuery.GetSettingNum("btn_amount4", "settings_pos"), "c")
        btnAmount5.Text = Format(mQuery.GetSettingNum("btn_amount5", "settings_pos"), "c")
        btnAmount6.Text = Format(mQuery.GetSettingNum("btn_amount6", "settings_pos"), "c")
        btnAmount7.Text = Format(mQuery.GetSettingNum("btn_amount7", "settings_pos"), "c")
        btnAmount8.Text = Format(mQuery.GetSettingNum("btn_amount8", "settings_pos"), "c")
        btnAmount9.Text = Format(mQuery.GetSettingNum("btn_amount9", "settings_pos"), "c")

    End Sub


End Class
