' Builds the raw text sent to a kitchen printer for a voided or edited order, and reports whether
' a numbered station is switched on in settings. Each ticket builder looks up the receipt size in
' settings_pos, queries pending_order for the kitchens that route to the given printer station,
' and writes one header block per returned kitchen_id. It then adds a trailer that either feeds
' blank lines or ends with a cut sequence, depending on My.Settings.kitchen_cut. The builders
' share the class fields mConn, mCommand and mReader, which each call replaces, so two calls must
' not overlap.
Partial Public Class Orders

    ''' <summary>
    ''' Returns a void-ticket string covering every kitchen of the order that prints to stationID.
    ''' It returns "" when no kitchen matches or a SqlException occurs, so callers can treat an
    ''' empty result as nothing to print. No return type is declared, so the result is typed Object.
    ''' </summary>
    Public Function CreateKitchenCancel(ByVal orderID As Integer, ByVal stationID As Integer)
        Dim stringReceiptSize As String
        Dim cmd As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        Dim vSQL As String = "SELECT receipt_size FROM settings_pos"

        ' The same query can run up to four times until one branch matches. A value outside 1 to 4
        ' leaves stringReceiptSize as Nothing, which concatenates as an empty string, so no size
        ' code follows the escape character.
        If mQuery.SelectInteger(vSQL, 0) = 1 Then
            stringReceiptSize = "|1C"
        ElseIf mQuery.SelectInteger(vSQL, 0) = 2 Then
            stringReceiptSize = "|2C"
        ElseIf mQuery.SelectInteger(vSQL, 0) = 3 Then
            stringReceiptSize = "|3C"
        ElseIf mQuery.SelectInteger(vSQL, 0) = 4 Then
            stringReceiptSize = "|4C"
        End If

        ' Chr(27) is the ESC character. Every "|xx" code below is preceded by it, forming printer
        ' escape sequences of the ESC| form.
        cmd.Value = Chr(27)

        Dim kitchenStr As String = ""

        ' kitchen_id <> 0 skips rows with no kitchen. GROUP BY gives one row per kitchen, so an
        ' order with two kitchens at this station gets two header blocks.
        vSQL = "SELECT kitchen_id FROM pending_order WHERE id = @orderID AND kitchen_id <> 0 AND (printer1 = @stationID OR printer2 = @stationID OR printer3 = @stationID) GROUP BY kitchen_id"

        Try
            mConn = New SqlClient.SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(vSQL, mConn)
            mCommand.Parameters.AddWithValue("@orderID", orderID)
            ' stationID is passed as text and compared against the printer1 to printer3 columns,
            ' so a row matches if any of the three equals it.
            mCommand.Parameters.AddWithValue("@stationID", CStr(stationID))
            mReader = mCommand.ExecuteReader

            ' The early return skips the trailer, so "no matching kitchen" yields exactly ""
            ' rather than a string of blank lines.
            If Not mReader.HasRows Then
                kitchenStr = ""
                mReader.Close()

                mConn.Close()
                mConn.Dispose()
                Return kitchenStr
            End If

            ' Each row only triggers another copy of the header; the kitchen_id value itself is
            ' not read. Each block is centred, bold, sized with stringReceiptSize, then switched
            ' back to normal for the order-ID line.
            While mReader.Read()
                kitchenStr &= cmd.Value & "|cA" & cmd.Value & "|bC" & cmd.Value & stringReceiptSize & "VOID TICKET" & vbCrLf & cmd.Value & "|N" & "Order ID: " & DisplayOrderID(orderID) & vbCrLf
            End While
            mReader.Close()

            mConn.Close()
            mConn.Dispose()
        Catch exSQL As SqlClient.SqlException
            mConn.Dispose()
            AppEventLog(exSQL, "")
            Return ""
        End Try

        ' When kitchen_cut is set, seven line feeds clear the text from the cutter before ESC|fP.
        ' Otherwise ten line feeds are printed and no cut sequence is sent.
        If My.Settings.kitchen_cut Then
            kitchenStr &= vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & cmd.Value & "|fP"
        Else
            kitchenStr &= vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        End If
        Return kitchenStr
    End Function

    ''' <summary>
    ''' Works like CreateKitchenCancel, but is limited to a single kitchenID. Because of the GROUP
    ''' BY it yields at most one header block.
    ''' </summary>
    Public Function CreateKitchenCancelByTicket(ByVal orderID As Integer, ByVal stationID As Integer, ByVal kitchenID As Integer)
        Dim stringReceiptSize As String
        Dim cmd As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        Dim vSQL As String = "SELECT receipt_size FROM settings_pos"

        If mQuery.SelectInteger(vSQL, 0) = 1 Then
            stringReceiptSize = "|1C"
        ElseIf mQuery.SelectInteger(vSQL, 0) = 2 Then
            stringReceiptSize = "|2C"
        ElseIf mQuery.SelectInteger(vSQL, 0) = 3 Then
            stringReceiptSize = "|3C"
        ElseIf mQuery.SelectInteger(vSQL, 0) = 4 Then
            stringReceiptSize = "|4C"
        End If

        cmd.Value = Chr(27)

        Dim kitchenStr As String = ""

        ' Unlike CreateKitchenCancel, kitchen_id must equal the given kitchenID. Passing 0 would
        ' therefore match rows that the unfiltered version excludes.
        vSQL = "SELECT kitchen_id FROM pending_order WHERE id = @orderID AND kitchen_id = @kitchenID AND (printer1 = @stationID OR printer2 = @stationID OR printer3 = @stationID) GROUP BY kitchen_id"

        Try
            mConn = New SqlClient.SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(vSQL, mConn)
            mCommand.Parameters.AddWithValue("@orderID", orderID)
            mCommand.Parameters.AddWithValue("@kitchenID", kitchenID)
            mCommand.Parameters.AddWithValue("@stationID", CStr(stationID))
            mReader = mCommand.ExecuteReader

            If Not mReader.HasRows Then
                kitchenStr = ""
                mReader.Close()

                mConn.Close()
                mConn.Dispose()
                Return kitchenStr
            End If

            While mReader.Read()
                kitchenStr &= cmd.Value & "|cA" & cmd.Value & "|bC" & cmd.Value & stringReceiptSize & "VOID TICKET" & vbCrLf & cmd.Value & "|N" & "Order ID: " & DisplayOrderID(orderID) & vbCrLf
            End While
            mReader.Close()

            mConn.Close()
            mConn.Dispose()
        Catch exSQL As SqlClient.SqlException
            mConn.Dispose()
            AppEventLog(exSQL, "")
            Return ""
        End Try

        If My.Settings.kitchen_cut Then
            kitchenStr &= vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & cmd.Value & "|fP"
        Else
            kitchenStr &= vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        End If
        Return kitchenStr
    End Function

    ''' <summary>
    ''' Identical to CreateKitchenCancelByTicket except that the header reads "EDITED TICKET", so
    ''' any change to layout or trailer must be made in all three builders.
    ''' </summary>
    Public Function CreateKitchenEditByTicket(ByVal orderID As Integer, ByVal stationID As Integer, ByVal kitchenID As Integer)
        Dim stringReceiptSize As String
        Dim cmd As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        Dim vSQL As String = "SELECT receipt_size FROM settings_pos"

        If mQuery.SelectInteger(vSQL, 0) = 1 Then
            stringReceiptSize = "|1C"
        ElseIf mQuery.SelectInteger(vSQL, 0) = 2 Then
            stringReceiptSize = "|2C"
        ElseIf mQuery.SelectInteger(vSQL, 0) = 3 Then
            stringReceiptSize = "|3C"
        ElseIf mQuery.SelectInteger(vSQL, 0) = 4 Then
            stringReceiptSize = "|4C"
        End If

        cmd.Value = Chr(27)

        Dim kitchenStr As String = ""

        vSQL = "SELECT kitchen_id FROM pending_order WHERE id = @orderID AND kitchen_id = @kitchenID AND (printer1 = @stationID OR printer2 = @stationID OR printer3 = @stationID) GROUP BY kitchen_id"

        Try
            mConn = New SqlClient.SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(vSQL, mConn)
            mCommand.Parameters.AddWithValue("@orderID", orderID)
            mCommand.Parameters.AddWithValue("@kitchenID", kitchenID)
            mCommand.Parameters.AddWithValue("@stationID", CStr(stationID))
            mReader = mCommand.ExecuteReader

            If Not mReader.HasRows Then
                kitchenStr = ""
                mReader.Close()

                mConn.Close()
                mConn.Dispose()
                Return kitchenStr
            End If

            While mReader.Read()
                kitchenStr &= cmd.Value & "|cA" & cmd.Value & "|bC" & cmd.Value & stringReceiptSize & "EDITED TICKET" & vbCrLf & cmd.Value & "|N" & "Order ID: " & DisplayOrderID(orderID) & vbCrLf
            End While
            mReader.Close()

            mConn.Close()
            mConn.Dispose()
        Catch exSQL As SqlClient.SqlException
            mConn.Dispose()
            AppEventLog(exSQL, "")
            Return ""
        End Try

        If My.Settings.kitchen_cut Then
            kitchenStr &= vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & cmd.Value & "|fP"
        Else
            kitchenStr &= vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        End If
        Return kitchenStr
    End Function

    ''' <summary>
    ''' Returns -1 when the station's setting is "Y" and 0 otherwise, because VB converts Boolean
    ''' True to -1 when returning it as Integer.
    ''' </summary>
    Public Function StationActive(ByVal stationID As Integer) As Integer
        Dim stationSetting As String
        ' Only stations 1 to 10 map to a setting name. For example, stationID 11 leaves
        ' stationSetting as Nothing, which does not equal "Y", so the function returns 0.
        Select Case stationID
            Case 1
                stationSetting = mQuery.GetSetting("station1_active", "settings_pos", False, "")
            Case 2
                stationSetting = mQuery.GetSetting("station2_active", "settings_pos", False, "")
            Case 3
                stationSetting = mQuery.GetSetting("station3_active", "settings_pos", False, "")
            Case 4
                stationSetting = mQuery.GetSetting("station4_active", "settings_pos", False, "")
            Case 5
                stationSetting = mQuery.GetSetting("station5_active", "settings_pos", False, "")
            Case 6
                stationSetting = mQuery.GetSetting("station6_active", "settings_pos", False, "")
            Case 7
                stationSetting = mQuery.GetSetting("station7_active", "settings_pos", False, "")
            Case 8
                stationSetting = mQuery.GetSetting("station8_active", "settings_pos", False, "")
            Case 9
                stationSetting = mQuery.GetSetting("station9_active", "settings_pos", False, "")
            Case 10
                stationSetting = mQuery.GetSetting("station10_active", "settings_pos", False, "")
        End Select

        ' The comparison is exact, so values such as "y" or "Yes" count as inactive.
        If stationSetting = "Y" Then
            Return True
        Else
            Return False
        End If
    End Function


End Class
