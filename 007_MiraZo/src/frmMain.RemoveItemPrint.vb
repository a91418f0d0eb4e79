' Marks one kitchen display item as cancelled and, when the POS settings allow it, prints
' cancellation tickets to the kitchen printers set up for the current order method. Control runs
' from a database update, through a settings check and a lookup of the item's kitchen_id, to
' building one ticket per configured printer. The printer names are then picked by the form-level
' method code and passed, with the tickets, to Printers.PrintKitchen. The form-level SQL, orderID
' and method values are used along the way, and afterwards the pending_order rows for that
' kitchen_id are flagged as not printed.
Imports System.Drawing.Printing
Imports System.Data.Odbc
Imports MySql.Data.MySqlClient
Imports System.IO.Ports


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' uniqueID is used as the key in both orders_kds_items and pending_order, so the same value
    ''' links the display row to its kitchen_id.
    ''' </summary>
    Private Sub RemoveItemPrint(ByVal uniqueID As Integer)
        Dim printer1 As String
        Dim printer2 As String
        Dim printer3 As String
        Dim printer4 As String
        Dim printer5 As String
        Dim printer6 As String
        Dim printer7 As String
        Dim printer8 As String
        Dim printer9 As String
        Dim printer10 As String
        Dim kitchenID As Integer
        Dim printP As Boolean
        Dim kitchenTickets As String()

        ' The status is set to 'X' before any print checks, so the item is cancelled on the
        ' display even when no ticket ends up printing. Because uniqueID is an Integer, the
        ' concatenation only ever adds digits to the statement.
        SQL = "UPDATE orders_kds_items SET status = 'X' WHERE unique_id = " & uniqueID
        Query.NonQuery(SQL)

        ' Printing goes ahead only when kitchen_edit_ticket is "Y" or "P", and any other value
        ' skips it. Or does not short-circuit, so GetSetting runs twice on every call.
        printP = Query.GetSetting("kitchen_edit_ticket", "settings_pos", False, "") = "Y" Or Query.GetSetting("kitchen_edit_ticket", "settings_pos", False, "") = "P"

        If printP Then

            SQL = "SELECT kitchen_id FROM pending_order WHERE unique_id = " & uniqueID
            ' 0 is passed as the fallback value, and the next line treats a kitchen_id of 0 as
            ' "nothing to print", so the method stops there.
            kitchenID = Query.SelectInteger(SQL, 0)

            printP = Not kitchenID = 0

            If printP Then

                ' Indices 0 to 9 give ten slots, one for each of printer1 to printer10. Slots at
                ' or above numPrinters stay Nothing.
                ReDim kitchenTickets(9)

                ' numPrinters goes through CDbl and then CInt. For example, a value of 3 makes i
                ' run from 0 to 2. A value of 0 gives an upper bound of -1, so the loop does not
                ' run.
                For i As Integer = 0 To CInt(CDbl(My.Settings.numPrinters) - 1)
                    ' Printer numbers are 1-based. Slot i holds the cancel ticket for printer i +
                    ' 1 on the current orderID and this kitchenID.
                    kitchenTickets(i) = Order.CreateKitchenCancelByTicket(CInt(orderID), i + 1, kitchenID)
                Next

                ' The method code chooses which group of ten printer settings to use. A code that
                ' matches no Case leaves all ten printer variables unassigned, and they are passed
                ' along as they are.
                Select Case method
                    Case "D"
                        printer1 = My.Settings.printer1_dinein
                        printer2 = My.Settings.printer2_dinein
                        printer3 = My.Settings.printer3_dinein
                        printer4 = My.Settings.printer4_dinein
                        printer5 = My.Settings.printer5_dinein
                        printer6 = My.Settings.printer6_dinein
                        printer7 = My.Settings.printer7_dinein
                        printer8 = My.Settings.printer8_dinein
                        printer9 = My.Settings.printer9_dinein
                        printer10 = My.Settings.printer10_dinein
                    Case "T"
                        printer1 = My.Settings.printer1_takeout
                        printer2 = My.Settings.printer2_takeout
                        printer3 = My.Settings.printer3_takeout
                        printer4 = My.Settings.printer4_takeout
                        printer5 = My.Settings.printer5_takeout
                        printer6 = My.Settings.printer6_takeout
                        printer7 = My.Settings.printer7_takeout
                        printer8 = My.Settings.printer8_takeout
                        printer9 = My.Settings.printer9_takeout
                        printer10 = My.Settings.printer10_takeout
                    Case "V"
                        printer1 = My.Settings.printer1_delivery
                        printer2 = My.Settings.printer2_delivery
                        printer3 = My.Settings.printer3_delivery
                        printer4 = My.Settings.printer4_delivery
                        printer5 = My.Settings.printer5_delivery
                        printer6 = My.Settings.printer6_delivery
                        printer7 = My.Settings.printer7_delivery
                        printer8 = My.Settings.printer8_delivery
                        printer9 = My.Settings.printer9_delivery
                        printer10 = My.Settings.printer10_delivery
                    Case "L"
                        printer1 = My.Settings.printer1_table
                        printer2 = My.Settings.printer2_table
                        printer3 = My.Settings.printer3_table
                        printer4 = My.Settings.printer4_table
                        printer5 = My.Settings.printer5_table
                        printer6 = My.Settings.printer6_table
                        printer7 = My.Settings.printer7_table
                        printer8 = My.Settings.printer8_table
                        printer9 = My.Settings.printer9_table
                        printer10 = My.Settings.printer10_table
                    Case "B"
                        printer1 = My.Settings.printer1_bar
                        printer2 = My.Settings.printer2_bar
                        printer3 = My.Settings.printer3_bar
                        printer4 = My.Settings.printer4_bar
                        printer5 = My.Settings.printer5_bar
                        printer6 = My.Settings.printer6_bar
                        printer7 = My.Settings.printer7_bar
                        printer8 = My.Settings.printer8_bar
                        printer9 = My.Settings.printer9_bar
                        printer10 = My.Settings.printer10_bar
                    Case "F"
                        printer1 = My.Settings.printer1_forhere
                        printer2 = My.Settings.printer2_forhere
                        printer3 = My.Settings.printer3_forhere
                        printer4 = My.Settings.printer4_forhere
                        printer5 = My.Settings.printer5_forhere
                        printer6 = My.Settings.printer6_forhere
                        printer7 = My.Settings.printer7_forhere
                        printer8 = My.Settings.printer8_forhere
                        printer9 = My.Settings.printer9_forhere
                        printer10 = My.Settings.printer10_forhere
                    Case "G"
                        printer1 = My.Settings.printer1_togo
                        printer2 = My.Settings.printer2_togo
                        printer3 = My.Settings.printer3_togo
                        printer4 = My.Settings.printer4_togo
                        printer5 = My.Settings.printer5_togo
                        printer6 = My.Settings.printer6_togo
                        printer7 = My.Settings.printer7_togo
                        printer8 = My.Settings.printer8_togo
                        printer9 = My.Settings.printer9_togo
                        printer10 = My.Settings.printer10_togo
                    Case "U"
                        printer1 = My.Settings.printer1_drivethru
                        printer2 = My.Settings.printer2_drivethru
                        printer3 = My.Settings.printer3_drivethru
                        printer4 = My.Settings.printer4_drivethru
                        printer5 = My.Settings.printer5_drivethru
                        printer6 = My.Settings.printer6_drivethru
                        printer7 = My.Settings.printer7_drivethru
                        printer8 = My.Settings.printer8_drivethru
                        printer9 = My.Settings.printer9_drivethru
                        printer10 = My.Settings.printer10_drivethru
                End Select

                ' The tickets must be placed on Printers._Receipt before PrintKitchen runs.
                ' PrintKitchen gets the same printer count, the ten names, the terminal and the
                ' kitchenID.
                Printers._Receipt = kitchenTickets
                Printers.PrintKitchen(CInt(My.Settings.numPrinters), printer1, printer2, printer3, printer4, printer5, printer6, printer7, printer8, printer9, printer10, My.Settings.terminal, kitchenID, 0)
                ' The reset to 'N' applies to every pending_order row that shares this kitchen_id,
                ' not only the row for uniqueID.
                SQL = "UPDATE pending_order SET printed = 'N' WHERE kitchen_id = " & kitchenID
                Query.NonQuery(SQL)
            End If
        End If

    End Sub

End Class
