' Drives a customer-facing order display. ShowItems reads the open pending_order rows and their
' pending_options rows for an order and lists them in dgvItems, each item line followed by its
' modifier lines, up to ten grid rows. UpdateDisplay runs ShowItems first, so that Cart.LoadCart
' has filled cartItems and cartOptions, then passes those tables to Cart.GetGrandTotal for the
' total label. ShowChange shows the change amount on pnlChange and starts tmrChange, whose tick
' hides that panel again and shows pnlPic. The load handler picks the background images and builds
' the grid's seven columns, which ShowItems fills by position.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Drawing.Text


Public Class frmDisplay

    ''' <summary>
    ''' Shared by ShowItems, which loads the cart tables through it, and UpdateDisplay, which reads
    ''' the grand total from it.
    ''' </summary>
    Private Cart As New MELRATRA.Cart(MELRATRA.Security.returnConnStr(""))

    ''' <summary>
    ''' These four fields are reassigned for every query in ShowItems, both the single item query
    ''' and the per-item option queries, so only one connection and reader is live at a time.
    ''' </summary>
    Private SQL As String
    Private Conn As SqlConnection
    Private myCommand As SqlCommand
    Private myReader As SqlDataReader
    Dim myConnString As String = MELRATRA.Security.returnConnStr("")
    Dim Query As New MELRATRA.Query(myConnString)

    'DataTable for items in the DGV items panel
    Dim cartItems As DataTable
    ''' <summary>
    ''' Filled by Cart.LoadCart in ShowItems and then handed to Cart.GetGrandTotal in UpdateDisplay,
    ''' so ShowItems must run before the total is read.
    ''' </summary>
    Dim cartOptions As DataTable


    ''' <summary>
    ''' The id is sent to SQL as a string parameter. Rows come from a fresh query rather than from
    ''' cartItems, and the method carries on with whatever rows were read if a query fails.
    ''' </summary>
    Public Sub ShowItems(ByVal id As Double)

        'Make an array of the pending cart database table and then display from that when needed to save resources.
        Cart.LoadCart(cartItems, cartOptions, id)

        'Clear Items from DataGridView
        dgvItems.Rows.Clear()

        'Create DataTable for Items in DGV
        Dim MyItemTable As New DataTable

        'Add the Cols to the DataTable: ID, IMAGE, QTY, NAME, PRICE, TOTAL, ITEM ID
        MyItemTable.Columns.Add("Unique ID")
        ' Column 1 is left empty here; the grid copy later writes "X" into it, and that grid
        ' column is hidden.
        MyItemTable.Columns.Add("remove")
        MyItemTable.Columns.Add("QTY")
        MyItemTable.Columns.Add("Item Name")
        MyItemTable.Columns.Add("Price")
        MyItemTable.Columns.Add("Total")
        MyItemTable.Columns.Add("Item ID")

        'Loop thru items, add to DataTable
        Dim MyCount As Integer = 0
        ' Only rows with status 'O' are read, newest first, so when the ten-row cap is reached the
        ' most recent items are the ones shown.
        SQL = "SELECT unique_id, quantity, item_name, price, itemID FROM pending_order WHERE id = @id AND status = 'O' ORDER BY timestamp DESC"
        Dim itemID As Integer
        Try
            Conn = New SqlConnection(myConnString)
            Conn.Open()
            myCommand = New SqlCommand(SQL, Conn)
            myCommand.Parameters.AddWithValue("@id", CStr(id))
            myReader = myCommand.ExecuteReader()
            While myReader.Read()
                MyCount = MyCount + 1

                itemID = myReader.GetValue(4)

                Dim newRow As DataRow = MyItemTable.NewRow

                newRow(0) = myReader.GetValue(0)
                ' The quantity is read as a decimal from column 1 and stored as a Double.
                newRow(2) = Convert.ToDouble(myReader.GetDecimal(1))
                newRow(3) = myReader.GetValue(2)
                ' Price and Total both hold the line total, quantity times unit price, formatted
                ' as currency in the current culture; for example quantity 2 at 3.50 gives 7.00 in
                ' both columns.
                newRow(4) = Format(myReader.GetDecimal(1) * myReader.GetValue(3), "c")
                newRow(5) = Format(myReader.GetDecimal(1) * myReader.GetValue(3), "c")
                newRow(6) = myReader.GetValue(4)

                MyItemTable.Rows.Add(newRow)

            End While
            myReader.Close()
            myCommand.Dispose()
            Conn.Close()
            Conn.Dispose()
        Catch Ex As SqlException
            MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.CrLf & "If you see this message again, please contact technical support. " & ControlChars.CrLf & "Error Description: " & Ex.Message)
            ErrorLog.AppEventLog(Ex, "")
            Conn.Dispose()
        End Try


        'Move all items from datatable to datagridview
        Dim MyRow_Count As Integer = 0
        For Each row As DataRow In MyItemTable.Rows

            ' Implicit conversion of the stored unique ID; it keys the option query for this item.
            Dim uniqueID As Integer = row(0)

            '------------- ITEMS -------------------
            Dim allItems(6) As String
            allItems(0) = row(0)
            allItems(1) = "X" 'pic
            allItems(2) = row(2) 'qty
            allItems(3) = row(3) 'item
            allItems(4) = row(4) 'price
            allItems(5) = row(5) 'hold total
            allItems(6) = row(6) 'item id

            Dim itm As Integer
            ' Rows are appended in order, so the index returned here equals the number of rows
            ' added before this one.
            itm = dgvItems.Rows.Add(allItems)

            'Make sure there are not more than 10 items on the pending order screen
            If dgvItems.RowCount > 9 Then
                Exit For
            End If
            '------------- OPTIONS (MODIFIERS) -------------------

            MyRow_Count = MyRow_Count + 1

            ' Options are matched to the item by unique_id and ordered by modifier, descending.
            SQL = "SELECT unique_id, option_name, price, modifier, qty_mod FROM pending_options WHERE unique_id = @uniqueID ORDER BY modifier DESC"
            Try
                Conn = New SqlConnection(myConnString)
                Conn.Open()
                myCommand = New SqlCommand(SQL, Conn)
                myCommand.Parameters.AddWithValue("@uniqueID", CStr(uniqueID))
                myReader = myCommand.ExecuteReader()
                While myReader.Read()

                    Dim newLine As String = ""

                    ' A non-empty modifier becomes a prefix; with modifier "NO", qty_mod 2 and
                    ' option "Onion" the line reads "-NO- 2 Onion".
                    If myReader.GetString(3) <> "" Then
                        newLine = "-" & myReader.GetString(3) & "- "
                    End If

                    ' A zero qty_mod adds nothing, so the text is just the prefix and option name.
                    If myReader.GetValue(4) <> 0 Then
                        newLine = newLine & myReader.GetValue(4) & " "
                    End If

                    ' Option rows leave quantity and total blank, write the price as returned
                    ' without currency formatting, and copy the parent item's ID into the last
                    ' column.
                    Dim allOptions(6) As String

                    allOptions(0) = myReader.GetValue(0)
                    allOptions(1) = Nothing
                    allOptions(2) = Nothing
                    allOptions(3) = newLine & myReader.GetValue(1)
                    allOptions(4) = myReader.GetValue(2)
                    allOptions(5) = Nothing
                    allOptions(6) = row(6)

                    Dim optn As Integer
                    optn = dgvItems.Rows.Add(allOptions)

                    ' Colours the row just added, since MyRow_Count equals its index, so modifier
                    ' lines stand out from item lines.
                    dgvItems.Rows(MyRow_Count).DefaultCellStyle.ForeColor = Color.LightGreen

                    MyRow_Count = MyRow_Count + 1

                    'Make sure there are not more than 10 items on the pending order screen
                    If dgvItems.RowCount > 9 Then
                        Conn.Close()
                        Conn.Dispose()
                        Exit For
                    End If

                End While
                myReader.Close()
                myCommand.Dispose()
                Conn.Close()
                Conn.Dispose()

            Catch Ex As SqlException
                MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.CrLf & "If you see this message again, please contact technical support. " & ControlChars.CrLf & "Error Description: " & Ex.Message)
                Conn.Dispose()
                ErrorLog.AppEventLog(Ex, "")
            End Try

        Next

        'Clear Selection
        dgvItems.ClearSelection()

        'hide the background pic with the empty box, and show the items if items are on the order.
        If MyCount = 0 Then
            pnlPic.Visible = True
        Else
            pnlPic.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The timer undoes this on its first tick, so the change panel stays up for one timer
    ''' interval.
    ''' </summary>
    Public Sub ShowChange(ByVal change As Decimal)
        txtChange.Text = "Change" & vbNewLine & Format(change, "c")
        pnlChange.Visible = True
        tmrChange.Enabled = True
    End Sub

    ''' <summary>
    ''' ShowItems must run first because it loads cartItems and cartOptions, which GetGrandTotal
    ''' uses; the Integer order ID widens to ShowItems' Double parameter.
    ''' </summary>
    Public Sub UpdateDisplay(ByVal orderID As Integer)
        ShowItems(orderID)
        lblTotal.Text = Format(Cart.GetGrandTotal(orderID, cartItems, cartOptions, 1), "c")
    End Sub

    Private Sub frmDisplay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All three paths sit in images\display under the current working directory, not the
        ' executable's folder.
        Dim pic_main As String = System.Environment.CurrentDirectory & "\images\display\main.jpg"
        Dim pic_order As String = System.Environment.CurrentDirectory & "\images\display\order.jpg"
        Dim pic_change As String = System.Environment.CurrentDirectory & "\images\display\change.jpg"

        'load the correct image for the background
        If System.IO.File.Exists(pic_main) Then
            pnlPic.BackgroundImage = System.Drawing.Image.FromFile(pic_main)
            Me.BackgroundImage = System.Drawing.Image.FromFile(pic_order)
            pnlChange.BackgroundImage = System.Drawing.Image.FromFile(pic_change)
        Else
            ' Each case sets the form background, the change panel and pnlPic. A setting matching
            ' no case leaves whatever backgrounds the designer set.
            Select Case My.Settings.display_images
                Case "Garvidor"
                    Me.BackgroundImage = My.Resources.Garvidor_display_bg_order
                    pnlChange.BackgroundImage = My.Resources.Garvidor_display_bg_change
                    pnlPic.BackgroundImage = My.Resources.Garvidor_display_bg
                Case "Mansion"
                    Me.BackgroundImage = My.Resources.display_bg_order_mansion
                    pnlChange.BackgroundImage = My.Resources.display_bg_change_mansion
                    pnlPic.BackgroundImage = My.Resources.display_bg_mansion
                Case "BelriVik"
                    Me.BackgroundImage = My.Resources.display_bg_order
                    pnlChange.BackgroundImage = My.Resources.display_bg_change1
                    pnlPic.BackgroundImage = My.Resources.display_bg_order
                Case "SellaTo"
                    Me.BackgroundImage = My.Resources.display_davidsbbq_order
                    pnlChange.BackgroundImage = My.Resources.display_davidsbbq_change
                    pnlPic.BackgroundImage = My.Resources.display_davidsbbq_bg
                Case "SolneRo"
                    Me.BackgroundImage = My.Resources.display_solnero_order
                    pnlChange.BackgroundImage = My.Resources.display_solnero_change
                    pnlPic.BackgroundImage = My.Resources.display_solnero_bg
                Case "FendeLix"
                    Me.BackgroundImage = My.Resources.display_fendelix_order
                    pnlChange.BackgroundImage = My.Resources.display_fendelix_change
                    pnlPic.BackgroundImage = My.Resources.display_fendelix_bg
                Case "Garvidor-Summer"
                    Me.BackgroundImage = My.Resources.Garvidor_display_bg_order
                    pnlChange.BackgroundImage = My.Resources.Garvidor_display_bg_change
                    pnlPic.BackgroundImage = My.Resources.garvidor_display_bg_summer
                Case "Garvidor-Airbus"
                    Me.BackgroundImage = My.Resources.Garvidor_display_bg_order
                    pnlChange.BackgroundImage = My.Resources.Garvidor_display_bg_change
                    pnlPic.BackgroundImage = My.Resources.garvidor_display_bg_airbus
                Case "Garvidor-Football-2012"
                    Me.BackgroundImage = My.Resources.Garvidor_display_bg_order
                    pnlChange.BackgroundImage = My.Resources.Garvidor_display_bg_change
                    pnlPic.BackgroundImage = My.Resources.garvidor_display_bg_football_2012
                Case "Garvidor-Cant-Fake"
                    Me.BackgroundImage = My.Resources.Garvidor_display_bg_order
                    pnlChange.BackgroundImage = My.Resources.Garvidor_display_bg_change
                    pnlPic.BackgroundImage = My.Resources.foo_display_cantfake
                Case "Garvidor-Xmas-2013"
                    Me.BackgroundImage = My.Resources.Garvidor_display_bg_order
                    pnlChange.BackgroundImage = My.Resources.Garvidor_display_bg_change
                    pnlPic.BackgroundImage = My.Resources.foo_display_xmas_2013
                Case "BriteNix-Claw"
                    Me.BackgroundImage = My.Resources.display_britenix_order
                    pnlChange.BackgroundImage = My.Resources.display_britenix_change
                    pnlPic.BackgroundImage = My.Resources.display_britenix_claw_bg
                Case "BriteNix-Purp"
                    Me.BackgroundImage = My.Resources.display_britenix_order
                    pnlChange.BackgroundImage = My.Resources.display_britenix_claw_change
                    pnlPic.BackgroundImage = My.Resources.display_britenix_bg
                Case "BriteNix-ClawPurp"
                    Me.BackgroundImage = My.Resources.display_britenix_order
                    pnlChange.BackgroundImage = My.Resources.display_britenix_claw_change
                    pnlPic.BackgroundImage = My.Resources.display_britenix_claw_bg
                Case "BriteNix"
                    Me.BackgroundImage = My.Resources.display_britenix_order
                    pnlChange.BackgroundImage = My.Resources.display_britenix_change
                    pnlPic.BackgroundImage = My.Resources.display_britenix_bg
                Case "NORRORA"
                    Me.BackgroundImage = My.Resources.display_norrora_order
                    pnlChange.BackgroundImage = My.Resources.display_norrora_change
                    pnlPic.BackgroundImage = My.Resources.display_norrora_bg
                Case "CalsaNix"
                    Me.BackgroundImage = My.Resources.display_calsanix_order
                    pnlChange.BackgroundImage = My.Resources.display_calsanix_change
                    pnlPic.BackgroundImage = My.Resources.display_calsanix_bg
                Case "Garvidor-Mardi-Gras-2014"
                    Me.BackgroundImage = My.Resources.Garvidor_display_bg_order
                    pnlChange.BackgroundImage = My.Resources.Garvidor_display_bg_change
                    pnlPic.BackgroundImage = My.Resources.foo_display_mardi_gras_2014
            End Select
        End If

        'Init DataGridView
        With dgvItems
            ' Column order matches the arrays ShowItems adds: unique ID, X marker, quantity, name,
            ' price, total and item ID.
            .Columns.Add("id", "Unique ID")
            .Columns.Add("image", "X")
            .Columns.Add("qty", "#")
            .Columns.Add("name", "Item Name")
            .Columns.Add("price", "Price")
            .Columns.Add("total", "Total")
            .Columns.Add("itemID", "Item ID")

            ' Only quantity, name and price stay visible. The price column already shows the line
            ' total, so the total column is hidden.
            .Columns(1).Visible = False
            .Columns(2).Width = 75
            .Columns(4).Width = 100

            .Columns(5).Visible = False
            .Columns(0).Visible = False

            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Columns(6).Visible = False

            ' Sorting is switched off so a click cannot reorder rows and pull option lines away
            ' from their items.
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable

            .ColumnHeadersVisible = False
        End With

    End Sub

    ''' <summary>
    ''' Runs once per ShowChange: it returns to pnlPic whether or not the order has items, and
    ''' disables itself.
    ''' </summary>
    Private Sub tmrChange_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrChange.Tick
        pnlPic.Visible = True
        pnlChange.Visible = False
        tmrChange.Enabled = False
    End Sub
End Class
