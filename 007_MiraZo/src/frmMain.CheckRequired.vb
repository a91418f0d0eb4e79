Imports System
Imports System.Net.NetworkInformation
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports System.Xml
Imports System.IO.Ports
Imports System.Math
Imports Microsoft.VisualBasic
Imports GalleTia

Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Verification

Imports MySql.Data.MySqlClient

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the current order's items, then its chosen options, against their required
    ''' optionsets. Returns a message for the first unmet one, or "" when all are met. When
    ''' skipPopulate is True, only the message is returned and the screen is left as it is.
    ''' </summary>
    Private Function CheckRequired(Optional skipPopulate As Boolean = False) As String

        ' Cleared on every call, including when skipPopulate is True.
        modifierPizza = ""     ' No modifier
        modifierType = ""

        Dim foundItems() As DataRow
        Dim typeWhere As String = ""

        ' method is the service type code, and typeWhere narrows the optionset lookup to sets
        ' enabled for that service. Any unlisted code accepts sets enabled for either for-here or
        ' to-go.
        Select Case method
            Case "D" 'dine-in
                typeWhere = "AND has_dinein = 'Y'"
            Case "T" 'take-out
                typeWhere = "AND has_takeout = 'Y'"
            Case "V" 'delivery
                typeWhere = "AND has_delivery = 'Y'"
            Case "L" 'table
                typeWhere = "AND has_table = 'Y'"
            Case "B" 'bar
                typeWhere = "AND has_bar = 'Y'"
            Case "F" 'for-here
                typeWhere = "AND has_forhere = 'Y'"
            Case "G" 'to-go
                typeWhere = "AND has_togo = 'Y'"
            Case "U" 'drive-thru
                typeWhere = "AND has_drivethru = 'Y'"
            Case Else
                typeWhere = "AND (has_forhere = 'Y' OR has_togo = 'Y')"
        End Select

        ' Only cart rows of the current order are checked. Items are checked before options, and
        ' the first unmet requirement ends the whole check.
        foundItems = cartItems.Select("id = " & orderID)

        For Each itemRow As DataRow In foundItems

            Dim myConnection As SqlConnection = New SqlConnection(myConnString)
            Dim myCommand As SqlCommand
            Dim myReader As SqlDataReader

            ' Query for Required
            Dim optionsetQuery As String = "SELECT optionset_id FROM menu_item2optionset WHERE item_id = @itemID"

            Try
                myConnection.Open()

                myCommand = New SqlCommand(optionsetQuery, myConnection)
                myCommand.Parameters.AddWithValue("@itemID", itemRow("itemID"))

                myReader = myCommand.ExecuteReader()

                While myReader.Read() = True


                    ' The same SQL string is re-run for each column read: 0 required, 1
                    ' optionset_name, 3 type, 4 quantity, 5 multiples, 6 max_multiple. Only
                    ' optionsets of type S or W that are enabled for the current service type
                    ' return a row. SQL must not be reassigned until every needed column has been
                    ' read, which is why name is taken first for the messages.
                    SQL = "SELECT required, optionset_name, optionset_id, type, quantity, multiples, max_multiple FROM menu_optionsets WHERE optionset_id = '" & myReader.GetValue(0) & "' AND (type = 'S' OR type = 'W') " & typeWhere

                    ' Do we need to check for window
                    Dim name As String = Query.SelectString(SQL, 1)

                    ' Check if it is required
                    If (Query.SelectString(SQL, 0) = "Y") Then


                        ' If it is required, we need to check if it's a size option or the condiment included
                        If (Query.SelectString(SQL, 3) <> "W") Then


                            ' Optionset is required, but can have multiples. This could be 1 or 2 sides
                            If (Query.SelectString(SQL, 5) = "Y" And Query.SelectString(SQL, 3) = "S") Then

                                ' Get how many must be selected
                                Dim minRequired As Integer = Query.SelectInteger(SQL, 6)  ' If it's "multiple", this is the minimum required

                                ' For multiple-choice sets, max_multiple serves as the minimum.
                                ' For example, with max_multiple 2 and one side at qty_mod 1, the
                                ' sum is 1, so the cashier is told to choose 2.
                                SQL = "SELECT SUM(qty_mod) FROM pending_options WHERE unique_id = '" & itemRow("unique_id") & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id = '" & myReader.GetValue(0) & "')"

                                ' If Required Items < minRequired Items
                                ' Then "You must choose aleast 2 sides for the whole meal"
                                If (Query.SelectInteger(SQL, 0) < minRequired) Then

                                    ' The item name is used only in the returned message.
                                    Dim theItemName As String = itemRow("item_name")

                                    If skipPopulate = False Then
                                        ' Open the optionset associated with this item based on required
                                        Dim choosingOptionset As Integer = myReader.GetValue(0)

                                        SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & itemRow("itemID") & "'"
                                        Dim menuID As Integer = Query.SelectInteger(SQL, 0)

                                        ' Set the uniqueID that we will want to populate options with
                                        uniqueID = itemRow("unique_id")

                                        Dim itemID As Integer = itemRow("itemID")

                                        ' Runs before the button scan below, which clicks the
                                        ' button whose text equals the optionset name to open that
                                        ' page.
                                        PopulateOptions(itemID)

                                        For Each btn As Button In btnSizeTypeList
                                            If btn.Text = name Then        ' Begin choosing in menu items
                                                btn.PerformClick()
                                                pnlOptions.Visible = True     ' If this is null and not all options is selected it will show the options panel
                                                myConnection.Close()
                                                myConnection.Dispose()
                                                Return "You must choose " & minRequired & " " & name & " for " & theItemName & "."
                                            End If
                                        Next

                                    End If

                                    conn.Close()
                                    conn.Dispose()

                                    myConnection.Close()
                                    myConnection.Dispose()

                                    ' Reached when skipPopulate is True or when no button's text
                                    ' matches name. The message is the same either way.
                                    Return "You must choose " & minRequired & " " & name & " for " & theItemName & "."

                                End If
                            Else

                                ' Only presence matters here, and a result of 0 is treated as no
                                ' option chosen from this set. Only type S sets without multiples
                                ' reach this branch: W sets take the other branch, and the query
                                ' admits no other type.
                                SQL = "SELECT optionID FROM pending_options WHERE unique_id = '" & itemRow("unique_id") & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id = '" & myReader.GetValue(0) & "')"

                                Dim found As Integer = 0
                                found = Query.SelectInteger(SQL, 0)

                                ' If we dont find it, then there is a required modifier/size for this item
                                If (found = 0) Then

                                    Dim theItemName As String = itemRow("item_name")


                                    If skipPopulate = False Then
                                        ' Open the optionset associated with this item based on required
                                        Dim choosingOptionset As Integer = myReader.GetValue(0)

                                        SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & itemRow("itemID") & "'"
                                        Dim menuID As Integer = Query.SelectInteger(SQL, 0)

                                        ' Set the uniqueID that we will want to populate options with
                                        uniqueID = itemRow("unique_id")

                                        Dim itemID As Integer = itemRow("itemID")

                                        PopulateOptions(itemID)

                                        For Each btn As Button In btnSizeTypeList
                                            If btn.Text = name Then        ' Begin choosing in menu items
                                                btn.PerformClick()
                                                pnlOptions.Visible = True     ' If this is null and not all options is selected it will show the options panel
                                                myConnection.Close()
                                                myConnection.Dispose()
                                                Return "You must choose a " & name & " for " & theItemName & "."
                                            End If
                                        Next

                                    End If


                                    conn.Close()
                                    conn.Dispose()

                                    myConnection.Close()
                                    myConnection.Dispose()

                                    Return "You must choose a " & name & " for " & theItemName & "."

                                End If


                            End If

                        Else

                            'Optionset includes condiments, this needs to be checked
                            'differently (multiplied min quantity by the number of items to ascertain)

                            Dim minRequired As Integer = Query.SelectInteger(SQL, 4)

                            ' minRequired (the quantity column) is read just above, before SQL is
                            ' overwritten by the multiset lookup. Moving that read below the
                            ' reassignment would query the wrong table.
                            Dim iMultiples As Integer = 0

                            'Check if the optionset is made of sides and combos.
                            SQL = "SELECT multiset FROM menu_optionsets WHERE optionset_id = '" & myReader.GetValue(0) & "'"
                            ' For a multiset, each chosen option is weighted by its multiset
                            ' value. Otherwise the quantities are simply summed.
                            If (Query.SelectString(SQL, 0) = "Y") Then
                                'We want to perform a different query: we need to get the value of the multiple size items in pending_options.

                                SQL = "SELECT qty_mod, optionID FROM pending_options WHERE unique_id = '" & itemRow("unique_id") & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id = '" & myReader.GetValue(0) & "')"

                                ' A second connection is needed because myReader still has an open
                                ' reader on myConnection. A SqlConnection allows only one open
                                ' reader unless multiple active result sets are enabled.
                                Dim myConnection2 As SqlConnection

                                Try

                                    myConnection2 = New SqlConnection(myConnString)
                                    myConnection2.Open()

                                    Dim multiMyCommand As New SqlCommand(SQL, myConnection2)
                                    Dim multiMyReader As SqlDataReader = multiMyCommand.ExecuteReader()

                                    ' Each chosen option counts qty_mod times its multiset value.
                                    ' For example, qty 1 of an option worth 2 plus qty 1 of an
                                    ' option worth 1 gives 3. With quantity 4, that total still
                                    ' fails the check.
                                    While multiMyReader.Read() = True
                                        'Get the multiset multiplier.
                                        SQL = "SELECT value FROM menu_multisets WHERE multiset_id IN (SELECT multiset_id FROM menu_options WHERE option_id = " & multiMyReader.GetValue(1) & ")"

                                        'Add the quantity of this item with its assigned multiplier to the total of multiples.
                                        iMultiples += (multiMyReader.GetValue(0) * Query.SelectInteger(SQL, 0))
                                    End While

                                    multiMyReader.Close()
                                    multiMyCommand.Dispose()
                                    myConnection2.Close()
                                    myConnection2.Dispose()

                                Catch ex As Exception
                                    ' After a failure, the partial total gathered so far is still
                                    ' compared against minRequired below.
                                    ErrorLog.AppEventLog(ex, SQL)
                                    myConnection2.Dispose()
                                End Try
                            Else
                                'If it's not a multiset optionset then default back to original query.
                                SQL = "SELECT SUM(qty_mod) FROM pending_options WHERE unique_id = '" & itemRow("unique_id") & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id = '" & myReader.GetValue(0) & "') "
                                ' Plain total of qty_mod across every chosen option in this set.
                                iMultiples = Query.SelectInteger(SQL, 0)
                            End If

                            ' minRequired here is the optionset's quantity, so the check fails
                            ' while the weighted or summed total is still below it.
                            If iMultiples < minRequired Then

                                Dim theItemName As String = itemRow("item_name")

                                If skipPopulate = False Then
                                    ' We need to setup the pages
                                    Dim choosingOptionset As Integer = myReader.GetValue(0)

                                    SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & itemRow("itemID") & "'"
                                    Dim menuID As Integer = Query.SelectInteger(SQL, 0)

                                    ' Set the uniqueID that we will want to populate options with
                                    uniqueID = itemRow("unique_id")

                                    ' Populate Options (for the actual item not the condiment) if thing is null
                                    Dim itemID As Integer = itemRow("itemID")

                                    PopulateOptions(itemID)
                                    ' The five page columns map one to one to btnPage1 through
                                    ' btnPage5 for the item's menu.
                                    SQL = "SELECT page1, page2, page3, page4, page5 FROM menu_menus_pages WHERE menu_id = " & menuID
                                    btnPage1.Text = Query.SelectString(SQL, 0)
                                    btnPage2.Text = Query.SelectString(SQL, 1)
                                    btnPage3.Text = Query.SelectString(SQL, 2)
                                    btnPage4.Text = Query.SelectString(SQL, 3)
                                    btnPage5.Text = Query.SelectString(SQL, 4)

                                    pnlSubItemPages.Visible = True

                                    ' Condiment-quantity sets also load the menu's items and show
                                    ' the sub-item pages, which the size branches do not.
                                    PopulateItems(menuID)

                                    For Each btn In btnSizeTypeList
                                        If btn.Text = name Then
                                            btn.PerformClick()
                                            pnlOptions.Visible = True

                                            myConnection.Close()
                                            myConnection.Dispose()
                                            Return "You must choose the correct quantity of " & name & " for " & theItemName & "."

                                        End If
                                    Next


                                End If

                                conn.Close()
                                conn.Dispose()

                                myConnection.Close()
                                myConnection.Dispose()

                                Return "You must choose the correct quantity of " & name & " for " & theItemName & "."
                            End If

                        End If

                    End If

                End While


                ' Close connection
                myReader.Close()
                myCommand.Dispose()


                myConnection.Close()
                myConnection.Dispose()

            Catch myerror As SqlClient.SqlException

                Using msg As New frmDialog(myerror.Message)
                    msg.ShowDialog()
                End Using

                ErrorLog.AppEventLog(myerror, "")

                ' Only SqlException is caught here. The message is shown and logged, and checking
                ' moves on to the next cart row. Other exception types propagate to the caller.
                myConnection.Dispose()
            End Try


        Next

        Dim foundNewItems() As DataRow

        ' Options chosen on the order can carry their own required optionsets, looked up through
        ' menu_option2optionset.
        foundNewItems = cartOptions.Select("id = " & orderID)

        For Each itemOptionRow As DataRow In foundNewItems

            Dim myConnection As SqlConnection = New SqlConnection(myConnString)
            Dim myCommand As SqlCommand
            Dim myReader As SqlDataReader

            ' Query for Required
            Dim optionsetQuery As String = "SELECT optionset_id FROM menu_option2optionset WHERE option_id = @optionID"


            Try
                myConnection.Open()

                myCommand = New SqlCommand(optionsetQuery, myConnection)
                myCommand.Parameters.AddWithValue("@optionID", itemOptionRow("optionID"))

                myReader = myCommand.ExecuteReader()

                While myReader.Read() = True

                    'Get the itemID of pending order
                    SQL = "SELECT itemID FROM pending_order WHERE unique_id = " & itemOptionRow("unique_id")
                    ' The option row's unique_id points to its pending_order line. That line's
                    ' itemID supplies the menu and the options page, while the messages name the
                    ' option itself.
                    Dim itemID As Integer = Query.SelectInteger(SQL, 0)

                    SQL = "SELECT required, optionset_name, optionset_id, type, quantity, multiples, max_multiple FROM menu_optionsets WHERE optionset_id = '" & myReader.GetValue(0) & "' AND (type = 'S' OR type = 'W') " & typeWhere

                    Dim name As String = Query.SelectString(SQL, 1)

                    ' Check if it is required
                    If (Query.SelectString(SQL, 0) = "Y") Then


                        ' If it is required, we need to check if it's a size option or the condiment included
                        If (Query.SelectString(SQL, 3) <> "W") Then


                            ' Optionset is required, but can have multiples. This could be 1 or 2 sides
                            If (Query.SelectString(SQL, 5) = "Y" And Query.SelectString(SQL, 3) = "S") Then

                                ' Get how many must be selected
                                Dim minRequired As Integer = Query.SelectInteger(SQL, 6)  ' If it's "multiple", this is the minimum required

                                ' Same counting as for items, keyed by the option row's unique_id.
                                SQL = "SELECT SUM(qty_mod) FROM pending_options WHERE unique_id = '" & itemOptionRow("unique_id") & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id = '" & myReader.GetValue(0) & "')"

                                ' If Required Items < minRequired Items
                                ' Then "You must choose aleast 2 sides for the whole meal"
                                If (Query.SelectInteger(SQL, 0) < minRequired) Then

                                    ' Messages for option rows name the option, not its parent
                                    ' item.
                                    Dim theItemName As String = itemOptionRow("option_name")
                                    If skipPopulate = False Then
                                        Dim choosingOptionset As Integer = myReader.GetValue(0)

                                        SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & itemID & "'"
                                        Dim menuID As Integer = Query.SelectInteger(SQL, 0)

                                        uniqueID = itemOptionRow("unique_id")

                                        ' Opens the parent item's options, since itemID came from
                                        ' the pending_order line.
                                        PopulateOptions(itemID)

                                        For Each btn As Button In btnSizeTypeList
                                            If btn.Text = name Then        ' Begin choosing in menu items
                                                btn.PerformClick()
                                                pnlOptions.Visible = True     ' If this is null and not all options is selected it will show the options panel
                                                myConnection.Close()
                                                myConnection.Dispose()
                                                Return "You must choose " & minRequired & " " & name & " for " & theItemName & "."
                                            End If
                                        Next

                                    End If

                                    conn.Close()
                                    conn.Dispose()

                                    myConnection.Close()
                                    myConnection.Dispose()

                                    Return "You must choose " & minRequired & " " & name & " for " & theItemName & "."

                                End If

                            Else

                                SQL = "SELECT optionID FROM pending_options WHERE unique_id = '" & itemOptionRow("unique_id") & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id = '" & myReader.GetValue(0) & "')"

                                Dim found As Integer = 0

                                found = Query.SelectInteger(SQL, 0)

                                ' If we dont find it, then there is a required modifier/size for this item
                                If (found = 0) Then

                                    Dim theItemName As String = itemOptionRow("option_name")

                                    If skipPopulate = False Then
                                        ' Open the optionset associated with this item based on required
                                        Dim choosingOptionset As Integer = myReader.GetValue(0)

                                        SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & itemID & "'"
                                        Dim menuID As Integer = Query.SelectInteger(SQL, 0)

                                        ' Set the uniqueID that we will want to populate options with
                                        uniqueID = itemOptionRow("unique_id")

                                        ' Populate Options (for the actual item not the condiment) if thing is null
                                        PopulateOptions(itemID)

                                        For Each btn As Button In btnSizeTypeList
                                            If btn.Text = name Then        ' Begin choosing in menu items
                                                btn.PerformClick()
                                                pnlOptions.Visible = True     ' If this is null and not all options is selected it will show the options panel
                                                myConnection.Close()
                                                myConnection.Dispose()
                                                Return "You must choose a " & name & " for " & theItemName & "."
                                            End If
                                        Next

                                    End If

                                    conn.Close()
                                    conn.Dispose()

                                    myConnection.Close()
                                    myConnection.Dispose()

                                    Return "You must choose a " & name & " for " & theItemName & "."
                                End If

                            End If

                        Else

                            'Optionset includes condiments, this needs to be checked
                            'differently (multiplied min quantity by the number of items to ascertain)

                            Dim minRequired As Integer = Query.SelectInteger(SQL, 4)

                            Dim iMultiples As Integer = 0

                            'Check if the optionset is made of sides and combos.
                            SQL = "SELECT multiset FROM menu_optionsets WHERE optionset_id = '" & myReader.GetValue(0) & "'"
                            If (Query.SelectString(SQL, 0) = "Y") Then
                                'We want to perform a different query: we need to get the value of the multiple size items in pending_options.

                                SQL = "SELECT qty_mod, optionID FROM pending_options WHERE unique_id = '" & itemOptionRow("unique_id") & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id = '" & myReader.GetValue(0) & "')"

                                Dim myConnection2 As SqlConnection

                                Try

                                    myConnection2 = New SqlConnection(myConnString)
                                    myConnection2.Open()

                                    Dim multiMyCommand As New SqlCommand(SQL, myConnection2)
                                    Dim multiMyReader As SqlDataReader = multiMyCommand.ExecuteReader()

                                    ' Same weighting as for items: qty_mod times the option's
                                    ' multiset value.
                                    While multiMyReader.Read() = True
                                        'Get the multiset multiplier.
                                        SQL = "SELECT value FROM menu_multisets WHERE multiset_id IN (SELECT multiset_id FROM menu_options WHERE option_id = " & multiMyReader.GetValue(1) & ")"

                                        'Add the quantity of this item with its assigned multiplier to the total of multiples.
                                        iMultiples += (multiMyReader.GetValue(0) * Query.SelectInteger(SQL, 0))
                                    End While

                                    multiMyReader.Close()
                                    multiMyCommand.Dispose()
                                    myConnection2.Close()
                                    myConnection2.Dispose()

                                Catch ex As Exception
                                    ' As with items, the partial total is still compared below
                                    ' after a failure.
                                    ErrorLog.AppEventLog(ex, SQL)
                                    myConnection2.Dispose()
                                End Try
                            Else
                                'If it's not a multiset optionset then default back to original query.
                                SQL = "SELECT SUM(qty_mod) FROM pending_options WHERE unique_id = '" & itemOptionRow("unique_id") & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id = '" & myReader.GetValue(0) & "') "
                                iMultiples = Query.SelectInteger(SQL, 0)
                            End If


                            ' minRequired here is the optionset's quantity, so the check fails
                            ' while the weighted or summed total is still below it.
                            If iMultiples < minRequired Then

                                Dim theItemName As String = itemOptionRow("option_name")
                                If skipPopulate = False Then
                                    ' We need to setup the pages
                                    Dim choosingOptionset As Integer = myReader.GetValue(0)

                                    SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & itemID & "'"
                                    Dim menuID As Integer = Query.SelectInteger(SQL, 0)

                                    ' Set the uniqueID that we will want to populate options with
                                    uniqueID = itemOptionRow("unique_id")

                                    ' Populate Options (for the actual item not the condiment) if thing is null
                                    PopulateOptions(itemID)

                                    ' Load the sub item pages
                                    SQL = "SELECT page1, page2, page3, page4, page5 FROM menu_menus_pages WHERE menu_id = " & menuID
                                    btnPage1.Text = Query.SelectString(SQL, 0)
                                    btnPage2.Text = Query.SelectString(SQL, 1)
                                    btnPage3.Text = Query.SelectString(SQL, 2)
                                    btnPage4.Text = Query.SelectString(SQL, 3)
                                    btnPage5.Text = Query.SelectString(SQL, 4)

                                    pnlSubItemPages.Visible = True

                                    PopulateItems(menuID)


                                    For Each btn In btnSizeTypeList
                                        If btn.Text = name Then
                                            btn.PerformClick()
                                            pnlOptions.Visible = True


                                            myConnection.Close()
                                            myConnection.Dispose()
                                            Return "You must choose the correct quantity of " & name & " for " & theItemName & "."

                                        End If
                                    Next

                                End If

                                conn.Close()
                                conn.Dispose()

                                myConnection.Close()
                                myConnection.Dispose()

                                Return "You must choose the correct quantity of " & name & " for " & theItemName & "."
                            End If

                        End If

                    End If

                End While

                ' Close connection
                myReader.Close()
                myCommand.Dispose()

                myConnection.Close()
                myConnection.Dispose()

            Catch myerror As SqlClient.SqlException

                Using msg As New frmDialog(myerror.Message)
                    msg.ShowDialog()
                End Using

                ErrorLog.AppEventLog(myerror, "")

                ' Only SqlException is caught. After logging, checking moves on to the next option
                ' row.
                myConnection.Dispose()
            End Try

        Next

        ' An empty string means every required optionset for the order's items and options is
        ' satisfied.
        Return ""

    End Function

End Class
