' Queues print jobs by inserting rows into printer_receipts rather than driving a printer. Print
' queues one receipt with an optional barcode and image flag. PrintKitchen queues up to six
' kitchen receipts, which must first be supplied through _Receipt, pairing slot i-1 with printer
' i. Both go through ExecuteInsert, which binds parameters and logs database errors without
' rethrowing them.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Public Class Printer
    ''' <summary>
    ''' Six slots, indexes 0 to 5, one per kitchen printer; _Receipt replaces the whole array.
    ''' </summary>
    Private mReceipt(5) As String
    Private mSQL As String
    Private mQuery As Query
    Private mConnString As String
    Dim ESC As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)

    Public Sub New(ByVal myConnString As String)
        mConnString = myConnString
        mQuery = New Query(mConnString)
    End Sub

    Public WriteOnly Property _Receipt()
        Set(ByVal Value)
            mReceipt = Value
        End Set
    End Property

    Public Function Print(printerName As String, receipt As String, terminal As String, Optional barcode As String = "", Optional ByVal image As String = "N")
        Dim timeStr As String

        ' The time is a 14-digit local timestamp, year first, so it sorts as text in time order.
        timeStr = Format(Now, "yyyyMMddHHmmss")
        mSQL = "INSERT INTO printer_receipts (time, printer_name, receipt, barcode, terminal, image) VALUES (@time, @printer_name, @receipt, @barcode, @terminal, @image)"
        ExecuteInsert(mSQL, New MySqlParameter("@time", timeStr), New MySqlParameter("@printer_name", printerName), New MySqlParameter("@receipt", receipt), New MySqlParameter("@barcode", barcode), New MySqlParameter("@terminal", terminal), New MySqlParameter("@image", image))
    End Function

    Private Sub ExecuteInsert(ByVal SQL As String, ByVal ParamArray parameters() As MySqlParameter)
        Dim conn As New MySqlConnection(mConnString)
        Try
            conn.Open()
            Using cmd As New MySqlCommand(SQL, conn)
                cmd.CommandTimeout = 200
                For Each p As MySqlParameter In parameters
                    ' A parameter with no value is sent as an empty string rather than as NULL.
                    If p.Value Is Nothing Then p.Value = ""
                    cmd.Parameters.Add(p)
                Next
                cmd.ExecuteNonQuery()
            End Using
            conn.Close()
            conn.Dispose()
        Catch ex As MySqlException
            conn.Dispose()
            AppEventLog(ex, SQL)
        End Try
    End Sub

    Public Sub PrintKitchen(ByVal numPrinters As Integer, ByVal printer1 As String, ByVal printer2 As String, ByVal printer3 As String, ByVal printer4 As String, ByVal printer5 As String, ByVal printer6 As String, ByVal terminal As String)
        Dim printerName As String
        Dim printNum As Integer

        Dim timeStr As String
        Dim dfltPrinterWin As String
        Dim ShortForm As String

        ' Any i above 6 falls to Case Else with an empty name, and AndAlso below then skips the
        ' mReceipt lookup, so a numPrinters above 6 never indexes past the array.
        For i = 1 To numPrinters
            dfltPrinterWin = "N"
            Select Case i
                Case 1
                    printerName = printer1
                    dfltPrinterWin = mQuery.GetSetting("win_drivers_1")
                Case 2
                    printerName = printer2
                    dfltPrinterWin = mQuery.GetSetting("win_drivers_2")
                Case 3
                    printerName = printer3
                    dfltPrinterWin = mQuery.GetSetting("win_drivers_3")
                Case 4
                    printerName = printer4
                    dfltPrinterWin = mQuery.GetSetting("win_drivers_4")
                Case 5
                    printerName = printer5
                    dfltPrinterWin = mQuery.GetSetting("win_drivers_5")
                Case 6
                    printerName = printer6
                    dfltPrinterWin = mQuery.GetSetting("win_drivers_6")
                Case Else
                    printerName = ""
            End Select

            printNum = i - 1

            ' A printer is skipped when it has no name or its slot is empty or Nothing; e.g.
            ' numPrinters 3 with only slot 1 filled queues one row, for printer2.
            If printerName <> "" AndAlso mReceipt(printNum) <> "" Then
                timeStr = Format(Now, "yyyyMMddHHmmss")
                ShortForm = "K"

                ' Type "W" marks printers whose win_drivers_N setting is "Y"; all others get "K".
                If dfltPrinterWin = "Y" Then
                    ShortForm = "W"
                End If

                mSQL = "INSERT INTO printer_receipts (time, printer_name, receipt, type, terminal) VALUES (@time, @printer_name, @receipt, @type, @terminal)"
                ExecuteInsert(mSQL, New MySqlParameter("@time", timeStr), New MySqlParameter("@printer_name", printerName), New MySqlParameter("@receipt", mReceipt(printNum)), New MySqlParameter("@type", ShortForm), New MySqlParameter("@terminal", terminal))
            End If

        Next


    End Sub

End Class
