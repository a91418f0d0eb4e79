' Reprints kitchen tickets for edited order lines, and removes, comps or reprices the order items
' whose unique IDs are held in UniqueIDList. EditItemPrint finds a pending_order row of the
' current order marked printed = 'E'. The kitchen_edit_ticket setting then chooses between a
' cancel ticket and an edit ticket. Printer destinations come from My.Settings according to the
' order's method code, and the row's printed flag is updated afterwards. removeItems, compItems
' and priceItems each walk the shared UniqueIDList, which must be filled before they are called.
' They also read shared form state (orderID, userID, ticketID, tableID, method) and reuse the
' shared SQL field for every statement.
Imports DPFPDevNET
Imports DPFPEngNET
Imports DPFPShrNET
Imports DPFPVerNET

Imports GalleTia
Imports MySql.Data.MySqlClient

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only rows of the current orderID whose printed flag is 'E' are considered. The kitchen_id of
    ''' the first such row identifies the ticket, and every later UPDATE targets all rows sharing
    ''' that kitchen_id.
    ''' </summary>
    Private Sub EditItemPrint()

        SQL = "SELECT TOP 1 kitchen_id FROM pending_order WHERE id = " & orderID & " AND printed = 'E' "
        ' When no row is marked 'E', the method does nothing: nothing is printed and no flag
        ' changes.
        If Query.NumRows(SQL) > 0 Then
            Dim kitchenID As Integer = Query.SelectInteger(SQL, 0)
            ' The setting is read again at each check. 'Y' and 'P' both lead to the cancel-ticket
            ' path and 'T' leads to the edit-ticket path. Any other value prints nothing and
            ' leaves the rows marked 'E'.
            If Query.GetSetting("kitchen_edit_ticket", "settings_pos", False, "") = "Y" Or Query.GetSetting("kitchen_edit_ticket", "settings_pos", False, "") = "P" Then
                If Query.GetSetting("kitchen_edit_ticket", "settings_pos", False, "") = "P" Then
                    ' With 'P' the user is asked first. Any answer other than Yes marks every row
                    ' of this kitchen ticket as printed 'Y' and returns. The rows then leave the
                    ' 'E' state without a voided ticket being sent, so the prompt does not come
                    ' back for them.
                    Using Confirm As New frmConfirm("Send voided ticket to kitchen?", False, "", "")
                        If Confirm.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                            SQL = "UPDATE pending_order SET printed = 'Y' WHERE kitchen_id = " & kitchenID
                            Query.NonQuery(SQL)
                            Return
                        End If
                    End Using
                End If
                ' A kitchen_id of 0 skips printing and the status update, so the rows stay marked
                ' 'E'.
                If Not kitchenID = 0 Then
                    ' The array has ten slots (indexes 0 to 9), so numPrinters must not exceed 10.
                    ' Slot i holds the text for printer number i + 1. For example, with
                    ' numPrinters = 3, slots 0 to 2 are filled for printers 1 to 3 and the rest
                    ' stay Nothing.
                    Dim printout(9) As String

                    For i = 0 To CInt(My.Settings.numPrinters - 1)
                        printout(i) = Order.CreateKitchenCancelByTicket(CInt(orderID), i + 1, kitchenID)
                    Next

                    ' Despite the dinein prefix, these hold the per-printer setting for whichever
                    ' order method applies. If method matches none of the cases, all ten stay
                    ' Nothing when passed to PrintKitchen.
                    Dim dinein_p1 As String
                    Dim dinein_p2 As String
                    Dim dinein_p3 As String
                    Dim dinein_p4 As String
                    Dim dinein_p5 As String
                    Dim dinein_p6 As String
                    Dim dinein_p7 As String
                    Dim dinein_p8 As String
                    Dim dinein_p9 As String
                    Dim dinein_p10 As String

                    ' The method code selects one group of ten printer settings: D dine-in, T
                    ' takeout, V delivery, L table, B bar, F for-here, G to-go, U drive-thru.
                    Select Case method
                        Case "D"
                            dinein_p1 = My.Settings.printer1_dinein
                            dinein_p2 = My.Settings.printer2_dinein
                            dinein_p3 = My.Settings.printer3_dinein
                            dinein_p4 = My.Settings.printer4_dinein
                            dinein_p5 = My.Settings.printer5_dinein
                            dinein_p6 = My.Settings.printer6_dinein
                            dinein_p7 = My.Settings.printer7_dinein
                            dinein_p8 = My.Settings.printer8_dinein
                            dinein_p9 = My.Settings.printer9_dinein
                            dinein_p10 = My.Settings.printer10_dinein
                        Case "T"
                            dinein_p1 = My.Settings.printer1_takeout
                            dinein_p2 = My.Settings.printer2_takeout
                            dinein_p3 = My.Settings.printer3_takeout
                            dinein_p4 = My.Settings.printer4_takeout
                            dinein_p5 = My.Settings.printer5_takeout
                            dinein_p6 = My.Settings.printer6_takeout
                            dinein_p7 = My.Settings.printer7_takeout
                            dinein_p8 = My.Settings.printer8_takeout
                            dinein_p9 = My.Settings.printer9_takeout
                            dinein_p10 = My.Settings.printer10_takeout
                        Case "V"
                            dinein_p1 = My.Settings.printer1_delivery
                            dinein_p2 = My.Settings.printer2_delivery
                            dinein_p3 = My.Settings.printer3_delivery
                            dinein_p4 = My.Settings.printer4_delivery
                            dinein_p5 = My.Settings.printer5_delivery
                            dinein_p6 = My.Settings.printer6_delivery
                            dinein_p7 = My.Settings.printer7_delivery
                            dinein_p8 = My.Settings.printer8_delivery
                            dinein_p9 = My.Settings.printer9_delivery
                            dinein_p10 = My.Settings.printer10_delivery
                        Case "L"
                            dinein_p1 = My.Settings.printer1_table
                            dinein_p2 = My.Settings.printer2_table
                            dinein_p3 = My.Settings.printer3_table
                            dinein_p4 = My.Settings.printer4_table
                            dinein_p5 = My.Settings.printer5_table
                            dinein_p6 = My.Settings.printer6_table
                            dinein_p7 = My.Settings.printer7_table
                            dinein_p8 = My.Settings.printer8_table
                            dinein_p9 = My.Settings.printer9_table
                            dinein_p10 = My.Settings.printer10_table
                        Case "B"
                            dinein_p1 = My.Settings.printer1_bar
                            dinein_p2 = My.Settings.printer2_bar
                            dinein_p3 = My.Settings.printer3_bar
                            dinein_p4 = My.Settings.printer4_bar
                            dinein_p5 = My.Settings.printer5_bar
                            dinein_p6 = My.Settings.printer6_bar
                            dinein_p7 = My.Settings.printer7_bar
                            dinein_p8 = My.Settings.printer8_bar
                            dinein_p9 = My.Settings.printer9_bar
                            dinein_p10 = My.Settings.printer10_bar
                        Case "F"
                            dinein_p1 = My.Settings.printer1_forhere
                            dinein_p2 = My.Settings.printer2_forhere
                            dinein_p3 = My.Settings.printer3_forhere
                            dinein_p4 = My.Settings.printer4_forhere
                            dinein_p5 = My.Settings.printer5_forhere
                            dinein_p6 = My.Settings.printer6_forhere
                            dinein_p7 = My.Settings.printer7_forhere
                            dinein_p8 = My.Settings.printer8_forhere
                            dinein_p9 = My.Settings.printer9_forhere
                            dinein_p10 = My.Settings.printer10_forhere
                        Case "G"
                            dinein_p1 = My.Settings.printer1_togo
                            dinein_p2 = My.Settings.printer2_togo
                            dinein_p3 = My.Settings.printer3_togo
                            dinein_p4 = My.Settings.printer4_togo
                            dinein_p5 = My.Settings.printer5_togo
                            dinein_p6 = My.Settings.printer6_togo
                            dinein_p7 = My.Settings.printer7_togo
                            dinein_p8 = My.Settings.printer8_togo
                            dinein_p9 = My.Settings.printer9_togo
                            dinein_p10 = My.Settings.printer10_togo
                        Case "U"
                            dinein_p1 = My.Settings.printer1_drivethru
                            dinein_p2 = My.Settings.printer2_drivethru
                            dinein_p3 = My.Settings.printer3_drivethru
                            dinein_p4 = My.Settings.printer4_drivethru
                            dinein_p5 = My.Settings.printer5_drivethru
                            dinein_p6 = My.Settings.printer6_drivethru
                            dinein_p7 = My.Settings.printer7_drivethru
                            dinein_p8 = My.Settings.printer8_drivethru
                            dinein_p9 = My.Settings.printer9_drivethru
                            dinein_p10 = My.Settings.printer10_drivethru
                    End Select

                    ' The ticket texts reach the printer code through Printers._Receipt, not as an
                    ' argument, so this assignment has to come before PrintKitchen.
                    Printers._Receipt = printout
                    Printers.PrintKitchen(My.Settings.numPrinters, dinein_p1, dinein_p2, dinein_p3, dinein_p4, dinein_p5, dinein_p6, dinein_p7, dinein_p8, dinein_p9, dinein_p10, My.Settings.terminal, kitchenID, 0)

                    ' After a cancel ticket the rows are set to 'N', whereas the edit-ticket path
                    ' below sets them to 'Y'.
                    SQL = "UPDATE pending_order SET printed = 'N' WHERE kitchen_id = " & kitchenID
                    Query.NonQuery(SQL)
                End If
            ElseIf Query.GetSetting("kitchen_edit_ticket", "settings_pos", False, "") = "T" Then
                If Not kitchenID = 0 Then
                    Dim printout(9) As String

                    ' Slot i again holds printer number i + 1, bounded by the same ten-slot array.
                    For i = 0 To CInt(My.Settings.numPrinters - 1)
                        printout(i) = Order.CreateKitchenEditByTicket(CInt(orderID), i + 1, kitchenID)
                    Next

                    Dim dinein_p1 As String
                    Dim dinein_p2 As String
                    Dim dinein_p3 As String
                    Dim dinein_p4 As String
                    Dim dinein_p5 As String
                    Dim dinein_p6 As String
                    Dim dinein_p7 As String
                    Dim dinein_p8 As String
                    Dim dinein_p9 As String
                    Dim dinein_p10 As String

                    ' Identical method-to-settings mapping as in the cancel path. Any change to
                    ' the printer settings must be made in both Select blocks.
                    Select Case method
                        Case "D"
                            dinein_p1 = My.Settings.printer1_dinein
                            dinein_p2 = My.Settings.printer2_dinein
                            dinein_p3 = My.Settings.printer3_dinein
                            dinein_p4 = My.Settings.printer4_dinein
                            dinein_p5 = My.Settings.printer5_dinein
                            dinein_p6 = My.Settings.printer6_dinein
                            dinein_p7 = My.Settings.printer7_dinein
                            dinein_p8 = My.Settings.printer8_dinein
                            dinein_p9 = My.Settings.printer9_dinein
                            dinein_p10 = My.Settings.printer10_dinein
                        Case "T"
                            dinein_p1 = My.Settings.printer1_takeout
                            dinein_p2 = My.Settings.printer2_takeout
                            dinein_p3 = My.Settings.printer3_takeout
                            dinein_p4 = My.Settings.printer4_takeout
                            dinein_p5 = My.Settings.printer5_takeout
                            dinein_p6 = My.Settings.printer6_takeout
                            dinein_p7 = My.Settings.printer7_takeout
                            dinein_p8 = My.Settings.printer8_takeout
                            dinein_p9 = My.Settings.printer9_takeout
                            dinein_p10 = My.Settings.printer10_takeout
                        Case "V"
                            dinein_p1 = My.Settings.printer1_delivery
                            dinein_p2 = My.Settings.printer2_delivery
                            dinein_p3 = My.Settings.printer3_delivery
                            dinein_p4 = My.Settings.printer4_delivery
                            dinein_p5 = My.Settings.printer5_delivery
                            dinein_p6 = My.Settings.printer6_delivery
                            dinein_p7 = My.Settings.printer7_delivery
                            dinein_p8 = My.Settings.printer8_delivery
                            dinein_p9 = My.Settings.printer9_delivery
                            dinein_p10 = My.Settings.printer10_delivery
                        Case "L"
                            dinein_p1 = My.Settings.printer1_table
                            dinein_p2 = My.Settings.printer2_table
                            dinein_p3 = My.Settings.printer3_table
                            dinein_p4 = My.Settings.printer4_table
                            dinein_p5 = My.Settings.printer5_table
                            dinein_p6 = My.Settings.printer6_table
                            dinein_p7 = My.Settings.printer7_table
                            dinein_p8 = My.Settings.printer8_table
                            dinein_p9 = My.Settings.printer9_table
                            dinein_p10 = My.Settings.printer10_table
                        Case "B"
                            dinein_p1 = My.Settings.printer1_bar
                            dinein_p2 = My.Settings.printer2_bar
                            dinein_p3 = My.Settings.printer3_bar
                            dinein_p4 = My.Settings.printer4_bar
                            dinein_p5 = My.Settings.printer5_bar
                            dinein_p6 = My.Settings.printer6_bar
                            dinein_p7 = My.Settings.printer7_bar
                            dinein_p8 = My.Settings.printer8_bar
                            dinein_p9 = My.Settings.printer9_bar
                            dinein_p10 = My.Settings.printer10_bar
                        Case "F"
                            dinein_p1 = My.Settings.printer1_forhere
                            dinein_p2 = My.Settings.printer2_forhere
                            dinein_p3 = My.Settings.printer3_forhere
                            dinein_p4 = My.Settings.printer4_forhere
                            dinein_p5 = My.Settings.printer5_forhere
                            dinein_p6 = My.Settings.printer6_forhere
                            dinein_p7 = My.Settings.printer7_forhere
                            dinein_p8 = My.Settings.printer8_forhere
                            dinein_p9 = My.Settings.printer9_forhere
                            dinein_p10 = My.Settings.printer10_forhere
                        Case "G"
                            dinein_p1 = My.Settings.printer1_togo
                            dinein_p2 = My.Settings.printer2_togo
                            dinein_p3 = My.Settings.printer3_togo
                            dinein_p4 = My.Settings.printer4_togo
                            dinein_p5 = My.Settings.printer5_togo
                            dinein_p6 = My.Settings.printer6_togo
                            dinein_p7 = My.Settings.printer7_togo
                            dinein_p8 = My.Settings.printer8_togo
                            dinein_p9 = My.Settings.printer9_togo
                            dinein_p10 = My.Settings.printer10_togo
                        Case "U"
                            dinein_p1 = My.Settings.printer1_drivethru
                            dinein_p2 = My.Settings.printer2_drivethru
                            dinein_p3 = My.Settings.printer3_drivethru
                            dinein_p4 = My.Settings.printer4_drivethru
                            dinein_p5 = My.Settings.printer5_drivethru
                            dinein_p6 = My.Settings.printer6_drivethru
                            dinein_p7 = My.Settings.printer7_drivethru
                            dinein_p8 = My.Settings.printer8_drivethru
                            dinein_p9 = My.Settings.printer9_drivethru
                            dinein_p10 = My.Settings.printer10_drivethru
                    End Select

                    ' As above, the texts must be stored on Printers._Receipt before PrintKitchen
                    ' is called.
                    Printers._Receipt = printout
                    Printers.PrintKitchen(My.Settings.numPrinters, dinein_p1, dinein_p2, dinein_p3, dinein_p4, dinein_p5, dinein_p6, dinein_p7, dinein_p8, dinein_p9, dinein_p10, My.Settings.terminal, kitchenID, 0)

                    ' Marks every row of this kitchen ticket as printed, which clears the 'E'
                    ' state that selected it.
                    SQL = "UPDATE pending_order SET printed = 'Y' WHERE kitchen_id = " & kitchenID
                    Query.NonQuery(SQL)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Joins UniqueIDList into a parenthesized, comma-separated string. For IDs 4, 9 and 12 the
    ''' result is "(4, 9, 12)".
    ''' </summary>
    Friend Function formatUniqueIDList() As String
        Dim formattedList As String
        For Each uniqueID As Integer In UniqueIDList
            ' formattedList starts as Nothing, and VB compares Nothing equal to "", so the first
            ' ID opens the parenthesis and later IDs add ", " first. With an empty list the loop
            ' never runs and the result is just ")".
            If formattedList = "" Then
                formattedList = "("
            Else
                formattedList = formattedList & ", "
            End If

            formattedList = formattedList & uniqueID
        Next
        formattedList = formattedList & ")"

        Return formattedList
    End Function

    ''' <summary>
    ''' For each selected item this logs a removal with the item's full price, notifies when the
    ''' item had already been printed, and then removes it. reason and reasonNote go into the log,
    ''' and managerID goes to the notification.
    ''' </summary>
    Friend Sub removeItems(reason As String, reasonNote As String, managerID As Integer)

        For Each unique_id As Integer In UniqueIDList
            ' Local time as a 14-digit yyyyMMddHHmmss string, stored in the date column.
            ' datetime_removed is filled separately by the database's CURRENT_TIMESTAMP.
            Dim insertedTime = Format(Now, "yyyyMMddHHmmss")

            ' The item's base price, item ID and printed flag are read before RemoveItemPrint and
            ' Cart.RemoveItem run for this ID.
            SQL = "SELECT price, itemID, printed FROM pending_order WHERE unique_id = '" & unique_id & "'"
            Dim price As Decimal = Query.SelectDecimal(SQL, 0)
            Dim itemID As Integer = Query.SelectInteger(SQL, 1)
            Dim printed As String = Query.SelectString(SQL, 2)

            ' Option prices are added to the base price, so the logged and notified amount covers
            ' the whole item. For example, a price of 8.50 with options summing to 1.25 gives
            ' 9.75.
            SQL = "SELECT SUM(price) AS options FROM pending_options WHERE unique_id = '" & unique_id & "'"
            Dim options_price As Decimal = Query.SelectDecimal(SQL, 0)

            ' Only items already sent to the kitchen ('Y') raise a removal notification. Unprinted
            ' items are still logged but raise no notification.
            If printed = "Y" Then
                Notifications.SendNotification("removal", price + options_price, managerID, 0, 0D)
            End If

            ' Free-text reason and note go through Query.EscapeString. The numeric values are
            ' concatenated directly, so the value logged is price + options_price as it is turned
            ' into text.
            SQL = "INSERT INTO orders_removals (employee_id, price, date, item_id, printed, reason, order_id, ticket, notes, datetime_removed) VALUES ('" & userID & "','" & price + options_price & "','" & insertedTime & "','" & itemID & "','" & printed & "','" & Query.EscapeString(reason) & "','" & orderID & "','" & ticketID & "','" & Query.EscapeString(reasonNote) & "', CURRENT_TIMESTAMP)"
            Query.NonQuery(SQL)

            ' The kitchen removal print is sent before the item is taken out of the cart, on each
            ' pass of the loop.
            RemoveItemPrint(unique_id)
            Cart.RemoveItem(unique_id)
        Next
    End Sub

    ''' <summary>
    ''' Hands each selected item to Cart.CompItem with the same comp value, manager, current user,
    ''' reason, table and note. How the comp is applied and recorded is up to Cart.
    ''' </summary>
    Friend Sub compItems(reason As String, reasonNote As String, managerID As Integer, comp As Integer)
        For Each unique_id As Integer In UniqueIDList
            Cart.CompItem(unique_id, comp, managerID, userID, reason, tableID, reasonNote)
        Next
    End Sub

    ''' <summary>
    ''' price is the desired total for the item including its options. The base price is set so that
    ''' base plus options equals it, and the difference from the old base is logged as a comp.
    ''' </summary>
    Friend Sub priceItems(reason As String, reasonNote As String, managerID As Integer, price As Decimal)
        For Each unique_id As Integer In UniqueIDList
            SQL = "SELECT itemID FROM pending_order WHERE unique_id = '" & unique_id & "'"
            Dim itemID As Integer = Query.SelectInteger(SQL, 0)

            Dim insertedTime = Format(Now, "yyyyMMddHHmmss")

            ' cartPrice is read before the UPDATE below, so it holds the old base price. Reading
            ' it afterwards would make compAmount always zero.
            SQL = "SELECT price, itemID FROM pending_order WHERE unique_id = '" & unique_id & "'"
            Dim cartPrice As Decimal = Query.SelectDecimal(SQL, 0)

            SQL = "SELECT SUM(price) AS options FROM pending_options WHERE unique_id = '" & unique_id & "'"
            Dim options_price As Decimal = Query.SelectDecimal(SQL, 0)

            ' For example, if price is 10.00 and the options sum to 2.50, the base becomes 7.50.
            ' If options exceed the requested price, the new base is negative.
            Dim newPrice = (price - options_price)

            SQL = "UPDATE pending_order SET price = '" & newPrice & "' WHERE unique_id = '" & unique_id & "'"
            Query.NonQuery(SQL)

            ' Negative when the price is lowered and positive when it is raised. Continuing the
            ' example, an old base of 9.00 and a new base of 7.50 give -1.50.
            Dim compAmount = newPrice - cartPrice

            ' The table is recorded only for method "L". Every other method stores table_id 0.
            Dim compTable = tableID
            If Not method = "L" Then
                compTable = 0
            End If

            ' The notes column is prefixed with "Manual Price Adjustment " ahead of the escaped
            ' note, which marks these rows apart from other entries in orders_comps.
            SQL = "INSERT INTO orders_comps (manager_id, employee_id, comp, date, terminal, table_id, item_id, unique_id, reason, datetime_inserted, notes) VALUES ('" & managerID & "','" & userID & "','" & compAmount & "','" & insertedTime & "','" & My.Settings.terminal & "','" & compTable & "','" & itemID & "','" & unique_id & "','" & Query.EscapeString(reason) & "', CURRENT_TIMESTAMP, 'Manual Price Adjustment " & Query.EscapeString(reasonNote) & "')"
            Query.NonQuery(SQL)
        Next
    End Sub
End Class
