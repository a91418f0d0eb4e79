' Builds plain-text printer output, with escape-prefixed format codes, for a report of employee
' item removals before send and for the item lines of a receipt. CreateEmpPreRemovalReport reads
' per-employee totals that calc fills in and returns the finished report. ShowReceiptItems appends
' to a caller's receipt string and running item count. It reads order rows through the shared
' mConn/mCommand/mReader fields and runs extra lookups through mQuery. The show_options setting
' controls how option prices are split between item lines and option lines.
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class Orders

    '07-09-2009
    Public Function CreateEmpPreRemovalReport(ByVal calc)
        Dim esc As New VB6.FixedLengthString(1)
        esc.Value = Chr(27)

        ' compilePreSIR must run first, since it fills the name, count and amount arrays read in
        ' the loop below.
        calc.compilePreSIR()

        Dim sl As String
        Dim w As Integer
        Dim empTotalCount As Integer
        Dim totalAmtRemoved As Double

        sl = esc.Value & "|cA" & esc.Value & "|3CEmployee Pre Send Item Removal Report" & vbCrLf & Format(Now(), "g") & vbCrLf & vbCrLf

        ' Any connection string containing "melratra_trainer" adds a training banner under the
        ' header.
        If InStr(mConnString, "melratra_trainer") Then
            sl = sl & vbCrLf & esc.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"
        End If

        sl = sl & esc.Value & "|N" & esc.Value & "|bC" & esc.Value & "|uC" & Me.MakePrintString(My.Settings.register_chars, "Employee (#)", "Amount") & vbCrLf

        empTotalCount = 0
        totalAmtRemoved = 0
        ' The bound is inclusive, so numEmps is read as the last valid index, not as a count.
        For w = 0 To calc.numEmps
            ' Employees with no name or a zero removal amount are skipped, and their counts are
            ' left out of the total.
            If Not IsNothing(calc.empNameArray(w)) And calc.todayEmpPreSIRArray(w) <> 0 Then
                sl = sl & esc.Value & "|N" & Me.MakePrintString(My.Settings.register_chars, calc.empNameArray(w) & "(" & calc.todayEmpPreSIRCount(w) & ")", Format(calc.todayEmpPreSIRArray(w), "c")) & vbCrLf

                empTotalCount = empTotalCount + calc.todayEmpPreSIRCount(w)
                totalAmtRemoved = totalAmtRemoved + calc.todayEmpPreSIRArray(w)
            End If
        Next

        ' The total line sums only the rows that were printed, e.g. counts 2 and 3 with amounts
        ' 4.50 and 6.00 print "Total(5)" and 10.50.
        sl = sl & vbCrLf & esc.Value & "|N" & esc.Value & "|bC" & Me.MakePrintString(My.Settings.register_chars, "Total(" & empTotalCount & ")", Format(totalAmtRemoved, "c")) & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & "|N"

        CreateEmpPreRemovalReport = sl

    End Function

    ''' <summary>
    ''' Appends the header and item lines for one order to receiptStr. It also adds each item's
    ''' quantity to cnt, so the caller's values carry over between calls.
    ''' </summary>
    Private Sub ShowReceiptItems(ByVal orderID As Integer, ByVal ticketID As Integer, ByRef receiptStr As String, ByRef cnt As Integer, ByVal chars As Integer)

        Dim esc As New VB6.FixedLengthString(1)
        Dim pID As Integer

        Dim sql As String
        Dim optAdd As String

        Dim show_options As String

        Dim x As Integer
        Dim strSpecName As String

        'get settings
        show_options = mQuery.GetSetting("show_options", "settings_pos", False, "")

        esc.Value = Chr(27)

        receiptStr = receiptStr & esc.Value & "|uC" & esc.Value & "|bC" & Me.MakePrintString(chars, "QTY  ITEM", "PRICE") & esc.Value & "|N" & vbCrLf

        x = 0

        'check if we are using the ticket setting
        optAdd = ""
        ' A ticketID of 0 selects every open item of the order, and any other value limits the
        ' rows to that ticket.
        If Not ticketID = 0 Then
            optAdd = " AND ticket = " & ticketID & ""
        End If

        ' Ordering by special_id keeps the items of one special together, which the header logic
        ' below depends on.
        sql = "SELECT unique_id, quantity, item_name, price, itemID, isComped, special_id FROM pending_order WHERE id = '" & orderID & "' AND status = 'O' " & optAdd & " ORDER BY special_id"

        Dim iQty As Double
        Dim strStar As String
        Dim strName As String
        Dim sngPrice As Decimal
        Dim opSql As String

        Try
            mConn = New SqlClient.SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(sql, mConn)
            mReader = mCommand.ExecuteReader()

            Do While mReader.Read
                'get qty
                iQty = mReader.GetValue(1)
                ' This pads the name to the same column for one- and two-digit quantities, e.g.
                ' "2" plus four spaces and "12" plus three spaces.
                If mReader.GetValue(1) > 9 Then
                    strStar = "   "
                Else
                    strStar = "    "
                End If

                'get item name
                strName = iQty & strStar & mReader.GetString(2)
                If strName.Length > 35 Then
                    strName = strName.Substring(0, 35)
                End If

                'get item price
                sngPrice = mReader.GetDecimal(3)

                'get special id
                If mReader.GetValue(5) = "Y" Then
                    opSql = "SELECT item_price FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"
                    sngPrice = mQuery.SelectDecimal(opSql, 0)
                End If

                'get prices of options
                If Not show_options = "Y" Then
                    opSql = "SELECT SUM(price) AS price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "'"
                    sngPrice = sngPrice + mQuery.SelectDecimal(opSql, 0)
                Else
                    'add up oiptions that are not printed with revenue centers
                    opSql = "SELECT SUM(price) AS price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id IN (SELECT optionset_id FROM menu_optionsets WHERE print_options = 'N'))"
                    sngPrice = sngPrice + mQuery.SelectDecimal(opSql, 0)
                End If

                'show special id header
                If Not mReader.GetValue(6) = 0 And Not mReader.GetValue(6) = x Then
                    If Not x = 0 Then
                        receiptStr = receiptStr & vbCrLf
                    End If
                    sql = "SELECT special_id FROM orders_special_id WHERE special_uid = '" & mReader.GetValue(6) & "'"
                    pID = mQuery.SelectInteger(sql, 0)
                    opSql = "SELECT menu_name FROM menu_menus WHERE menu_id = '" & pID & "'"
                    strSpecName = mQuery.SelectString(opSql, 0)

                    ' The header total is summed over every pending_order row with this
                    ' special_id.
                    sql = "SELECT SUM(price) FROM pending_order WHERE special_id = '" & mReader.GetValue(6) & "'"
                    receiptStr = receiptStr & esc.Value & "|bC" & Me.MakePrintString(chars, strSpecName, Format(mQuery.SelectDecimal(sql, 0), "c")) & vbCrLf & esc.Value & "|N"

                End If
                x = mReader.GetValue(6)

                ' Items inside a special print with no price, since the header already shows the
                ' group total.
                If Not mReader.GetValue(6) = 0 Then
                    receiptStr = receiptStr & Me.MakePrintString(chars, strName, "") & vbCrLf
                Else
                    receiptStr = receiptStr & Me.MakePrintString(chars, strName, String.Format("{0:c}", iQty * sngPrice)) & vbCrLf
                End If

                cnt = cnt + iQty

                ' "N" hides option lines. "Y" prints them with prices, and any other value prints
                ' them without a price.
                If Not show_options = "N" Then

                    ' A second connection is opened here because mReader is still open on mConn
                    ' while options are read.
                    Dim vConn As New SqlClient.SqlConnection(mConnString)
                    sql = "SELECT option_name, modifier, price, optionID, qty_mod FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "' ORDER BY modifier DESC"
                    Try
                        vConn.Open()
                        Dim vCmd As New SqlClient.SqlCommand(sql, vConn)
                        Dim vReader As SqlClient.SqlDataReader
                        vReader = vCmd.ExecuteReader()

                        Dim strMod As String
                        Dim strPrice As String
                        Do While vReader.Read

                            sql = "SELECT null FROM menu_options WHERE option_id = " & vReader.GetValue(3) & " AND (optionset_id IN (SELECT optionset_id FROM menu_optionsets WHERE print_options = 'Y') OR optionset_id = 0)"

                            ' An option prints if its optionID is 0, or if it belongs to option
                            ' set 0 or to a set marked print_options 'Y'.
                            If mQuery.NumRows(sql) > 0 Or vReader.GetValue(3) = 0 Then
                                'get modifier
                                strMod = vReader.GetString(1)
                                If Not strMod = "" Then
                                    strMod = "-" & strMod & "-"
                                End If
                                ' A nonzero qty_mod is added after the modifier, e.g. "-EXTRA-2 ".
                                If Not vReader.GetValue(4) = 0 Then
                                    strMod = strMod & vReader.GetValue(4) & " "
                                End If

                                'get price
                                If Not show_options = "Y" Then
                                    strPrice = ""
                                Else
                                    ' Option prices scale with the item quantity, e.g. quantity 3
                                    ' at 0.50 prints $1.50.
                                    strPrice = Format((iQty * vReader.GetDecimal(2)), "c")
                                End If

                                'add premods and mods
                                receiptStr = receiptStr & Me.MakePrintString(chars, "        " & strMod & " " & vReader.GetString(0), strPrice) & vbCrLf

                            End If

                        Loop
                        vReader.Close()
                        vConn.Close()
                        vConn.Dispose()
                    Catch ex As SqlClient.SqlException
                        vConn.Dispose()
                        ErrorLog.AppEventLog(ex, "")
                        receiptStr = receiptStr & "*** RECEIPT INCOMPLETE ***" & vbCrLf
                    End Try
                End If


                'print comped price
                If mReader.GetValue(5) = "Y" Then
                    sql = "SELECT item_price FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"
                    ' This is the negated difference between menu and stored price, e.g. quantity
                    ' 2, menu price 5.00 and stored price 0 give -10.00.
                    Dim dblComped As Decimal = -((iQty * mQuery.SelectDecimal(sql, 0)) - (iQty * mReader.GetDecimal(3)))
                    receiptStr = receiptStr & Me.MakePrintString(chars, "***** COMPED ITEM *****", Format(dblComped, "c")) & vbCrLf
                End If


            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()

        Catch ex As SqlClient.SqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
            receiptStr = receiptStr & "*** RECEIPT INCOMPLETE ***" & vbCrLf
        End Try

    End Sub


End Class
