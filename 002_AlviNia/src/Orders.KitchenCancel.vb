' Builds kitchen-printer text slips that tell a station an order's kitchen ticket was voided or
' edited. Each function reads the receipt size from settings_pos to pick a character-size code. It
' then queries pending_order for matching kitchen tickets routed to the station through printer1
' or printer2, and writes one centred bold line per ticket. The slip ends with a paper-cut code or
' plain line feeds, depending on the kitchen_cut setting. All three functions reuse the class's
' shared mSQL, mConn, mCommand, mReader and mQuery fields, so each query overwrites mSQL in turn.
Imports MySql.Data.MySqlClient

Partial Public Class Orders

    ''' <summary>
    ''' Returns the void slip for every kitchen ticket of the order that went to the given station.
    ''' It returns an empty string when none match or when a MySqlException occurs.
    ''' </summary>
    Public Function CreateKitchenCancel(ByVal orderID As Integer, ByVal stationID As Integer)
        Dim mst As String
        Dim esc As Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString = New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)

        ' A receipt_size of 1 to 4 maps to the size code |1C to |4C, which follows the ESC
        ' character in each ticket line; for example, 2 gives ESC|2C.
        mSQL = "SELECT receipt_size FROM settings_pos"
        If mQuery.SelectInteger(mSQL, 0) = 1 Then
            mst = "|1C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 2 Then
            mst = "|2C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 3 Then
            mst = "|3C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 4 Then
            mst = "|4C"
        End If

        ' esc holds the single ESC character that starts every printer code.
        esc.Value = Chr(27)
        Dim details As String = ""

        ' GROUP BY kitchen_id yields one row per distinct ticket, so an order whose items sit on
        ' tickets 5 and 7 gives two lines, not one per item.
        mSQL = "SELECT kitchen_id FROM pending_order WHERE id = @orderID AND kitchen_id <> 0 AND (printer1 = " & _
        "@stationID OR printer2 = @stationID) GROUP BY kitchen_id"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mCommand.Parameters.AddWithValue("@orderID", orderID)
            ' The station ID is bound as text and compared with both printer columns, so a ticket
            ' sent to either printer of the station counts.
            mCommand.Parameters.AddWithValue("@stationID", CStr(stationID))
            mReader = mCommand.ExecuteReader

            ' With no rows the function returns at once, without the trailing feed or cut, so the
            ' caller gets nothing to print.
            If mReader.HasRows = False Then
                details = ""
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
                Return details
            Else
                Do While mReader.Read
                    ' Each line is ESC|cA, ESC|bC, ESC plus the size code, then the label and
                    ' ticket number. With size 2 and ticket 5 that is ESC|cA ESC|bC ESC|2C "VOID
                    ' TICKET #5" followed by CRLF.
                    details &= esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & mst & _
                    "VOID TICKET #" & mReader.GetValue(0) & vbCrLf
                Loop
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
            End If
        Catch myerror As MySqlException
            ' A database error is logged and an empty string is returned, so nothing is printed.
            mConn.Dispose()
            ErrorLog.AppEventLog(myerror, "")
            Return ""
        End Try

        ' When kitchen_cut is on, seven blank lines and then the ESC|fP cut code are appended.
        ' Otherwise ten blank lines are appended and no cut code is sent.
        If My.Settings.kitchen_cut = True Then
            details &= vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & "|fP"
        Else
            details &= vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        End If

        Return details
    End Function

    ''' <summary>
    ''' Produces the same slip as CreateKitchenCancel but limited to the single kitchenID, so at
    ''' most one VOID line appears. It returns an empty string if that ticket was not routed to this
    ''' station.
    ''' </summary>
    Public Function CreateKitchenCancelByTicket(ByVal orderID As Integer, ByVal stationID As Integer, ByVal kitchenID As Integer)
        Dim mst As String
        Dim esc As Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString = New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)

        mSQL = "SELECT receipt_size FROM settings_pos"
        If mQuery.SelectInteger(mSQL, 0) = 1 Then
            mst = "|1C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 2 Then
            mst = "|2C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 3 Then
            mst = "|3C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 4 Then
            mst = "|4C"
        End If

        esc.Value = Chr(27)
        Dim details As String = ""

        mSQL = "SELECT kitchen_id FROM pending_order WHERE id = @orderID AND kitchen_id = @kitchenID AND (printer1 = " & _
        "@stationID OR printer2 = @stationID) GROUP BY kitchen_id"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mCommand.Parameters.AddWithValue("@orderID", orderID)
            mCommand.Parameters.AddWithValue("@kitchenID", kitchenID)
            mCommand.Parameters.AddWithValue("@stationID", CStr(stationID))
            mReader = mCommand.ExecuteReader

            If mReader.HasRows = False Then
                details = ""
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
                Return details
            Else
                Do While mReader.Read
                    details &= esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & mst & _
                    "VOID TICKET #" & mReader.GetValue(0) & vbCrLf
                Loop
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
            End If
        Catch myerror As MySqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(myerror, "")
            Return ""
        End Try

        If My.Settings.kitchen_cut = True Then
            details &= vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & "|fP"
        Else
            details &= vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        End If

        Return details
    End Function

    ''' <summary>
    ''' Produces the same slip as CreateKitchenCancelByTicket and differs only in the EDITED TICKET
    ''' label, so a change to the layout or query must be made in both.
    ''' </summary>
    Public Function CreateKitchenEditByTicket(ByVal orderID As Integer, ByVal stationID As Integer, ByVal kitchenID As Integer)
        Dim mst As String
        Dim esc As Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString = New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)

        mSQL = "SELECT receipt_size FROM settings_pos"
        If mQuery.SelectInteger(mSQL, 0) = 1 Then
            mst = "|1C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 2 Then
            mst = "|2C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 3 Then
            mst = "|3C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 4 Then
            mst = "|4C"
        End If

        esc.Value = Chr(27)
        Dim details As String = ""

        mSQL = "SELECT kitchen_id FROM pending_order WHERE id = @orderID AND kitchen_id = @kitchenID AND (printer1 = " & _
        "@stationID OR printer2 = @stationID) GROUP BY kitchen_id"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mCommand.Parameters.AddWithValue("@orderID", orderID)
            mCommand.Parameters.AddWithValue("@kitchenID", kitchenID)
            mCommand.Parameters.AddWithValue("@stationID", CStr(stationID))
            mReader = mCommand.ExecuteReader

            If mReader.HasRows = False Then
                details = ""
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
                Return details
            Else
                Do While mReader.Read
                    details &= esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & mst & _
                    "EDITED TICKET #" & mReader.GetValue(0) & vbCrLf
                Loop
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
            End If
        Catch myerror As MySqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(myerror, "")
            Return ""
        End Try

        If My.Settings.kitchen_cut = True Then
            details &= vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & "|fP"
        Else
            details &= vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        End If

        Return details
    End Function
End Class
