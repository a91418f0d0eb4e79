' Queues receipt text for printing by inserting it as rows into database tables through one Query
' object built from the constructor's connection string. Print stores a single receipt for a
' single printer. PrintKitchen sends up to ten kitchen receipts, which must first be loaded
' through _Receipt, to up to ten printers. It numbers each ticket per printer from
' orders_kitchen_sequence and writes it either to printer_receipts for immediate printing or to
' printer_receipts_timed for a fire time.
Imports Microsoft.VisualBasic.Compatibility

Public Class Printer

    ''' <summary>
    ''' Ten receipt slots, indexes 0 to 9; PrintKitchen pairs slot i-1 with printer i, skips empty
    ''' slots and edits slots in place by adding the ticket header.
    ''' </summary>
    Private mReceipt(9) As String
    Private mSQL As String
    Private mQuery As Query
    Private mConnString As String
    ''' <summary>
    ''' One-character buffer that PrintKitchen sets to character 27 and uses as the prefix of each
    ''' formatting code in the ticket header.
    ''' </summary>
    Private ESC As New VB6.FixedLengthString(1)

    '======================================================
    'Let properties
    '======================================================
    Public WriteOnly Property _Receipt()
        Set(ByVal value)
            ' Replaces the whole array, so the array assigned here is the one PrintKitchen reads
            ' and changes; it must be set before PrintKitchen and must have at least numPrinters
            ' elements.
            mReceipt = value
        End Set
    End Property


    '======================================================
    'Constructor
    '======================================================
    Public Sub New(ByVal myConnString As String)
        mConnString = myConnString
        ' The same Query object serves every call on this Printer.
        mQuery = New Query(mConnString)
    End Sub


    '======================================================
    'Procedures
    '======================================================
    Public Function Print(ByVal printerName As String, ByVal receipt As String, ByVal terminal As String, Optional ByVal barcode As String = "", Optional ByVal image As String = "N", Optional ByVal kitchen_id As Integer = 0)
        Dim ReturnValue
        Dim NowString As String

        ' A 14-digit timestamp whose text order matches time order.
        NowString = Format(Now, "yyyyMMddHHmmss")
        ' Both printerName and receipt must be non-empty, otherwise no row is inserted.
        If Not printerName = "" And Not receipt = "" Then

            'insert raw text of receipt into database
            mSQL = "INSERT INTO printer_receipts (time, printer_name, receipt, barcode, terminal, image, kitchen_id) VALUES ('" & NowString & "','" & mQuery.EscapeString(printerName) & "','" & mQuery.EscapeString(receipt) & "','" & mQuery.EscapeString(barcode) & "','" & mQuery.EscapeString(terminal) & "','" & mQuery.EscapeString(image) & "'," & kitchen_id & ")"
            mQuery.NonQuery(mSQL)
        Else
            Return ReturnValue
        End If
    End Function

    Public Sub PrintKitchen(ByVal numPrinters As Integer, ByVal printer1 As String, ByVal printer2 As String, ByVal printer3 As String, ByVal printer4 As String, ByVal printer5 As String, ByVal printer6 As String, ByVal printer7 As String, ByVal printer8 As String, ByVal printer9 As String, ByVal printer10 As String, ByVal terminal As String, ByVal kitchen_id As Integer, Optional ByVal firetime As Integer = 0)
        Dim thisPrinter As String
        Dim num As Integer
        Dim NowString As String
        Dim type As String
        Dim seq_num As Integer
        Dim w As String

        ESC.Value = Chr(27)

        ' Printer numbers above 10 reach Case Else and get an empty printer, so they are skipped;
        ' a numPrinters of 0 or less runs no pass.
        For i As Integer = 1 To numPrinters

            'get the print destinations and figure out which printer needs to get the print
            w = "N"
            Select Case i
                Case 1
                    thisPrinter = printer1
                    w = mQuery.GetSetting("win_drivers_1", "settings_pos", False, "")
                Case 2
                    thisPrinter = printer2
                    w = mQuery.GetSetting("win_drivers_2", "settings_pos", False, "")
                Case 3
                    thisPrinter = printer3
                    w = mQuery.GetSetting("win_drivers_3", "settings_pos", False, "")
                Case 4
                    thisPrinter = printer4
                    w = mQuery.GetSetting("win_drivers_4", "settings_pos", False, "")
                Case 5
                    thisPrinter = printer5
                    w = mQuery.GetSetting("win_drivers_5", "settings_pos", False, "")
                Case 6
                    thisPrinter = printer6
                    w = mQuery.GetSetting("win_drivers_6", "settings_pos", False, "")
                Case 7
                    thisPrinter = printer7
                    w = mQuery.GetSetting("win_drivers_7", "settings_pos", False, "")
                Case 8
                    thisPrinter = printer8
                    w = mQuery.GetSetting("win_drivers_8", "settings_pos", False, "")
                Case 9
                    thisPrinter = printer9
                    w = mQuery.GetSetting("win_drivers_9", "settings_pos", False, "")
                Case 10
                    thisPrinter = printer10
                    w = mQuery.GetSetting("win_drivers_10", "settings_pos", False, "")
                Case Else
                    thisPrinter = ""
            End Select

            ' Converts the 1-based printer number to the 0-based receipt slot.
            num = i - 1
            ' Only a slot that has both receipt text and a printer name is numbered and queued.
            If Not mReceipt(num) = "" And Not thisPrinter = "" Then

                NowString = Format(Now, "yyyyMMddHHmmss")

                'change type to print between kitchen and bar
                type = "K"
                If w = "Y" Then
                    type = "W"
                End If

                ' Ticket numbers are counted separately for each printer name: read the highest
                ' stored number, add one and record it, so if the maximum is 41 this ticket gets
                ' 42.
                mSQL = "SELECT MAX(seq_num) FROM orders_kitchen_sequence WHERE printer_name = '" & mQuery.EscapeString(thisPrinter) & "'"
                'this function will select the max value in the seq_num column
                seq_num = mQuery.SelectInteger(mSQL, 0)
                seq_num += 1
                mSQL = "INSERT INTO orders_kitchen_sequence (printer_name, seq_num) VALUES ('" & mQuery.EscapeString(thisPrinter) & "'," & seq_num & ")"
                mQuery.NonQuery(mSQL)

                'here we want to modify the print to include the ticket # for the kitchen, but only for regular kitchen not kitchen on way since this is blind
                If Not w = "Y" Then
                    mReceipt(num) = ESC.Value & "|cA" & ESC.Value & "|bC" & ESC.Value & "|4C #" & seq_num & vbCrLf & mReceipt(num)
                End If


                ' The timed table is used only when a fire time is given and the fire_send setting
                ' is "N"; with any other setting, a fire-timed ticket is queued immediately.
                If Not firetime = 0 And mQuery.GetSetting("fire_send", "settings_pos", False, "") = "N" Then
                    'insert raw text of receipt into database, to print at the fire time
                    mSQL = "INSERT INTO printer_receipts_timed (time, printer_name, receipt, type, terminal, kitchen_id, time_to_print) VALUES ('" & NowString & "','" & mQuery.EscapeString(thisPrinter) & "','" & mQuery.EscapeString(mReceipt(num)) & "','" & type & "','" & mQuery.EscapeString(terminal) & "','" & kitchen_id & "','" & firetime & "')"
                    mQuery.NonQuery(mSQL)
                Else
                    'insert raw text of receipt into database
                    mSQL = "INSERT INTO printer_receipts (time, printer_name, receipt, type, terminal, kitchen_id) VALUES ('" & NowString & "','" & mQuery.EscapeString(thisPrinter) & "','" & mQuery.EscapeString(mReceipt(num)) & "','" & type & "','" & mQuery.EscapeString(terminal) & "','" & kitchen_id & "')"
                    mQuery.NonQuery(mSQL)
                End If
            End If

        Next

    End Sub

End Class
