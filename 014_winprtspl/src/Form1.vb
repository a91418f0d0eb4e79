' Runs as a hidden background spooler. On a timer it reads open rows from printer_receipts that
' name one of up to eight configured OPOS receipt printers or two cash drawers, and sends each row
' to the matching drawer or printer, or to a Windows printer through the rich text box and
' PrintDocument1. A second timer reads printer_receipts_driver, builds an RTF kitchen ticket from
' the pending order tables with CreateKitchenReceipt or CreateKitchenReceiptBySeat, and prints it
' the same Windows way. tmrStartUp_Tick prepares the first-job duplicate flags, the claimed
' printers and the drawers that the polling handlers then use. Each row's status column records
' the outcome. Failed type 'K' jobs are retried, moved to another kitchen printer or marked 'E',
' and a notification row is written.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility
Imports MELRATRA
Imports System.Text

Public Class Form1
    ''' <summary>
    ''' Each drawer object exists only after tmrStartUp_Tick creates it. That happens when a drawer
    ''' name is configured, and in dual mode. With exactly one name set, only that drawer is created
    ''' and claimed. Code that touches a drawer reaches it only after matching a row's printer name
    ''' against that drawer's non-empty setting.
    ''' </summary>
    Private drawer1 As OposCashDrawer_CCO.OPOSCashDrawer
    Private drawer2 As OposCashDrawer_CCO.OPOSCashDrawer

    ''' <summary>
    ''' Holds the SQL text built most recently by any method in the class. tmrPrinters_Tick passes
    ''' it to the error log as context, so the logged statement is whatever was assigned last before
    ''' the failure.
    ''' </summary>
    Private mSQL As String
    ''' <summary>
    ''' Computed once when the form is constructed. Both kitchen receipt builders also search this
    ''' string for the training marker.
    ''' </summary>
    Private mConnString As String = MELRATRA.Security.returnConnStr("")
    ''' <summary>
    ''' These three ADO.NET fields are reassigned by tmrPrinters_Tick, CreateKitchenReceipt and
    ''' CreateKitchenReceiptBySeat. A loop reading mReader must not call a method that replaces them
    ''' while the loop is still running.
    ''' </summary>
    Private mConn As System.Data.SqlClient.SqlConnection
    Private mCommand As System.Data.SqlClient.SqlCommand
    Private mReader As System.Data.SqlClient.SqlDataReader
    ''' <summary>
    ''' Field initializers run in declaration order, so mConnString is already assigned when this
    ''' query helper is built. Moving this line above it would build the helper before the
    ''' connection string is set.
    ''' </summary>
    Private mQuery As New MELRATRA.Query(mConnString)

    ''' <summary>
    ''' A one-character buffer that is loaded with Chr(27) just before each escape sequence is
    ''' built. The redirect header and every PrintPrinter method set it before they read it.
    ''' </summary>
    Private ESC As New VB6.FixedLengthString(1)
    ''' <summary>
    ''' There is one OPOS printer object per configured slot. The objects exist from construction,
    ''' but ClaimPrinterN opens and claims one only when its setting is non-empty.
    ''' </summary>
    Private printer1 As New OposPOSPrinter_CCO.OPOSPOSPrinter
    Private printer2 As New OposPOSPrinter_CCO.OPOSPOSPrinter
    Private printer3 As New OposPOSPrinter_CCO.OPOSPOSPrinter
    Private printer4 As New OposPOSPrinter_CCO.OPOSPOSPrinter
    Private printer5 As New OposPOSPrinter_CCO.OPOSPOSPrinter
    Private printer6 As New OposPOSPrinter_CCO.OPOSPOSPrinter
    Private printer7 As New OposPOSPrinter_CCO.OPOSPOSPrinter
    Private printer8 As New OposPOSPrinter_CCO.OPOSPOSPrinter

    ''' <summary>
    ''' A False flag means the next successful job on that printer is printed a second time. Each
    ''' PrintPrinterN sets its flag to True only after a successful job, so the extra copy happens
    ''' once per run, and a failed job leaves it pending for the next job. The flags start False
    ''' only when POSX is on.
    ''' </summary>
    Private print1, print2, print3, print4, print5, print6, print7, print8 As Boolean
    ''' <summary>
    ''' True when both drawer names are set, or neither is. Each drawer kick then opens, claims,
    ''' releases and closes its device per row instead of keeping it claimed.
    ''' </summary>
    Private dualDrawers As Boolean = False

    ''' <summary>
    ''' Runs once, because it disables its own timer on the first tick. It sets the duplicate-copy
    ''' flags, hides the form, claims the receipt printers and sets up the drawers before the
    ''' polling timers have devices to use.
    ''' </summary>
    Private Sub tmrStartUp_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStartUp.Tick
        If My.Settings.POSX Then
            print1 = False : print2 = False : print3 = False : print4 = False : print5 = False : print6 = False : print7 = False : print8 = False
        Else
            print1 = True : print2 = True : print3 = True : print4 = True : print5 = True : print6 = True : print7 = True : print8 = True
        End If
        tmrStartUp.Enabled = False
        Me.Hide()
        ' Printers 1-8 are opened and claimed here and stay claimed; printer2 under release_printers is
        ' claimed for each job instead.
        ClaimPrinter1() : ClaimPrinter3() : ClaimPrinter4() : ClaimPrinter5() : ClaimPrinter6() : ClaimPrinter7() : ClaimPrinter8()
        If Not My.Settings.release_printers Then ClaimPrinter2()
        ' This is an exclusive-or on the two drawer names. drawer1 = "A" with drawer2 = "" makes
        ' the first clause True and the "both set" clause False, so only drawer1 is opened and
        ' kept claimed. If both are set, or both are blank, control falls to the dual branch
        ' below.
        If (My.Settings.drawer1 <> "" Or My.Settings.drawer2 <> "") And Not (My.Settings.drawer1 <> "" And My.Settings.drawer2 <> "") Then
            If My.Settings.drawer2 <> "" Then
                drawer2 = New OposCashDrawer_CCO.OPOSCashDrawer
                With drawer2
                    .Open(My.Settings.drawer2)
                    ' The drawer stays claimed for the whole run. The single-drawer path in
                    ' tmrPrinters_Tick therefore only calls OpenDrawer, with no open or claim
                    ' step.
                    .ClaimDevice(1000)
                    ' DeviceEnabled is switched on only when the matching epson_drawers setting is
                    ' set. Otherwise the drawer is claimed but left disabled.
                    If My.Settings.epson_drawers2 Then
                        .DeviceEnabled = True
                    End If
                End With
            End If
            If My.Settings.drawer1 <> "" Then
                drawer1 = New OposCashDrawer_CCO.OPOSCashDrawer
                With drawer1
                    .Open(My.Settings.drawer1)
                    .ClaimDevice(1000)
                    If My.Settings.epson_drawers1 Then
                        .DeviceEnabled = True
                    End If
                End With
            End If
        Else
            ' In dual mode both objects are only constructed here. tmrPrinters_Tick opens and
            ' claims the right one for each drawer row and closes it again, so neither drawer is
            ' held between kicks.
            dualDrawers = True
            drawer1 = New OposCashDrawer_CCO.OPOSCashDrawer
            drawer2 = New OposCashDrawer_CCO.OPOSCashDrawer
        End If

    End Sub

    ''' <summary>
    ''' Polls printer_receipts and handles every open row in one pass. Drawer rows ('D') kick a
    ''' drawer, 'W' rows go to a Windows printer as RTF, and all other types go to an OPOS printer
    ''' through PrintPrinterN. Each outcome is written back to the row's status.
    ''' </summary>
    Private Sub tmrPrinters_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrPrinters.Tick
        Dim printerName As String

        ' The timer is stopped for the whole pass so a slow pass cannot overlap the next tick. It
        ' is switched back on after the Try block, so polling resumes even after an exception.
        tmrPrinters.Enabled = False

        ' Each unset printer or drawer setting adds a printer_name = '' term. The trailing
        ' printer_name != '' keeps rows with blank names out. Sorting by type puts each type's
        ' rows together, with 'D' rows ahead of 'K' and 'W' rows in the same poll.
        mSQL = "SELECT receipt_id, printer_name, receipt, type, barcode, redirect, retry, image FROM printer_receipts WHERE status = 'O' AND (printer_name = '" & mQuery.EscapeString(My.Settings.printer1) & "' OR printer_name = '" & mQuery.EscapeString(My.Settings.printer2) & "' OR printer_name = '" & mQuery.EscapeString(My.Settings.printer3) & "' OR printer_name = '" & mQuery.EscapeString(My.Settings.printer4) & "' OR printer_name = '" & mQuery.EscapeString(My.Settings.printer5) & "' OR printer_name = '" & mQuery.EscapeString(My.Settings.printer6) & "' OR printer_name = '" & mQuery.EscapeString(My.Settings.printer7) & "' OR printer_name = '" & mQuery.EscapeString(My.Settings.printer8) & "' OR printer_name = '" & mQuery.EscapeString(My.Settings.drawer1) & "' OR printer_name = '" & mQuery.EscapeString(My.Settings.drawer2) & "') AND printer_name != '' ORDER BY type, printer_name DESC"
        mConn = New SqlClient.SqlConnection(mConnString)
        Try
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader

            ' Row columns by index are: 0 receipt_id, 1 printer_name, 2 receipt, 3 type, 4
            ' barcode, 5 redirect, 6 retry and 7 image.
            Do While mReader.Read()

                If mReader.GetString(3) = "D" Then
                    ' In dual mode each kick is a full open, claim, enable, kick, disable, release
                    ' and close cycle. It uses a 100 ms claim timeout instead of the 1000 ms used
                    ' at startup.
                    If dualDrawers Then
                        If My.Settings.drawer1 = mReader.GetString(1) Then
                            With drawer1
                                .Open(My.Settings.drawer1)
                                .ClaimDevice(100)
                                If My.Settings.epson_drawers1 Then
                                    .DeviceEnabled = True
                                End If
                                .OpenDrawer()
                                If My.Settings.epson_drawers1 Then
                                    .DeviceEnabled = False
                                End If
                                .ReleaseDevice()
                                .Close()
                            End With
                        End If
                        If My.Settings.drawer2 = mReader.GetString(1) Then
                            With drawer2
                                .Open(My.Settings.drawer2)
                                .ClaimDevice(100)
                                If My.Settings.epson_drawers2 Then
                                    .DeviceEnabled = True
                                End If
                                .OpenDrawer()
                                If My.Settings.epson_drawers2 Then
                                    .DeviceEnabled = False
                                End If
                                .ReleaseDevice()
                                .Close()
                            End With
                        End If
                    Else
                        ' In single-drawer mode only one drawer object exists. Comparing the row's
                        ' name to the non-empty setting first keeps the call off the drawer that
                        ' was never created.
                        If My.Settings.drawer1 = mReader.GetString(1) Then
                            With drawer1
                                .OpenDrawer()
                            End With
                        End If
                        If My.Settings.drawer2 = mReader.GetString(1) Then
                            With drawer2
                                .OpenDrawer()
                            End With
                        End If
                    End If

                    ' A drawer row is marked 'C' whether or not its name matched either drawer
                    ' setting. This drops it out of the 'O' filter so it is not read again.
                    mSQL = "UPDATE printer_receipts SET status = 'C' WHERE receipt_id = " & mReader.GetValue(0) & ""
                    mQuery.NonQuery(mSQL)
                ElseIf mReader.GetString(3) = "W" Then

                    Dim receiptID As Integer = mReader.GetValue(0)
                    printerName = mReader.GetString(1)

                    Try
                        TextBox1.Rtf = mReader.GetString(2)
                        PrintDocument1.PrinterSettings.PrinterName = printerName
                        PageSetupDialog1.PageSettings.Margins.Left = 0
                        PageSetupDialog1.PageSettings.Margins.Right = 0
                        PageSetupDialog1.PageSettings.Margins.Top = 0
                        PageSetupDialog1.PageSettings.Margins.Bottom = 0
                        ' An RTF body with no visible text is not printed, but the row is still
                        ' marked 'C' below.
                        If Not TextBox1.Text = "" Then
                            PrintDocument1.Print()
                        End If

                        mSQL = "UPDATE printer_receipts SET status = 'C' WHERE receipt_id = '" & receiptID & "'"
                        mQuery.NonQuery(mSQL)
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, mSQL)
                        mSQL = "UPDATE printer_receipts SET status = 'E' WHERE receipt_id = '" & receiptID & "'"
                        mQuery.NonQuery(mSQL)
                    End Try
                Else

                    Dim image As Boolean
                    ' Only the exact value "Y" asks for the logo bitmap. What the PrintPrinter
                    ' methods then do with the flag differs by slot.
                    If mReader.Item(7) = "Y" Then image = True Else image = False

                    Dim receiptID As Integer = mReader.GetValue(0)
                    Dim receiptPrinter As String = mReader.GetString(1)
                    Dim receiptStr As String = ""
                    Dim barcode As String = mReader.GetString(4)

                    ' Rows that have been moved to another kitchen printer carry redirect = 'Y'
                    ' (set further down in this handler). They get an extra header line, the word
                    ' REDIRECT wrapped in escape sequences and ended with a reset, ahead of the
                    ' receipt text.
                    If mReader.GetString(5) = "Y" Then
                        ESC.Value = Chr(27)
                        receiptStr = ESC.Value & "|4C" & ESC.Value & "|bC" & ESC.Value & "|cAREDIRECT" & ESC.Value & "|N" & vbCrLf
                    End If

                    receiptStr &= mReader.GetString(2)

                    Dim success As Boolean = False

                    ' The first setting whose name equals the row's printer name wins, so if two
                    ' slots share a name the lower slot prints. A row whose name matches no
                    ' printer slot, such as a drawer name on a non-'D' row, leaves success False
                    ' and takes the failure path.
                    If mReader.GetString(1) = My.Settings.printer1 Then
                        success = PrintPrinter1(receiptStr, barcode, receiptPrinter, image)
                    ElseIf mReader.GetString(1) = My.Settings.printer2 Then
                        success = PrintPrinter2(receiptStr, barcode, receiptPrinter, image)
                    ElseIf mReader.GetString(1) = My.Settings.printer3 Then
                        success = PrintPrinter3(receiptStr, barcode, receiptPrinter, image)
                    ElseIf mReader.GetString(1) = My.Settings.printer4 Then
                        success = PrintPrinter4(receiptStr, barcode, receiptPrinter, image)
                    ElseIf mReader.GetString(1) = My.Settings.printer5 Then
                        success = PrintPrinter5(receiptStr, barcode, receiptPrinter, image)
                    ElseIf mReader.GetString(1) = My.Settings.printer6 Then
                        success = PrintPrinter6(receiptStr, barcode, receiptPrinter, image)
                    ElseIf mReader.GetString(1) = My.Settings.printer7 Then
                        success = PrintPrinter7(receiptStr, barcode, receiptPrinter, image)
                    ElseIf mReader.GetString(1) = My.Settings.printer8 Then
                        success = PrintPrinter8(receiptStr, barcode, receiptPrinter, image)
                    End If

                    If success Then
                        mSQL = "UPDATE printer_receipts SET status = 'C' WHERE receipt_id = '" & receiptID & "'"
                        mQuery.NonQuery(mSQL)
                    Else
                        ' Only type 'K' rows are retried or redirected. Every other failing type
                        ' is marked 'E' at once, with a notification.
                        If mReader.GetValue(3) = "K" Then
                            ' The first failures only raise the retry count: 0, 1 and 2 each
                            ' become one higher. The row stays 'O' and is tried again on the next
                            ' poll.
                            If mReader.GetValue(6) >= 3 Then
                                Dim curDateTime As String = Format(Now, "yyyyMMddHHmmss")
                                mSQL = "INSERT INTO notifications (description, type, date, text) VALUES ('Printer Error','U','" & curDateTime & "','Printer " & mQuery.EscapeString(receiptPrinter) & " failed to print.')"
                                mQuery.NonQuery(mSQL)

                                mSQL = "SELECT COUNT(*) AS count FROM printers WHERE type = 'K'"
                                Dim numPrinters As Integer = mQuery.SelectInteger(mSQL, 0)

                                ' Once retry reaches 3, currentTry counts the redirects made so
                                ' far plus one. With two 'K' printers, retry 3 gives currentTry 1,
                                ' which differs from 2, so the row is redirected and retry becomes
                                ' 4. A further failure gives currentTry 2, which equals 2, so the
                                ' row is marked 'E'. Every failure from retry 3 onward also writes
                                ' a notification row.
                                Dim currentTry As Integer = mReader.GetValue(6) - 2

                                If numPrinters = currentTry Then
                                    mSQL = "UPDATE printer_receipts SET status = 'E' WHERE receipt_id = '" & receiptID & "'"
                                    mQuery.NonQuery(mSQL)
                                Else
                                    ' TOP 1 with no ORDER BY returns whichever other 'K' printer
                                    ' the server picks. If no other 'K' printer exists, the row is
                                    ' left unchanged and stays 'O'.
                                    mSQL = "SELECT TOP 1 printer_name FROM printers WHERE type = 'K' AND printer_name <> '" & mQuery.EscapeString(receiptPrinter) & "'"
                                    If mQuery.SelectString(mSQL, 0) <> "" Then
                                        Dim retry As Integer
                                        retry = mReader.GetValue(6)
                                        retry += 1
                                        ' The right-hand side is evaluated before the assignment,
                                        ' so mSQL is still the SELECT when it is run again here to
                                        ' fetch the new printer name. A redirected row is only
                                        ' picked up again if the new name is one of this spooler's
                                        ' configured printers.
                                        mSQL = "UPDATE printer_receipts SET printer_name = '" & mQuery.EscapeString(mQuery.SelectString(mSQL, 0)) & "', retry = '" & retry & "', redirect = 'Y' WHERE receipt_id = '" & receiptID & "'"
                                        mQuery.NonQuery(mSQL)
                                    End If
                                End If
                            Else
                                Dim retry As Integer
                                retry = mReader.GetValue(6)
                                retry += 1
                                mSQL = "UPDATE printer_receipts SET retry = '" & retry & "' WHERE receipt_id = '" & receiptID & "'"
                                mQuery.NonQuery(mSQL)
                            End If

                        Else
                            ' Failed non-'K' jobs are not retried. The row is marked 'E' and a
                            ' notification row with a yyyyMMddHHmmss timestamp is inserted.
                            mSQL = "UPDATE printer_receipts SET status = 'E' WHERE receipt_id = '" & receiptID & "'"
                            mQuery.NonQuery(mSQL)
                            Dim curDateTime As String = Format(Now, "yyyyMMddHHmmss")
                            mSQL = "INSERT INTO notifications (description, type, date, text) VALUES ('Printer Error','U','" & curDateTime & "','Printer " & mQuery.EscapeString(receiptPrinter) & " failed to print.')"
                            mQuery.NonQuery(mSQL)
                        End If
                    End If
                End If
            Loop
            ' Cleanup runs only on the normal path. On an exception the Catch below disposes the
            ' connection, and rows not yet reached stay 'O' for the next poll.
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, "")
            mConn.Dispose()
        End Try


        ' Re-enabling sits after the Try block, so the timer restarts whether or not the pass
        ' ended in an exception.
        tmrPrinters.Enabled = True
    End Sub

    ''' <summary>
    ''' Polling is paused while the modal settings form is open so that no pass runs while settings
    ''' change. This handler only pauses and resumes the timer: the OPOS devices opened by
    ''' tmrStartUp_Tick stay as they were.
    ''' </summary>
    Private Sub winprtspl_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles winprtspl.MouseDoubleClick
        tmrPrinters.Enabled = False

        Dim frm As New frmSettings
        Try
            frm.ShowDialog()
        Finally
            frm.Dispose()
        End Try

        tmrPrinters.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens, claims and enables printer1 when its name is set. The ResultCode a caller reads
    ''' afterwards comes from the last device call made here. PrintPrinter1 uses that value after a
    ''' reclaim to decide whether to reprint.
    ''' </summary>
    Private Sub ClaimPrinter1()
        If My.Settings.printer1 <> "" Then

            With printer1
                .Open(My.Settings.printer1)
                ' After a logged open failure the method still goes on to the claim and enable
                ' steps. The claim check below therefore runs against a device that has just been
                ' closed.
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Cannot open printer!" & vbCrLf & "Printer Name: " & My.Settings.printer1)
                    .ReleaseDevice()
                    .Close()
                End If
                .ClaimDevice(1000)
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Cannot claim printer!" & vbCrLf & "Printer Name: " & My.Settings.printer1 & " " & .ResultCodeExtended & .ResultCode)
                    .ReleaseDevice()
                    .Close()

                End If
                ' Enabling is done unconditionally, after both checks.
                .DeviceEnabled = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' Undoes ClaimPrinter1 in reverse order: disable, release, close. It is skipped when no
    ''' printer1 name is set.
    ''' </summary>
    Private Sub ReleasePrinter1()
        If My.Settings.printer1 <> "" Then
            With printer1
                .DeviceEnabled = False
                .ReleaseDevice()
                .Close()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Used by PrintPrinter2 after each job when release_printers is on, and by its failure branch.
    ''' </summary>
    Private Sub ReleasePrinter2()
        If My.Settings.printer2 <> "" Then
            With printer2
                .DeviceEnabled = False
                .ReleaseDevice()
                .Close()
            End With
        End If
    End Sub

    Private Sub ReleasePrinter3()
        If My.Settings.printer3 <> "" Then
            With printer3
                .DeviceEnabled = False
                .ReleaseDevice()
                .Close()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same open, claim and enable sequence as ClaimPrinter1, for slot 2. tmrStartUp_Tick calls it
    ''' only when release_printers is off. Otherwise PrintPrinter2 calls it at the start of each
    ''' job.
    ''' </summary>
    Private Sub ClaimPrinter2()
        If My.Settings.printer2 <> "" Then
            With printer2
                .Open(My.Settings.printer2)
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Cannot open printer!" & vbCrLf & "Printer Name: " & My.Settings.printer2)
                    .ReleaseDevice()
                    .Close()
                End If
                .ClaimDevice(1000)
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Cannot claim printer!" & vbCrLf & "Printer Name: " & My.Settings.printer2)
                    .ReleaseDevice()
                    .Close()
                End If
                .DeviceEnabled = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' The slot 3 version, which also writes ResultCode and ResultCodeExtended into both log
    ''' messages.
    ''' </summary>
    Private Sub ClaimPrinter3()
        If My.Settings.printer3 <> "" Then
            With printer3
                .Open(My.Settings.printer3)
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Cannot open printer!" & vbCrLf & "Printer Name: " & My.Settings.printer3 & vbCrLf & "Error: " & .ResultCode & " " & .ResultCodeExtended)
                    .ReleaseDevice()
                    .Close()
                End If
                .ClaimDevice(1000)
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Cannot claim printer!" & vbCrLf & "Printer Name: " & My.Settings.printer3 & vbCrLf & "Error: " & .ResultCode & " " & .ResultCodeExtended)
                    .ReleaseDevice()
                    .Close()
                End If
                .DeviceEnabled = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' Slot 4 version of the open, claim and enable sequence. It is called at startup and by
    ''' PrintPrinter4 when a print call reports result code 101.
    ''' </summary>
    Private Sub ClaimPrinter4()
        If My.Settings.printer4 <> "" Then
            With printer4
                .Open(My.Settings.printer4)
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Cannot open printer!" & vbCrLf & "Printer Name: " & My.Settings.printer4)
                    .ReleaseDevice()
                    .Close()
                End If
                .ClaimDevice(1000)
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Cannot claim printer!" & vbCrLf & "Printer Name: " & My.Settings.printer4)
                    .ReleaseDevice()
                    .Close()
                End If
                .DeviceEnabled = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' Slot 5 version of the same sequence. It is called at startup and by PrintPrinter5 on result
    ''' code 101.
    ''' </summary>
    Private Sub ClaimPrinter5()
        If My.Settings.printer5 <> "" Then
            With printer5
                .Open(My.Settings.printer5)
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Cannot open printer!" & vbCrLf & "Printer Name: " & My.Settings.printer5)
                    .ReleaseDevice()
                    .Close()
                End If
                .ClaimDevice(1000)
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Cannot claim printer!" & vbCrLf & "Printer Name: " & My.Settings.printer5)
                    .ReleaseDevice()
                    .Close()
                End If
                .DeviceEnabled = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' Slot 6 version of the same sequence. It is called at startup and by PrintPrinter6 on result
    ''' code 101.
    ''' </summary>
    Private Sub ClaimPrinter6()
        If My.Settings.printer6 <> "" Then
            With printer6
                .Open(My.Settings.printer6)
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Cannot open printer!" & vbCrLf & "Printer Name: " & My.Settings.printer6)
                    .ReleaseDevice()
                    .Close()
                End If
                .ClaimDevice(1000)
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Cannot claim printer!" & vbCrLf & "Printer Name: " & My.Settings.printer6)
                    .ReleaseDevice()
                    .Close()
                End If
                .DeviceEnabled = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' Slot 7 version of the same sequence. It is called at startup and by PrintPrinter7 on result
    ''' code 101.
    ''' </summary>
    Private Sub ClaimPrinter7()
        If My.Settings.printer7 <> "" Then
            With printer7
                .Open(My.Settings.printer7)
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Cannot open printer!" & vbCrLf & "Printer Name: " & My.Settings.printer7)
                    .ReleaseDevice()
                    .Close()
                End If
                .ClaimDevice(1000)
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Cannot claim printer!" & vbCrLf & "Printer Name: " & My.Settings.printer7)
                    .ReleaseDevice()
                    .Close()
                End If
                .DeviceEnabled = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' Slot 8 version of the same sequence. It is called at startup and by PrintPrinter8 on result
    ''' code 101.
    ''' </summary>
    Private Sub ClaimPrinter8()
        If My.Settings.printer8 <> "" Then
            With printer8
                .Open(My.Settings.printer8)
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Cannot open printer!" & vbCrLf & "Printer Name: " & My.Settings.printer8)
                    .ReleaseDevice()
                    .Close()
                End If
                .ClaimDevice(1000)
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Cannot claim printer!" & vbCrLf & "Printer Name: " & My.Settings.printer8)
                    .ReleaseDevice()
                    .Close()
                End If
                .DeviceEnabled = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' Prints one receipt on printer1. The optional logo comes first, then the receipt text, then
    ''' the barcode as readable text and optionally as a barcode graphic, then a closing escape
    ''' sequence. The function returns True only when the device's last ResultCode is 0. It returns
    ''' False without printing when no printer1 name is set.
    ''' </summary>
    Private Function PrintPrinter1(ByVal receiptStr As String, ByVal barcode As String, ByVal printer As String, ByVal image As Boolean)
        Dim success As Boolean = False
        Dim claimf As Boolean = True
        ' Slot 1 pads the barcode to six digits: "7" becomes "000007" and "12345" becomes
        ' "012345". Values of six or more characters are left as they are. "0" and "" both become
        ' "", meaning no barcode.
        If barcode <> "0" And barcode <> "" Then
            If barcode.Length < 2 Then
                barcode = "00000" & barcode
            ElseIf barcode.Length < 3 Then
                barcode = "0000" & barcode
            ElseIf barcode.Length < 4 Then
                barcode = "000" & barcode
            ElseIf barcode.Length < 5 Then
                barcode = "00" & barcode
            ElseIf barcode.Length < 6 Then
                barcode = "0" & barcode
            End If
        Else
            barcode = ""
        End If
        If My.Settings.printer1 <> "" Then
            With printer1
Reprint:

                ' The logo prints only when the row asked for one and a logo path is configured.
                If image And My.Settings.logo_path <> "" Then
                    .PrintBitmap(2, My.Settings.logo_path, My.Settings.image_width, -2)
                End If

                .PrintNormal(2, receiptStr)

                ' Slot 1 prints the barcode digits as a text line. The barcode graphic is added
                ' only when print_barcode is on, at height 80 here and 40 in the duplicate copy.
                If barcode <> "0" And barcode <> "" Then

                    .PrintNormal(2, vbCrLf & vbCrLf)
                    ESC.Value = Chr(27)
                    .PrintNormal(2, barcode & vbCrLf)
                    If My.Settings.print_barcode Then .PrintBarCode(2, barcode, 108, 80, .RecLineWidth, -2, -13)

                End If

                ' The closing escape sequence is sent only when there is a barcode. A receipt
                ' without one ends after its text.
                If barcode <> "" And barcode <> "0" Then
                    .PrintNormal(2, vbCrLf & ESC.Value & "|fP")
                End If

                ' Result code 101 triggers a full reopen and reclaim, and the job is printed again
                ' on the reclaimed device. If the reclaim fails, claimf keeps the failure branch
                ' from releasing the device that ClaimPrinter1 has already closed.
                If .ResultCode = 101 Then
                    ClaimPrinter1()
                    If .ResultCode = 0 Then GoTo Reprint
                    claimf = False
                End If

                ' ResultCode reflects only the last device call, so an earlier call in the
                ' sequence that failed and was followed by a successful one is not seen here.
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Error printing!" & vbCrLf & "Printer Name: " & printer & vbCrLf & "Result Code: " & .ResultCode)
                    If claimf Then ReleasePrinter1()
                    success = False
                    Return success
                Else
                    success = True
                End If
            End With
            ' This is the one-time second copy for the first successful job while print1 is False.
            ' Its failure logs and returns False without the release that the first pass does.
            If Not print1 Then
                With printer1
                    If image And My.Settings.logo_path <> "" Then
                        .PrintBitmap(2, My.Settings.logo_path, My.Settings.image_width, -2)
                    End If

                    .PrintNormal(2, receiptStr)

                    If barcode <> "0" And barcode <> "" Then

                        .PrintNormal(2, vbCrLf & vbCrLf)
                        ESC.Value = Chr(27)
                        If My.Settings.print_barcode Then .PrintBarCode(2, barcode, 108, 40, .RecLineWidth, -2, -13)
                        .PrintNormal(2, vbCrLf & ESC.Value & "|fP")

                    End If

                    ' A 101 here triggers a reclaim, but the copy is not printed again. The check
                    ' below then reads the ResultCode left by the reclaim.
                    If .ResultCode = 101 Then
                        ClaimPrinter1()
                    End If
                    If .ResultCode <> 0 Then
                        ErrorLog.AppEventLog("Error printing!" & vbCrLf & "Printer Name: " & printer & vbCrLf & "Result Code: " & .ResultCode)
                        success = False
                        Return success
                    Else
                        success = True
                    End If
                End With
            End If
            ' Set only after every print in this call has succeeded, so the duplicate copy is not
            ' made again during this run.
            print1 = True
        End If

        Return success
    End Function

    ''' <summary>
    ''' Prints one receipt on printer2. It uses the same layout as slot 1, except that the barcode
    ''' graphic always prints and no digit line is printed. When release_printers is on, the printer
    ''' is claimed at the start of each job and released at the end.
    ''' </summary>
    Private Function PrintPrinter2(ByVal receiptStr As String, ByVal barcode As String, ByVal printer As String, ByVal image As Boolean)
        Dim success As Boolean = False
        Dim claimf As Boolean = True

        ' In release mode, printer2 is not held between jobs. This claim is paired with the
        ' release at the end of the method.
        If My.Settings.release_printers Then ClaimPrinter2()

        ' Slots 2 to 8 pad to five digits: "7" becomes "00007" and "1234" becomes "01234". Longer
        ' values are left as they are. A "0" is kept, but the tests below treat it the same as "".
        If barcode <> "0" And barcode <> "" Then
            If barcode.Length < 2 Then
                barcode = "0000" & barcode
            ElseIf barcode.Length < 3 Then
                barcode = "000" & barcode
            ElseIf barcode.Length < 4 Then
                barcode = "00" & barcode
            ElseIf barcode.Length < 5 Then
                barcode = "0" & barcode
            End If
        End If
        If My.Settings.printer2 <> "" Then
            With printer2
Reprint:
                If image And My.Settings.logo_path <> "" Then
                    .PrintBitmap(2, My.Settings.logo_path, My.Settings.image_width, -2)
                End If
                .PrintNormal(2, receiptStr)

                If barcode <> "0" And barcode <> "" Then

                    .PrintNormal(2, vbCrLf & vbCrLf)
                    ESC.Value = Chr(27)
                    .PrintBarCode(2, barcode, 108, 40, .RecLineWidth, -2, -13)
                    .PrintNormal(2, vbCrLf & ESC.Value & "|fP")

                End If

                If .ResultCode = 101 Then
                    ClaimPrinter2()
                    If .ResultCode = 0 Then GoTo Reprint
                    claimf = False
                End If
                If .ResultCode <> 0 Then
                    ' The release at the end of the method is not reached on this path, so this
                    ' line releases the device unless a reclaim has just failed.
                    ErrorLog.AppEventLog("Error printing!" & vbCrLf & "Printer Name: " & printer & vbCrLf & "Result Code: " & .ResultCode)
                    If claimf Then ReleasePrinter2()
                    success = False
                    Return success
                Else
                    success = True
                End If
            End With
            ' This is the one-time second copy while print2 is False. Its failure returns before
            ' the release-mode release below.
            If Not print2 Then
                With printer2
                    If image And My.Settings.logo_path <> "" Then
                        .PrintBitmap(2, My.Settings.logo_path, My.Settings.image_width, -2)
                    End If
                    .PrintNormal(2, receiptStr)

                    If barcode <> "0" And barcode <> "" Then

                        .PrintNormal(2, vbCrLf & vbCrLf)
                        ESC.Value = Chr(27)
                        .PrintBarCode(2, barcode, 108, 40, .RecLineWidth, -2, -13)
                        .PrintNormal(2, vbCrLf & ESC.Value & "|fP")

                    End If

                    If .ResultCode = 101 Then
                        ClaimPrinter2()
                    End If
                    If .ResultCode <> 0 Then
                        ErrorLog.AppEventLog("Error printing!" & vbCrLf & "Printer Name: " & printer & vbCrLf & "Result Code: " & .ResultCode)
                        success = False
                        Return success
                    Else
                        success = True
                    End If
                End With
            End If

            print2 = True
        End If

        ' Reached only after every print in this call succeeded, or when no printer2 name is set.
        ' The failure returns above skip it.
        If My.Settings.release_printers Then ReleasePrinter2()

        Return success
    End Function

    ''' <summary>
    ''' Prints one receipt on printer3 with the slot 2 layout. Printer3 stays claimed between jobs.
    ''' After a failed print it is released, unless a reclaim has just failed.
    ''' </summary>
    Private Function PrintPrinter3(ByVal receiptStr As String, ByVal barcode As String, ByVal printer As String, ByVal image As Boolean)
        Dim success As Boolean = False
        Dim claimf As Boolean = True
        ' Pads to five digits: "42" becomes "00042".
        If barcode <> "0" And barcode <> "" Then
            If barcode.Length < 2 Then
                barcode = "0000" & barcode
            ElseIf barcode.Length < 3 Then
                barcode = "000" & barcode
            ElseIf barcode.Length < 4 Then
                barcode = "00" & barcode
            ElseIf barcode.Length < 5 Then
                barcode = "0" & barcode
            End If
        End If
        If My.Settings.printer3 <> "" Then
            With printer3
Reprint:
                If image And My.Settings.logo_path <> "" Then
                    .PrintBitmap(2, My.Settings.logo_path, My.Settings.image_width, -2)
                End If
                .PrintNormal(2, receiptStr)

                If barcode <> "0" And barcode <> "" Then

                    .PrintNormal(2, vbCrLf & vbCrLf)
                    ESC.Value = Chr(27)
                    .PrintBarCode(2, barcode, 108, 40, .RecLineWidth, -2, -13)
                    .PrintNormal(2, vbCrLf & ESC.Value & "|fP")

                End If

                ' A 101 reopens and reclaims printer3 and restarts the whole job from the logo. If
                ' the reclaim fails, claimf stops the release below from acting on a device that
                ' ClaimPrinter3 has already closed.
                If .ResultCode = 101 Then
                    ClaimPrinter3()
                    If .ResultCode = 0 Then GoTo Reprint
                    claimf = False
                End If
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Error printing!" & vbCrLf & "Printer Name: " & printer & vbCrLf & "Result Code: " & .ResultCode)
                    If claimf Then ReleasePrinter3()
                    success = False
                    Return success
                Else
                    success = True
                End If
            End With
            ' This is the one-time second copy for the first successful job while print3 is False.
            If Not print3 Then
                With printer3
                    If image And My.Settings.logo_path <> "" Then
                        .PrintBitmap(2, My.Settings.logo_path, My.Settings.image_width, -2)
                    End If
                    .PrintNormal(2, receiptStr)

                    If barcode <> "0" And barcode <> "" Then

                        .PrintNormal(2, vbCrLf & vbCrLf)
                        ESC.Value = Chr(27)
                        .PrintBarCode(2, barcode, 108, 40, .RecLineWidth, -2, -13)
                        .PrintNormal(2, vbCrLf & ESC.Value & "|fP")

                    End If

                    If .ResultCode = 101 Then
                        ClaimPrinter3()
                    End If
                    If .ResultCode <> 0 Then
                        ErrorLog.AppEventLog("Error printing!" & vbCrLf & "Printer Name: " & printer & vbCrLf & "Result Code: " & .ResultCode)
                        success = False
                        Return success
                    Else
                        success = True
                    End If
                End With
            End If
            print3 = True
        End If

        Return success
    End Function

    ''' <summary>
    ''' Prints one receipt on printer4. Unlike slots 1 to 3, the device is not released on failure,
    ''' so it stays claimed for the next job.
    ''' </summary>
    Private Function PrintPrinter4(ByVal receiptStr As String, ByVal barcode As String, ByVal printer As String, ByVal image As Boolean)
        Dim success As Boolean
        If barcode <> "0" And barcode <> "" Then
            If barcode.Length < 2 Then
                barcode = "0000" & barcode
            ElseIf barcode.Length < 3 Then
                barcode = "000" & barcode
            ElseIf barcode.Length < 4 Then
                barcode = "00" & barcode
            ElseIf barcode.Length < 5 Then
                barcode = "0" & barcode
            End If
        End If
        If My.Settings.printer4 <> "" Then
            With printer4
Reprint:
                ' Slots 4 to 8 print the logo whenever the row asks for one, without checking that
                ' logo_path is set.
                If image Then
                    .PrintBitmap(2, My.Settings.logo_path, My.Settings.image_width, -2)
                End If
                .PrintNormal(2, receiptStr)

                If barcode <> "0" And barcode <> "" Then

                    .PrintNormal(2, vbCrLf & vbCrLf)
                    ESC.Value = Chr(27)
                    .PrintBarCode(2, barcode, 108, 40, .RecLineWidth, -2, -13)
                    .PrintNormal(2, vbCrLf & ESC.Value & "|fP")

                End If

                ' On 101 the printer is reclaimed and the job restarts from the logo if the
                ' reclaim succeeds. Otherwise the failure branch below logs and returns False.
                If .ResultCode = 101 Then
                    ClaimPrinter4()
                    If .ResultCode = 0 Then GoTo Reprint
                End If
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Error printing!" & vbCrLf & "Printer Name: " & printer & vbCrLf & "Result Code: " & .ResultCode)
                    success = False
                    Return success
                Else
                    success = True
                End If
            End With
            ' This is the one-time second copy while print4 is False, printed with the same layout
            ' as the first.
            If Not print4 Then
                With printer4
                    If image Then
                        .PrintBitmap(2, My.Settings.logo_path, My.Settings.image_width, -2)
                    End If
                    .PrintNormal(2, receiptStr)

                    If barcode <> "0" And barcode <> "" Then

                        .PrintNormal(2, vbCrLf & vbCrLf)
                        ESC.Value = Chr(27)
                        .PrintBarCode(2, barcode, 108, 40, .RecLineWidth, -2, -13)
                        .PrintNormal(2, vbCrLf & ESC.Value & "|fP")

                    End If

                    If .ResultCode = 101 Then
                        ClaimPrinter4()
                    End If
                    If .ResultCode <> 0 Then
                        ErrorLog.AppEventLog("Error printing!" & vbCrLf & "Printer Name: " & printer & vbCrLf & "Result Code: " & .ResultCode)
                        success = False
                        Return success
                    Else
                        success = True
                    End If
                End With
            End If
            print4 = True
        End If

        Return success
    End Function

    ''' <summary>
    ''' Prints one receipt on printer5 with the slot 4 behaviour: five-digit barcode padding, the
    ''' logo whenever the row asks for one, a reprint after a successful reclaim on 101, and no
    ''' release on failure.
    ''' </summary>
    Private Function PrintPrinter5(ByVal receiptStr As String, ByVal barcode As String, ByVal printer As String, ByVal image As Boolean)
        Dim success As Boolean
        If barcode <> "0" And barcode <> "" Then
            If barcode.Length < 2 Then
                barcode = "0000" & barcode
            ElseIf barcode.Length < 3 Then
                barcode = "000" & barcode
            ElseIf barcode.Length < 4 Then
                barcode = "00" & barcode
            ElseIf barcode.Length < 5 Then
                barcode = "0" & barcode
            End If
        End If
        If My.Settings.printer5 <> "" Then
            With printer5
Reprint:
                If image Then
                    .PrintBitmap(2, My.Settings.logo_path, My.Settings.image_width, -2)
                End If
                .PrintNormal(2, receiptStr)

                If barcode <> "0" And barcode <> "" Then

                    .PrintNormal(2, vbCrLf & vbCrLf)
                    ESC.Value = Chr(27)
                    .PrintBarCode(2, barcode, 108, 40, .RecLineWidth, -2, -13)
                    .PrintNormal(2, vbCrLf & ESC.Value & "|fP")

                End If

                If .ResultCode = 101 Then
                    ClaimPrinter5()
                    If .ResultCode = 0 Then GoTo Reprint
                End If
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Error printing!" & vbCrLf & "Printer Name: " & printer & vbCrLf & "Result Code: " & .ResultCode)
                    success = False
                    Return success
                Else
                    success = True
                End If
            End With
            ' This is the one-time second copy while print5 is False.
            If Not print5 Then
                With printer5
                    If image Then
                        .PrintBitmap(2, My.Settings.logo_path, My.Settings.image_width, -2)
                    End If
                    .PrintNormal(2, receiptStr)

                    If barcode <> "0" And barcode <> "" Then

                        .PrintNormal(2, vbCrLf & vbCrLf)
                        ESC.Value = Chr(27)
                        .PrintBarCode(2, barcode, 108, 40, .RecLineWidth, -2, -13)
                        .PrintNormal(2, vbCrLf & ESC.Value & "|fP")

                    End If

                    If .ResultCode = 101 Then
                        ClaimPrinter5()
                    End If
                    If .ResultCode <> 0 Then
                        ErrorLog.AppEventLog("Error printing!" & vbCrLf & "Printer Name: " & printer & vbCrLf & "Result Code: " & .ResultCode)
                        success = False
                        Return success
                    Else
                        success = True
                    End If
                End With
            End If
            print5 = True
        End If

        Return success
    End Function

    ''' <summary>
    ''' Prints one receipt on printer6 with the slot 4 behaviour, except that a "0" or empty barcode
    ''' is cleared to "" before printing.
    ''' </summary>
    Private Function PrintPrinter6(ByVal receiptStr As String, ByVal barcode As String, ByVal printer As String, ByVal image As Boolean)
        Dim success As Boolean
        ' "123" becomes "00123". "0" and "" fall to the Else branch and become "".
        If barcode <> "0" And barcode <> "" Then
            If barcode.Length < 2 Then
                barcode = "0000" & barcode
            ElseIf barcode.Length < 3 Then
                barcode = "000" & barcode
            ElseIf barcode.Length < 4 Then
                barcode = "00" & barcode
            ElseIf barcode.Length < 5 Then
                barcode = "0" & barcode
            End If
        Else
            barcode = ""
        End If
        If My.Settings.printer6 <> "" Then
            With printer6
Reprint:
                If image Then
                    .PrintBitmap(2, My.Settings.logo_path, My.Settings.image_width, -2)
                End If
                .PrintNormal(2, receiptStr)

                If barcode <> "0" And barcode <> "" Then

                    .PrintNormal(2, vbCrLf & vbCrLf)
                    ESC.Value = Chr(27)
                    .PrintBarCode(2, barcode, 108, 40, .RecLineWidth, -2, -13)
                    .PrintNormal(2, vbCrLf & ESC.Value & "|fP")

                End If

                If .ResultCode = 101 Then
                    ClaimPrinter6()
                    If .ResultCode = 0 Then GoTo Reprint
                End If
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Error printing!" & vbCrLf & "Printer Name: " & printer & vbCrLf & "Result Code: " & .ResultCode)
                    success = False
                    Return success
                Else
                    success = True
                End If
            End With
            ' This is the one-time second copy while print6 is False.
            If Not print6 Then
                With printer6
                    If image Then
                        .PrintBitmap(2, My.Settings.logo_path, My.Settings.image_width, -2)
                    End If
                    .PrintNormal(2, receiptStr)

                    If barcode <> "0" And barcode <> "" Then

                        .PrintNormal(2, vbCrLf & vbCrLf)
                        ESC.Value = Chr(27)
                        .PrintBarCode(2, barcode, 108, 40, .RecLineWidth, -2, -13)
                        .PrintNormal(2, vbCrLf & ESC.Value & "|fP")

                    End If

                    If .ResultCode = 101 Then
                        ClaimPrinter6()
                    End If
                    If .ResultCode <> 0 Then
                        ErrorLog.AppEventLog("Error printing!" & vbCrLf & "Printer Name: " & printer & vbCrLf & "Result Code: " & .ResultCode)
                        success = False
                        Return success
                    Else
                        success = True
                    End If
                End With
            End If
            print6 = True
        End If

        Return success
    End Function

    ''' <summary>
    ''' Prints one receipt on printer7 with the slot 4 behaviour: five-digit padding, the logo
    ''' whenever the row asks for one, a reprint after a successful reclaim on 101, and no release
    ''' on failure.
    ''' </summary>
    Private Function PrintPrinter7(ByVal receiptStr As String, ByVal barcode As String, ByVal printer As String, ByVal image As Boolean)
        Dim success As Boolean
        If barcode <> "0" And barcode <> "" Then
            If barcode.Length < 2 Then
                barcode = "0000" & barcode
            ElseIf barcode.Length < 3 Then
                barcode = "000" & barcode
            ElseIf barcode.Length < 4 Then
                barcode = "00" & barcode
            ElseIf barcode.Length < 5 Then
                barcode = "0" & barcode
            End If
        End If
        If My.Settings.printer7 <> "" Then
            With printer7
Reprint:
                If image Then
                    .PrintBitmap(2, My.Settings.logo_path, My.Settings.image_width, -2)
                End If
                .PrintNormal(2, receiptStr)

                If barcode <> "0" And barcode <> "" Then

                    .PrintNormal(2, vbCrLf & vbCrLf)
                    ESC.Value = Chr(27)
                    .PrintBarCode(2, barcode, 108, 40, .RecLineWidth, -2, -13)
                    .PrintNormal(2, vbCrLf & ESC.Value & "|fP")

                End If

                If .ResultCode = 101 Then
                    ClaimPrinter7()
                    If .ResultCode = 0 Then GoTo Reprint
                End If
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Error printing!" & vbCrLf & "Printer Name: " & printer & vbCrLf & "Result Code: " & .ResultCode)
                    success = False
                    Return success
                Else
                    success = True
                End If
            End With
            ' This is the one-time second copy while print7 is False.
            If Not print7 Then
                With printer7
                    If image Then
                        .PrintBitmap(2, My.Settings.logo_path, My.Settings.image_width, -2)
                    End If
                    .PrintNormal(2, receiptStr)

                    If barcode <> "0" And barcode <> "" Then

                        .PrintNormal(2, vbCrLf & vbCrLf)
                        ESC.Value = Chr(27)
                        .PrintBarCode(2, barcode, 108, 40, .RecLineWidth, -2, -13)
                        .PrintNormal(2, vbCrLf & ESC.Value & "|fP")

                    End If

                    If .ResultCode = 101 Then
                        ClaimPrinter7()
                    End If
                    If .ResultCode <> 0 Then
                        ErrorLog.AppEventLog("Error printing!" & vbCrLf & "Printer Name: " & printer & vbCrLf & "Result Code: " & .ResultCode)
                        success = False
                        Return success
                    Else
                        success = True
                    End If
                End With
            End If
            print7 = True
        End If

        Return success
    End Function

    ''' <summary>
    ''' Prints one receipt on printer8 with the slot 4 behaviour: five-digit padding, the logo
    ''' whenever the row asks for one, a reprint after a successful reclaim on 101, and no release
    ''' on failure.
    ''' </summary>
    Private Function PrintPrinter8(ByVal receiptStr As String, ByVal barcode As String, ByVal printer As String, ByVal image As Boolean)
        Dim success As Boolean
        If barcode <> "0" And barcode <> "" Then
            If barcode.Length < 2 Then
                barcode = "0000" & barcode
            ElseIf barcode.Length < 3 Then
                barcode = "000" & barcode
            ElseIf barcode.Length < 4 Then
                barcode = "00" & barcode
            ElseIf barcode.Length < 5 Then
                barcode = "0" & barcode
            End If
        End If
        If My.Settings.printer8 <> "" Then
            With printer8
Reprint:
                If image Then
                    .PrintBitmap(2, My.Settings.logo_path, My.Settings.image_width, -2)
                End If
                .PrintNormal(2, receiptStr)

                If barcode <> "0" And barcode <> "" Then

                    .PrintNormal(2, vbCrLf & vbCrLf)
                    ESC.Value = Chr(27)
                    .PrintBarCode(2, barcode, 108, 40, .RecLineWidth, -2, -13)
                    .PrintNormal(2, vbCrLf & ESC.Value & "|fP")

                End If

                If .ResultCode = 101 Then
                    ClaimPrinter8()
                    If .ResultCode = 0 Then GoTo Reprint
                End If
                If .ResultCode <> 0 Then
                    ErrorLog.AppEventLog("Error printing!" & vbCrLf & "Printer Name: " & printer & vbCrLf & "Result Code: " & .ResultCode)
                    success = False
                    Return success
                Else
                    success = True
                End If
            End With
            ' This is the one-time second copy while print8 is False.
            If Not print8 Then
                With printer8
                    If image Then
                        .PrintBitmap(2, My.Settings.logo_path, My.Settings.image_width, -2)
                    End If
                    .PrintNormal(2, receiptStr)

                    If barcode <> "0" And barcode <> "" Then

                        .PrintNormal(2, vbCrLf & vbCrLf)
                        ESC.Value = Chr(27)
                        .PrintBarCode(2, barcode, 108, 40, .RecLineWidth, -2, -13)
                        .PrintNormal(2, vbCrLf & ESC.Value & "|fP")

                    End If

                    If .ResultCode = 101 Then
                        ClaimPrinter8()
                    End If
                    If .ResultCode <> 0 Then
                        ErrorLog.AppEventLog("Error printing!" & vbCrLf & "Printer Name: " & printer & vbCrLf & "Result Code: " & .ResultCode)
                        success = False
                        Return success
                    Else
                        success = True
                    End If
                End With
            End If
            print8 = True
        End If

        Return success
    End Function

    ''' <summary>
    ''' Drives the kitchen-ticket path. The timer is stopped around LoadReceipt so a slow pass does
    ''' not overlap the next tick. An exception escaping LoadReceipt would leave it stopped, but
    ''' LoadReceipt catches its own exceptions.
    ''' </summary>
    Private Sub tmrTest_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTest.Tick

        tmrTest.Enabled = False

        LoadReceipt()

        tmrTest.Enabled = True
    End Sub

    ''' <summary>
    ''' Draws the whole contents of TextBox1 onto the page that is being printed. Both the 'W' rows
    ''' in tmrPrinters_Tick and LoadReceipt print through this handler.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        TextBox1.Print(0, TextBox1.TextLength, e)
    End Sub

    ''' <summary>
    ''' Right-aligns a price on a line of a given width by padding between the text and the price.
    ''' With width 20, "Burger" (6) and "5.00" (4), 10 spaces are added for a 20-character line.
    ''' When text and price together exceed the width, they are joined with no space.
    ''' </summary>
    Function MakePrintString(ByRef lRecLineChars As Integer, ByRef sBuf As String, ByRef sPrice As String)

        If lRecLineChars < Len(sBuf) + Len(sPrice) Then   'No padding needed

            MakePrintString = sBuf & sPrice

        Else    'Padding needed

            MakePrintString = sBuf & Space(lRecLineChars - (Len(sBuf) + Len(sPrice))) & sPrice

        End If

    End Function

    ''' <summary>
    ''' Reads open printer_receipts_driver rows for the eight printer names and builds each kitchen
    ''' ticket as RTF. It prints the ticket to the named Windows printer and marks the row 'C'.
    ''' Drawer names are not part of this query.
    ''' </summary>
    Public Sub LoadReceipt()

        Dim Connection As SqlClient.SqlConnection = Nothing
        Dim Command As System.Data.SqlClient.SqlCommand
        Dim Reader As System.Data.SqlClient.SqlDataReader

        mSQL = "SELECT row_id, printer_name, order_id, method, station_id, station_name, employee_id, terminal, kitchen_id, total_items, invoice_id, table_id, seat_num, kitchen_out FROM printer_receipts_driver WHERE status = 'O' AND (printer_name = '" & mQuery.EscapeString(My.Settings.printer1) & "' OR printer_name = '" & mQuery.EscapeString(My.Settings.printer2) & "' OR printer_name = '" & mQuery.EscapeString(My.Settings.printer3) & "' OR printer_name = '" & mQuery.EscapeString(My.Settings.printer4) & "' OR printer_name = '" & mQuery.EscapeString(My.Settings.printer5) & "' OR printer_name = '" & mQuery.EscapeString(My.Settings.printer6) & "' OR printer_name = '" & mQuery.EscapeString(My.Settings.printer7) & "' OR printer_name = '" & mQuery.EscapeString(My.Settings.printer8) & "')"

        Try
            Connection = New System.Data.SqlClient.SqlConnection(mConnString)
            Connection.Open()
            Command = New System.Data.SqlClient.SqlCommand(mSQL, Connection)
            Reader = Command.ExecuteReader()

            Do While Reader.Read()

                ' Clearing first means that a builder returning "" leaves the box empty, so the
                ' empty-text check below skips printing.
                TextBox1.Text = ""

                Dim kitchenOut As Boolean = False
                ' Only "Y" sets kitchenOut. It is passed as the sendKitchen argument, which
                ' narrows the builder's item filter to rows whose printed value is 'W' or 'X'.
                If Reader.GetString(13) = "Y" Then kitchenOut = True

                ' seat_num = 'Y' picks the seat-aware builder. station_id is passed plus one, so a
                ' stored 0 becomes station 1. That number is then matched against
                ' pending_order.printer1 and printer2, and selects the engonly_station setting.
                If Reader.GetValue(12) = "Y" Then
                    TextBox1.Rtf = CreateKitchenReceiptBySeat(Reader.GetValue(2), Reader.GetString(3), Reader.GetValue(4) + 1, Reader.GetString(5), Reader.GetValue(6), Reader.GetString(7), Reader.GetValue(8), Reader.GetValue(9), Reader.GetValue(10), Reader.GetValue(11), kitchenOut)
                Else
                    TextBox1.Rtf = CreateKitchenReceipt(Reader.GetValue(2), Reader.GetString(3), Reader.GetValue(4) + 1, Reader.GetString(5), Reader.GetValue(6), Reader.GetString(7), Reader.GetValue(8), Reader.GetValue(9), Reader.GetValue(10), Reader.GetValue(11), kitchenOut)
                End If
                ' The Windows printer is chosen per row by name. Margins are zeroed on
                ' PageSetupDialog1's page settings before each print.
                PrintDocument1.PrinterSettings.PrinterName = Reader.GetString(1)
                PageSetupDialog1.PageSettings.Margins.Left = 0
                PageSetupDialog1.PageSettings.Margins.Right = 0
                PageSetupDialog1.PageSettings.Margins.Top = 0
                PageSetupDialog1.PageSettings.Margins.Bottom = 0
                If Not TextBox1.Text = "" Then
                    PrintDocument1.Print()
                End If

                ' The row is marked 'C' even when the builder returned an empty ticket and nothing
                ' was printed. If Print throws, the Catch ends the loop before this line, and the
                ' row stays 'O' for the next tick.
                mSQL = "UPDATE printer_receipts_driver SET status = 'C' WHERE row_id = " & Reader.GetValue(0)
                mQuery.NonQuery(mSQL)

            Loop
            Reader.Close()
            Command.Dispose()
            Connection.Close()
            Connection.Dispose()
        Catch ex As Exception
            ' Any exception stops the whole pass. Rows already handled keep status 'C' and the
            ' rest are picked up on the next tick.
            ErrorLog.AppEventLog(ex, "")
            Connection.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Converts text into RTF hex escapes. Each character is encoded with code page 936, the same
    ''' code page declared by \ansicpg936 in the receipt header. Each resulting byte is written as
    ''' \' followed by two lowercase hex digits, so "A" becomes \'41. An empty string returns "",
    ''' and Nothing throws at value.Length.
    ''' </summary>
    Function AsciiEncode(ByVal value As String) As String
        ' Six characters per input character fits the largest case: two bytes, each written as
        ' three characters.
        Dim builder As New StringBuilder(value.Length * 6)

        For Each c As Char In value
            ' A character outside the code page is still encoded. The encoding's replacement byte
            ' is escaped like any other byte.
            Dim textEncoding As Encoding = Encoding.GetEncoding(936)
            Dim bytes As Byte() = textEncoding.GetBytes(CStr(c))
            Dim enc As String() = Array.ConvertAll(Of Byte, String)(bytes, Function(b As Byte) b.ToString("x2"))
            For i As Integer = 0 To enc.Length - 1
                builder.Append("\'")
                builder.Append(enc(i))
            Next
        Next

        Return builder.ToString()
    End Function

    ''' <summary>
    ''' Builds one station's kitchen ticket as RTF. The parts are a header by order method, a paid
    ''' banner, the order number, table or employee details, then each item with its translation,
    ''' options and modifiers, and a footer with counts and notes. It marks printed items and stores
    ''' a copy of the ticket in printer_receipts before returning it.
    ''' </summary>
    Public Function CreateKitchenReceipt(ByVal orderID As Integer, ByVal method As String, ByVal stationID As Integer, ByVal stationName As String, ByVal employeeID As Integer, ByVal terminal As String, ByVal kitchenID As Integer, ByVal totalItems As Integer, Optional ByVal invoiceID As String = "0", Optional ByVal tableID As Integer = 0, Optional ByVal sendKitchen As Boolean = False, Optional ByVal classify As String = "")

        Dim curDate As String = Format(Now, "g")
        Dim receiptStr As String = ""
        Dim headerStr As String = ""
        Dim tableInfoStr As String = ""
        Dim printed As String = ""
        Dim numItems As Integer = 0
        Dim rtfString As String = ""
        Dim dbpass As String = "YOUR_PASSPHRASE"
        mSQL = "SELECT CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',fname)) + ' ' + CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',lname)) AS name FROM employees WHERE employee_id = '" & employeeID & "'"
        Dim employeeName As String = mQuery.SelectString(mSQL, 0)
        Dim customerName As String
        Dim customerPhone As String
        Dim customerAddress As String
        Dim readyDate As String
        Dim orderNum As String
        Dim lookupSQL As String

        ' Method codes pick the header. 'T' and 'V' also look up the customer and ready time. An
        ' unrecognised code leaves the header empty and, further down, the order number prefix
        ' empty.
        Select Case method
            Case "D"
                headerStr = "Dine In Order"
            Case "T"
                mSQL = "SELECT customer_id, ready_date FROM orders_pending WHERE id = " & orderID
                Dim customerID As Integer = mQuery.SelectInteger(mSQL, 0)
                ' ready_date is read as a digit string: positions 1-4 year, 5-6 month, 7-8 day,
                ' 9-10 hour and 11-12 minute. "YYYYMMDDhhmm" becomes "MM/DD/YYYY hh:mm". The query
                ' is run once for each Mid call.
                readyDate = Mid(mQuery.SelectString(mSQL, 1), 5, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 7, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 1, 4) & " " & Mid(mQuery.SelectString(mSQL, 1), 9, 2) & ":" & Mid(mQuery.SelectString(mSQL, 1), 11, 2)
                mSQL = "SELECT CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',fname)) + ' ' + CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',lname)), CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',phone)) FROM customers WHERE customer_id = " & customerID
                customerName = mQuery.SelectString(mSQL, 0)
                customerPhone = mQuery.SelectString(mSQL, 1)
                headerStr = "Takeout Order" & "\par" & vbCrLf & customerName & "\par" & vbCrLf & customerPhone & "\par" & vbCrLf & "\par" & vbCrLf & "Order should be ready at: " & readyDate
            Case "V"
                mSQL = "SELECT customer_id, ready_date, address_id FROM orders_pending WHERE id = " & orderID
                Dim customerID As Integer = mQuery.SelectInteger(mSQL, 0)
                Dim addressId As Integer = mQuery.SelectInteger(mSQL, 2)
                readyDate = Mid(mQuery.SelectString(mSQL, 1), 5, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 7, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 1, 4) & " " & Mid(mQuery.SelectString(mSQL, 1), 9, 2) & ":" & Mid(mQuery.SelectString(mSQL, 1), 11, 2)
                mSQL = "SELECT CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',fname)) + ' ' + CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',lname)), CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',phone)) FROM customers WHERE customer_id = " & customerID
                customerName = mQuery.SelectString(mSQL, 0)
                customerPhone = mQuery.SelectString(mSQL, 1)
                mSQL = "SELECT CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',address1))  + ' ' + CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',address2)), city + ', ' + state + ' '+ zipcode FROM customers_addresses WHERE address_id = " & addressId
                customerAddress = mQuery.SelectString(mSQL, 0) & "\par" & vbCrLf & mQuery.SelectString(mSQL, 1)
                headerStr = "Delivery Order" & vbCrLf & customerName & "\par" & vbCrLf & customerPhone & "\par" & vbCrLf & customerAddress & "\par" & vbCrLf & "Order should be ready at: " & readyDate
            Case "L"
                headerStr = "Table Service Order"
            Case "B"
                headerStr = "Bar Order"
            Case "F"
                headerStr = "For Here"
            Case "G"
                headerStr = "To Go"
        End Select
        Dim paidStatus As String = ""

        ' The paid banner needs at least one ticket row and no unpaid ticket rows. An order with
        ' no tickets gets no banner.
        mSQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID
        If mQuery.NumRows(mSQL) > 0 Then
            mSQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
            If mQuery.NumRows(mSQL) = 0 Then
                paidStatus = "*** PAID ***" & "\par" & vbCrLf
            End If
        End If


        Dim orderDisplay As String = ""
        Dim orderNumTrunc As String = ""

        ' The order_num column is used when non-empty. Otherwise the internal id is shown.
        mSQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
        If mQuery.SelectString(mSQL, 0) <> "" Then
            orderNum = mQuery.SelectString(mSQL, 0)
        Else
            orderNum = orderID
        End If

        ' The prefix follows the method: 'D' and 'F' give "F", 'T' and 'G' give "T", 'L' gives
        ' "S", 'B' gives "B" and 'V' gives "D". Order 57 taken as delivery shows as "D57".
        Select Case method
            Case "D", "F"
                orderNumTrunc = "F" & orderNum
            Case "T", "G"
                orderNumTrunc = "T" & orderNum
            Case "L"
                orderNumTrunc = "S" & orderNum
            Case "B"
                orderNumTrunc = "B" & orderNum
            Case "V"
                orderNumTrunc = "D" & orderNum
        End Select

        orderDisplay = "Order Number: " & "\b " & orderNumTrunc & "\b0" & "\par" & vbCrLf

        ' Only table-service orders with a real table get the table number, server name and
        ' optional guest count. Every other order gets a plain employee line.
        If tableID <> 0 And method = "L" Then

            Dim guestInfo As String = ""

            If mQuery.GetSetting("numGuests", "settings_pos", False, "") = "Y" Then
                mSQL = "SELECT numGuests FROM tables_info WHERE table_id = '" & tableID & "'"
                guestInfo = "Number of Guests: " & "\b " & mQuery.SelectInteger(mSQL, 0) & "\b0" & "\par" & vbCrLf
            End If

            mSQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
            tableInfoStr = "Table #: " & "\b\fs40 " & mQuery.SelectString(mSQL, 0) & "\b0\fs20" & "\par" & vbCrLf & "\par" & vbCrLf & "Server: " & "\b " & employeeName & "\b0" & "\par" & vbCrLf & guestInfo & "\par" & vbCrLf
        Else
            tableInfoStr &= "Employee: " & employeeName & "\par" & vbCrLf & "\par" & vbCrLf
        End If

        ' The font table defines f0 as the main monospaced font and f1 as a font with a Chinese
        ' character set. Translated lines switch to \f1 and back to \f0, and the character escapes
        ' from AsciiEncode are read under the \ansicpg936 code page.
        rtfString = "{\rtf1\ansi\ansicpg936\deff0\deflang1033{\fonttbl{\f0\fmodern\fprq1\fcharset0 Courier New;}{\f1\fmodern\fprq6\fcharset134 SimSun;}{\f2\fswiss\fcharset0 Cordia New;}}{\*\generator Msftedit 5.41.21.2508;}\viewkind4\uc1\pard\f0\fs20 "

        ' \pard\qc centres only the kitchen number line. The next \pard returns to left-aligned
        ' text. \fs values are in half-points, so \fs48 is 24 point and \fs20 is 10 point.
        receiptStr = rtfString & "Station: " & "\b " & stationName & "\b0" & "\par" & vbCrLf & "\pard\qc\b\fs48 #" & kitchenID & "\b0\fs20" & "\par" & vbCrLf & "\pard\par" & vbCrLf & paidStatus & orderDisplay & "\b\fs30 " & headerStr & "\fs20\b0\par" & vbCrLf & tableInfoStr

        ' This is a case-sensitive test: only a connection string containing "melratra_trainer"
        ' exactly gets the training banner.
        If InStr(mConnString, "melratra_trainer", vbBinaryCompare) <> 0 Then
            receiptStr &= "\par" & vbCrLf & "*** TRAINING MODE ***" & "\par" & vbCrLf & "\par" & vbCrLf
        End If

        Dim printFilter As String = ""

        ' A kitchen-out resend takes only rows with printed 'W' or 'X'. A normal ticket also takes
        ' 'N' and 'E' rows. Rows already marked 'Y' are never reprinted by either filter.
        If sendKitchen Then
            printFilter = "(printed = 'W' OR printed = 'X')"
        Else
            printFilter = "(printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X')"
        End If

        ' classify is appended as raw RTF, after the header and before the items.
        If classify <> "" Then receiptStr &= classify

        Dim engOnly As String

        ' Stations 1 to 6 each have their own English-only setting. For any other number engOnly
        ' stays Nothing, which VB compares as "", so translations are still printed.
        Select Case stationID
            Case 1
                engOnly = mQuery.GetSetting("engonly_station1", "settings_pos", False, "")
            Case 2
                engOnly = mQuery.GetSetting("engonly_station2", "settings_pos", False, "")
            Case 3
                engOnly = mQuery.GetSetting("engonly_station3", "settings_pos", False, "")
            Case 4
                engOnly = mQuery.GetSetting("engonly_station4", "settings_pos", False, "")
            Case 5
                engOnly = mQuery.GetSetting("engonly_station5", "settings_pos", False, "")
            Case 6
                engOnly = mQuery.GetSetting("engonly_station6", "settings_pos", False, "")
        End Select

        Dim origItems = "Q"
        Dim priority As Integer = 0
        Dim specId As Integer = 0
        ' Sorting by special_id keeps the items of one special together. Sorting by print_priority
        ' within that drives the dashed separators further down.
        mSQL = "SELECT unique_id, quantity, item_name, price, itemid, printed, print_priority, printer1, printer2, special_id, isApp FROM pending_order WHERE id = '" & orderID & "' AND " & printFilter & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "') ORDER BY special_id, print_priority"

        mConn = New SqlClient.SqlConnection(mConnString)
        Try
            mConn.Open()
            mCommand = New System.Data.SqlClient.SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            ' No matching items means an empty ticket. The method returns "" at once, so there is
            ' no footer, no stored copy and no printing in LoadReceipt.
            If Not mReader.HasRows Then
                receiptStr = ""
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
                Return receiptStr
            End If
            Do While mReader.Read()

                Dim itemQty As Integer
                Dim itemArraySpaces As String
                itemQty = mReader.GetValue(1)

                ' The padding keeps item names in one column. "5" plus two spaces and "12" plus
                ' one space both start the name at the fourth character. Quantities of 100 or more
                ' push the name one place right.
                If itemQty > 9 Then
                    itemArraySpaces = " "
                Else
                    itemArraySpaces = "  "
                End If

                'prepare original item info
                Dim itemInfo As String = ""
                ' A row with itemid 0 is shown with the "CI - " prefix and its price. Catalogue
                ' items show no price.
                If mReader.GetValue(4) = 0 Then itemInfo = "CI - "
                Dim itemPriceDisplay As String = ""
                If mReader.GetValue(4) = 0 Then itemPriceDisplay = Format(mReader.GetDecimal(3), "c")

                lookupSQL = "SELECT item_abb FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"

                ' A non-empty abbreviation from menu_items replaces the item name. The lookup is
                ' run again to fetch the text.
                If mQuery.SelectString(lookupSQL, 0) <> "" Then
                    itemInfo &= mReader.GetValue(1) & itemArraySpaces & mQuery.SelectString(lookupSQL, 0) & " " & itemPriceDisplay
                Else
                    itemInfo &= mReader.GetValue(1) & itemArraySpaces & mReader.GetString(2) & " " & itemPriceDisplay
                End If

                ' origItems starts as "Q", so the appetiser heading prints only when the first row
                ' is an appetiser. The entree heading prints at each change from an appetiser row
                ' to a non-appetiser row.
                If mReader.GetString(10) = "Y" And origItems = "Q" Then receiptStr &= "\b ----------APPETISERS-----------\b0\par" & vbCrLf
                If (mReader.GetString(10) = "" Or mReader.GetString(10) = "N") And origItems = "Y" Then receiptStr &= "\b -----------ENTREES-------------\b0\par" & vbCrLf
                origItems = mReader.GetString(10)

                ' A translation from lang_items is added on its own line in the f1 font at a
                ' larger size, indented by the same spaces as the quantity column.
                If engOnly <> "Y" Then

                    lookupSQL = "SELECT text FROM lang_items WHERE item_id = " & mReader.GetValue(4)
                    If mQuery.NumRows(lookupSQL) <> 0 Then

                        Dim langItem As String = mQuery.SelectString(lookupSQL, 0)

                        Dim langItemAscii As String = ""
                        langItemAscii = AsciiEncode(langItem)

                        itemInfo &= "\par" & vbCrLf & "\f1\fs40  " & itemArraySpaces & langItemAscii & " \f0\fs20"
                    End If
                End If

                ' A dashed line is drawn whenever print_priority changes, but not before the first
                ' item, because priority starts at 0.
                If mReader.GetValue(6) <> priority And priority <> 0 Then
                    receiptStr &= "\par" & vbCrLf & "------------------------------\par" & vbCrLf
                End If
                priority = mReader.GetValue(6)

                ' When a new non-zero special starts, its menu name is printed as a heading. There
                ' is a blank line first when it follows a different special. The name is found
                ' through orders_special_id and then menu_menus.
                If mReader.GetValue(9) <> 0 And mReader.GetValue(9) <> specId Then

                    If specId <> 0 Then
                        receiptStr &= "\par" & vbCrLf
                    End If

                    mSQL = "SELECT special_id FROM orders_special_id WHERE special_uid = '" & mReader.GetValue(9) & "'"
                    Dim specialId As Integer = mQuery.SelectInteger(mSQL, 0)

                    mSQL = "SELECT menu_name FROM menu_menus WHERE menu_id = '" & specialId & "'"
                    Dim specialName As String = mQuery.SelectString(mSQL, 0)

                    mSQL = "SELECT SUM(price) FROM pending_order WHERE special_id = '" & mReader.GetValue(6) & "'"
                    receiptStr &= specialName & "\par" & vbCrLf
                End If
                specId = mReader.GetValue(9)

                ' Rows with printed 'E' or 'X' get the edited banner above the item line.
                If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then
                    receiptStr &= " ***** EDITTED ITEM ***** " & "\par" & vbCrLf
                End If
                receiptStr &= "\fs30 " & itemInfo & "\par" & vbCrLf & "\fs20 "
                numItems += itemQty
                ' A row with a 0 station in either column is marked 'Y' at once. Otherwise it
                ' waits until both stations are at or below the current one. An item for stations
                ' 2 and 4 stays pending when station 2 prints and is marked 'Y' when station 4
                ' prints. If station 4 prints first, the row is marked and station 2's filter no
                ' longer matches it.
                If mReader.GetValue(7) = 0 Or mReader.GetValue(8) = 0 Then
                    mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(0) & "'"
                    mQuery.NonQuery(mSQL)
                ElseIf mReader.GetValue(7) <= stationID And mReader.GetValue(8) <= stationID Then
                    mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(0) & "'"
                    mQuery.NonQuery(mSQL)
                End If

                Dim sConn As New SqlClient.SqlConnection(mConnString)
                Dim sCommand As System.Data.SqlClient.SqlCommand
                Dim sReader As System.Data.SqlClient.SqlDataReader

                ' The options of each item row are read on a separate connection because mReader
                ' is still open on mConn. Only SqlException is caught, so one failing option query
                ' drops that item's options and the loop goes on.
                mSQL = "SELECT option_name, modifier, optionID, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "' ORDER BY option_name, modifier DESC"

                Try
                    sConn.Open()
                    sCommand = New SqlClient.SqlCommand(mSQL, sConn)
                    sReader = sCommand.ExecuteReader()

                    Do While sReader.Read()
                        Dim modDisplay As String
                        Dim priceDisplay As String
                        Dim uniqueID2 As String
                        Dim qtyDisplay As String

                        modDisplay = sReader.GetString(1)
                        ' A modifier is wrapped in dashes, and a non-zero qty_mod is appended. A
                        ' modifier "NO" with qty_mod 2 gives "-NO-2 ".
                        If modDisplay <> "" Then modDisplay = "-" & modDisplay & "-"
                        If sReader.GetValue(3) <> 0 Then modDisplay &= sReader.GetString(3) & " "

                        ' An option with optionID 0 gets the "CO " prefix and, below, its price.
                        ' Column 4 repeats optionID, so both tests look at the same value.
                        If sReader.GetValue(2) = 0 Then
                            qtyDisplay = "CO "
                        Else
                            qtyDisplay = ""
                        End If

                        priceDisplay = ""

                        If sReader.GetValue(4) = 0 Then
                            priceDisplay = Format(CDec(sReader.GetDecimal(5)), "c")
                        End If

                        uniqueID2 = sReader.GetString(0)

                        lookupSQL = "SELECT text FROM lang_options WHERE option_id = " & sReader.GetValue(2)

                        ' An option translation is added to the price text on a new line in the f1
                        ' font, indented to the quantity column.
                        If mQuery.NumRows(lookupSQL) <> 0 Then

                            Dim langOpt As String = mQuery.SelectString(lookupSQL, 0)

                            Dim langOptAscii As String = ""
                            langOptAscii = AsciiEncode(langOpt)

                            priceDisplay &= "\par" & vbCrLf & "\f1\fs40  " & itemArraySpaces & langOptAscii & " \f0\fs20"
                        End If

                        receiptStr &= "\fs24 " & qtyDisplay & modDisplay & " " & sReader.GetString(0) & " " & priceDisplay & "\fs20\par" & vbCrLf
                    Loop

                    sReader.Close()
                    sConn.Close()
                    sConn.Dispose()
                Catch ex As SqlClient.SqlException
                    sConn.Dispose()
                    ErrorLog.AppEventLog(ex, "")
                End Try

            Loop

            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlClient.SqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")

        End Try

        ' Station Items is the sum of quantities printed on this ticket. Total Items is the count
        ' passed in by the caller, so the two differ when an order spans several stations.
        receiptStr &= "\par" & vbCrLf & "\par" & vbCrLf & "Station Items: " & numItems & "\par" & vbCrLf & "Total Items: " & totalItems & "\par" & vbCrLf & "\par" & vbCrLf & "Terminal: " & terminal & "\par" & vbCrLf & curDate

        mSQL = "SELECT notes FROM orders WHERE order_id = " & orderID
        If mQuery.SelectString(mSQL, 0) <> "" Then receiptStr &= "\par" & vbCrLf & "\par" & vbCrLf & "Order Notes: " & "\par" & vbCrLf & mQuery.SelectString(mSQL, 0)

        ' Every non-empty ticket is also stored as a new printer_receipts row, with only the
        ' receipt column supplied.
        mSQL = "INSERT INTO printer_receipts (receipt) VALUES ('" & mQuery.EscapeString(receiptStr) & "')"
        mQuery.NonQuery(mSQL)


        Return receiptStr

    End Function

    ''' <summary>
    ''' Builds the same header as CreateKitchenReceipt, then lists items in one of two ways
    ''' depending on the kitchen_group setting. One way groups items by seat and merges equal items
    ''' within a seat. The other lists rows sorted by appetiser flag and seat. A dashed line marks
    ''' each seat change. There are no special headings, and no copy is stored.
    ''' </summary>
    Public Function CreateKitchenReceiptBySeat(ByVal orderID As Integer, ByVal method As String, ByVal stationID As Integer, ByVal stationName As String, ByVal employeeID As Integer, ByVal terminal As String, ByVal kitchenID As Integer, ByVal totalItems As Integer, Optional ByVal invoiceID As String = "0", Optional ByVal tableID As Integer = 0, Optional ByVal sendKitchen As Boolean = False, Optional ByVal classify As String = "")

        Dim curDate As String = Format(Now, "g")
        Dim receiptStr As String = ""
        Dim headerStr As String = ""
        Dim orderInfoStr As String = ""
        Dim tableInfoStr As String = ""
        Dim numItems As Integer = 0
        Dim dbpass As String = "YOUR_PASSPHRASE"
        mSQL = "SELECT CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',fname)) +  ' ' + CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',lname)) AS name FROM employees WHERE employee_id = '" & employeeID & "'"
        Dim employeeName As String = mQuery.SelectString(mSQL, 0)
        Dim customerName As String
        Dim customerPhone As String
        Dim customerAddress As String
        Dim readyDate As String
        Dim orderNum As String
        Dim rtfString As String = ""
        Dim lookupSQL As String

        Select Case method
            Case "D"
                headerStr = "Dine In Order"

            Case "T"
                mSQL = "SELECT customer_id, ready_date FROM orders_pending WHERE id = " & orderID
                Dim customerID As Integer = mQuery.SelectInteger(mSQL, 0)
                readyDate = Mid(mQuery.SelectString(mSQL, 1), 5, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 7, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 1, 4) & " " & Mid(mQuery.SelectString(mSQL, 1), 9, 2) & ":" & Mid(mQuery.SelectString(mSQL, 1), 11, 2)
                mSQL = "SELECT CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',fname)) + ' ' + CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',lname)), CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',phone)) FROM customers WHERE customer_id = " & customerID
                customerName = mQuery.SelectString(mSQL, 0)
                customerPhone = mQuery.SelectString(mSQL, 1)
                headerStr = "Takeout Order" & "\par" & vbCrLf & customerName & "\par" & vbCrLf & customerPhone & "\par" & vbCrLf & "\par" & vbCrLf & "Order should be ready at: " & readyDate

            Case "V"
                mSQL = "SELECT customer_id, ready_date, address_id FROM orders_pending WHERE id = " & orderID
                Dim customerID As Integer = mQuery.SelectInteger(mSQL, 0)
                Dim addressId As Integer = mQuery.SelectInteger(mSQL, 2)
                readyDate = Mid(mQuery.SelectString(mSQL, 1), 5, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 7, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 1, 4) & " " & Mid(mQuery.SelectString(mSQL, 1), 9, 2) & ":" & Mid(mQuery.SelectString(mSQL, 1), 11, 2)
                mSQL = "SELECT CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',fname)) + ' ' + CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',lname)), CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',phone)) FROM customers WHERE customer_id = " & customerID
                customerName = mQuery.SelectString(mSQL, 0)
                customerPhone = mQuery.SelectString(mSQL, 1)
                mSQL = "SELECT CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',address1)) + ' ' + CONVERT(varchar(max), DECRYPTBYPASSPHRASE('" & dbpass & "',address2)), city + ', ' + state + ' ' + zipcode FROM customers_addresses WHERE address_id = " & addressId
                customerAddress = mQuery.SelectString(mSQL, 0) & "\par" & vbCrLf & mQuery.SelectString(mSQL, 1)
                headerStr = "Delivery Order" & vbCrLf & customerName & "\par" & vbCrLf & customerPhone & "\par" & vbCrLf & customerAddress & "\par" & vbCrLf & "Order should be ready at: " & readyDate
            Case "L"
                headerStr = "Table Service Order"
            Case "B"
                headerStr = "Bar Order"
            Case "F"
                headerStr = "For Here"
            Case "G"
                headerStr = "To Go"
        End Select
        Dim paidStatus As String = ""

        mSQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID
        If mQuery.NumRows(mSQL) > 0 Then
            mSQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
            If mQuery.NumRows(mSQL) = 0 Then
                paidStatus = "*** PAID ***" & "\par" & vbCrLf
            End If

        End If
        Dim orderDisplay As String = ""
        Dim orderNumTrunc As String = ""

        mSQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
        If mQuery.SelectString(mSQL, 0) <> "" Then
            orderNum = mQuery.SelectString(mSQL, 0)
        Else
            orderNum = orderID
        End If

        Select Case method
            Case "D", "F"
                orderNumTrunc = "F" & orderNum
            Case "T", "G"
                orderNumTrunc = "T" & orderNum
            Case "L"
                orderNumTrunc = "S" & orderNum
            Case "B"
                orderNumTrunc = "B" & orderNum
            Case "V"
                orderNumTrunc = "D" & orderNum
        End Select

        orderDisplay = "Order Number: " & "\b " & orderNumTrunc & "\b0" & "\par" & vbCrLf

        If tableID <> 0 And method = "L" Then

            Dim guestInfo As String = ""

            If mQuery.GetSetting("numGuests", "settings_pos", False, "") = "Y" Then
                mSQL = "SELECT numGuests FROM tables_info WHERE table_id = '" & tableID & "'"
                guestInfo = "Number of Guests: " & "\b " & mQuery.SelectInteger(mSQL, 0) & "\b0" & "\par" & vbCrLf
            End If

            mSQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
            tableInfoStr = "Table #: " & "\b\fs40 " & mQuery.SelectString(mSQL, 0) & "\b0\fs20" & "\par" & vbCrLf & "\par" & vbCrLf & "Server: " & "\b " & employeeName & "\b0" & "\par" & vbCrLf & guestInfo & "\par" & vbCrLf
        Else
            tableInfoStr &= "Employee: " & employeeName & "\par" & vbCrLf & "\par" & vbCrLf
        End If

        rtfString = "{\rtf1\ansi\ansicpg936\deff0\deflang1033{\fonttbl{\f0\fmodern\fprq1\fcharset0 Courier New;}{\f1\fmodern\fprq6\fcharset134 SimSun;}{\f2\fswiss\fcharset0 Cordia New;}}{\*\generator Msftedit 5.41.21.2508;}\viewkind4\uc1\pard\f0\fs20 "

        receiptStr = rtfString & "Station: " & "\b " & stationName & "\b0" & "\par" & vbCrLf & "\pard\qc\b\fs48 #" & kitchenID & "\b0\fs20" & "\par" & vbCrLf & "\pard\par" & vbCrLf & paidStatus & orderDisplay & "\b\fs30 " & headerStr & "\fs20\b0\par" & vbCrLf & tableInfoStr

        If InStr(mConnString, "melratra_trainer", vbBinaryCompare) <> 0 Then
            receiptStr &= "\par" & vbCrLf & "*** TRAINING MODE ***" & "\par" & vbCrLf & "\par" & vbCrLf
        End If

        Dim printFilter As String = ""

        If sendKitchen Then
            printFilter = "(printed = 'W' OR printed = 'X')"
        Else
            printFilter = "(printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X')"
        End If

        If classify <> "" Then receiptStr &= classify

        ' In both layouts this holds the last seat number, not a print priority. Seat changes draw
        ' the dashed separator.
        Dim priority As Decimal = 0
        Dim engOnly As String

        Select Case stationID
            Case 1
                engOnly = mQuery.GetSetting("engonly_station1", "settings_pos", False, "")
            Case 2
                engOnly = mQuery.GetSetting("engonly_station2", "settings_pos", False, "")
            Case 3
                engOnly = mQuery.GetSetting("engonly_station3", "settings_pos", False, "")
            Case 4
                engOnly = mQuery.GetSetting("engonly_station4", "settings_pos", False, "")
            Case 5
                engOnly = mQuery.GetSetting("engonly_station5", "settings_pos", False, "")
            Case 6
                engOnly = mQuery.GetSetting("engonly_station6", "settings_pos", False, "")
        End Select
        'select by seat
        If mQuery.GetSetting("kitchen_group", "settings_pos", False, "") = "Y" Then
            ' First the distinct seats holding matching items for this station are listed. Each
            ' seat then gets its own grouped item query.
            mSQL = "SELECT seat FROM pending_order WHERE id = '" & orderID & "' AND " & printFilter & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & " ') GROUP BY seat ORDER BY seat"

            Dim sConn As New SqlClient.SqlConnection(mConnString)
            Dim sCommand As System.Data.SqlClient.SqlCommand
            Dim sReader As System.Data.SqlClient.SqlDataReader

            Try
                sConn.Open()
                sCommand = New SqlClient.SqlCommand(mSQL, sConn)
                sReader = sCommand.ExecuteReader()
                ' No seats means an empty ticket, returned before any footer is added.
                If Not sReader.HasRows Then
                    Return ""
                End If
                Do While sReader.Read()


                    ' Rows of the same item on one seat are merged: their quantities are summed
                    ' and the lowest priority sorts them. The CASE turns 'X' into 'E', and 'E'
                    ' sorts before 'N' and 'W', so MIN reports 'E' when any merged row was edited.
                    ' Column 10 is the seat.
                    mSQL = "SELECT null, SUM(quantity), MAX(item_name), MAX(price), itemID, MIN(CASE WHEN printed = 'E' OR printed = 'X' THEN 'E' ELSE printed END), MIN(print_priority), MAX(printer1), MAX(printer2), MAX(special_id), seat FROM pending_order WHERE id = '" & orderID & "' AND " & printFilter & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "') AND seat = " & sReader.GetValue(0) & " GROUP BY itemID, seat ORDER BY MIN(print_priority)"

                    mConn = New SqlClient.SqlConnection(mConnString)
                    Try
                        mConn.Open()
                        mCommand = New System.Data.SqlClient.SqlCommand(mSQL, mConn)
                        mReader = mCommand.ExecuteReader()
                        ' An empty item list for any seat returns "" for the whole ticket,
                        ' dropping seats that were already built.
                        If Not mReader.HasRows Then
                            receiptStr = ""
                            mReader.Close()
                            mConn.Close()
                            mConn.Dispose()
                            Return receiptStr
                        End If
                        Do While mReader.Read()
                            Dim itemQty As Integer
                            Dim itemArraySpaces As String
                            itemQty = mReader.GetValue(1)

                            If itemQty > 9 Then
                                itemArraySpaces = " "
                            Else
                                itemArraySpaces = "  "
                            End If

                            'prepare original item info
                            Dim itemInfo As String = ""
                            If mReader.GetValue(4) = 0 Then itemInfo = "CI - "
                            Dim itemPriceDisplay As String = ""
                            If mReader.GetValue(4) = 0 Then itemPriceDisplay = Format(mReader.GetDecimal(3), "c")

                            lookupSQL = "SELECT item_abb FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"

                            If mQuery.SelectString(lookupSQL, 0) <> "" Then
                                itemInfo &= mReader.GetValue(1) & itemArraySpaces & mQuery.SelectString(lookupSQL, 0) & " " & itemPriceDisplay

                            Else
                                itemInfo &= mReader.GetValue(1) & itemArraySpaces & mReader.GetString(2) & " " & itemPriceDisplay

                            End If

                            If engOnly <> "Y" Then
                                lookupSQL = "SELECT text FROM lang_items WHERE item_id = " & mReader.GetValue(4)
                                If mQuery.NumRows(lookupSQL) <> 0 Then

                                    Dim langItem As String = mQuery.SelectString(lookupSQL, 0)

                                    Dim langItemAscii As String = ""
                                    langItemAscii = AsciiEncode(langItem)

                                    itemInfo &= "\par" & vbCrLf & "\f1\fs40  " & itemArraySpaces & langItemAscii & " \f0\fs20"
                                End If
                            End If

                            ' With seats 1 and then 2, a dashed line appears before seat 2's first
                            ' item. After seat 0 no line is drawn, because 0 is also the starting
                            ' value.
                            If mReader.GetValue(10) <> priority And priority <> 0 Then
                                receiptStr &= "------------------------------" & "\par" & vbCrLf
                            End If
                            priority = mReader.GetValue(10)

                            If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then
                                receiptStr &= " ***** EDITTED ITEM ***** " & "\par" & vbCrLf
                            End If

                            receiptStr &= "\fs30 " & itemInfo & "\par" & "\fs20 " & vbCrLf
                            numItems += itemQty

                            Dim itemConn As New SqlClient.SqlConnection(mConnString)
                            Dim itemCommand As System.Data.SqlClient.SqlCommand
                            Dim itemReader As System.Data.SqlClient.SqlDataReader
                            Dim optionCounter As Integer = 0
                            ' The separate rows behind the merged item are fetched so that each
                            ' row's options can be listed and each row can be marked printed on
                            ' its own.
                            mSQL = "SELECT unique_id, quantity FROM pending_order WHERE id = " & orderID & " AND " & printFilter & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "') AND itemID = '" & mReader.GetValue(4) & "' AND seat = " & mReader.GetValue(10)

                            Try
                                itemConn.Open()
                                itemCommand = New SqlClient.SqlCommand(mSQL, itemConn)
                                itemReader = itemCommand.ExecuteReader()

                                Do While itemReader.Read()

                                    Dim sconn2 As New SqlClient.SqlConnection(mConnString)
                                    Dim scommand2 As System.Data.SqlClient.SqlCommand
                                    Dim sreader2 As System.Data.SqlClient.SqlDataReader


                                    mSQL = "SELECT option_name, modifier, optionID, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & itemReader.GetValue(0) & "' ORDER BY option_name, modifier DESC"

                                    Try
                                        sconn2.Open()
                                        scommand2 = New SqlClient.SqlCommand(mSQL, sconn2)
                                        sreader2 = scommand2.ExecuteReader()

                                        Do While sreader2.Read()
                                            Dim modDisplay As String
                                            Dim priceDisplay As String
                                            Dim uniqueID2 As String
                                            Dim qtyDisplay As String
                                            ' optionCounter holds the unique_id of the last row
                                            ' that had options. With rows 101 (quantity 1) and 102
                                            ' (quantity 2), the options of 101 print plainly, and
                                            ' the first option of 102 is preceded by "2 " so its
                                            ' options read as a separate portion.
                                            If itemReader.GetValue(0) <> optionCounter And optionCounter <> 0 Then receiptStr &= "\fs24 " & itemReader.GetValue(1) & " "

                                            optionCounter = itemReader.GetValue(0)
                                            modDisplay = sreader2.GetString(1)
                                            If modDisplay <> "" Then modDisplay = "-" & modDisplay & "-"
                                            If sreader2.GetValue(3) <> 0 Then modDisplay &= sreader2.GetString(3) & " "
                                            If sreader2.GetValue(2) = 0 Then
                                                qtyDisplay = "CO "
                                            Else
                                                qtyDisplay = ""
                                            End If
                                            priceDisplay = ""
                                            If sreader2.GetValue(4) = 0 Then
                                                priceDisplay = Format(CDec(sreader2.GetDecimal(5)), "c")
                                            End If

                                            uniqueID2 = sreader2.GetString(0)

                                            lookupSQL = "SELECT text FROM lang_options WHERE option_id = " & sreader2.GetValue(2)
                                            If mQuery.NumRows(lookupSQL) <> 0 Then

                                                Dim langOpt As String = mQuery.SelectString(lookupSQL, 0)

                                                Dim langOptAscii As String = ""
                                                langOptAscii = AsciiEncode(langOpt)

                                                priceDisplay &= "\par" & vbCrLf & "\f1\fs40  " & itemArraySpaces & langOptAscii & " \f0\fs20"
                                            End If

                                            receiptStr &= "\fs24 " & qtyDisplay & modDisplay & " " & sreader2.GetString(0) & " " & priceDisplay & "\fs20\par" & vbCrLf
                                        Loop

                                        sreader2.Close()
                                        sconn2.Close()
                                        sconn2.Dispose()
                                    Catch ex As SqlClient.SqlException
                                        sconn2.Dispose()
                                        ErrorLog.AppEventLog(ex, "")
                                    End Try

                                    ' Each row is marked using the merged group's MAX(printer1)
                                    ' and MAX(printer2), under the same station rule as the plain
                                    ' builder. Rows of one group are marked together.
                                    If mReader.GetValue(7) = 0 Or mReader.GetValue(8) = 0 Then
                                        mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & itemReader.GetValue(0) & "'"
                                        mQuery.NonQuery(mSQL)
                                    ElseIf mReader.GetValue(7) <= stationID And mReader.GetValue(8) <= stationID Then
                                        mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & itemReader.GetValue(0) & "'"
                                        mQuery.NonQuery(mSQL)
                                    End If

                                Loop

                                itemReader.Close()
                                itemCommand.Dispose()
                                itemConn.Close()
                                itemConn.Dispose()
                            Catch ex As Exception
                                ErrorLog.AppEventLog(ex, "")
                                itemConn.Dispose()

                            End Try
                        Loop

                        mReader.Close()
                        mConn.Close()
                        mConn.Dispose()
                    Catch ex As SqlClient.SqlException
                        mConn.Dispose()
                        ErrorLog.AppEventLog(ex, "")
                    End Try
                Loop
                sReader.Close()
                sCommand.Dispose()
                sConn.Close()
                sConn.Dispose()
            Catch ex As Exception
                sConn.Dispose()
                ErrorLog.AppEventLog(ex, "")

            End Try
        Else
            Dim origItems = "Q"
            ' With isApp sorted descending, 'Y' rows come first, then 'N', then "". The appetiser
            ' heading therefore prints once at the top and the entree heading once at the first
            ' non-appetiser row. Items within each group are ordered by seat.
            mSQL = "SELECT unique_id, quantity, item_name, price, itemid, printed, print_priority, printer1, printer2, special_id, seat, isApp FROM pending_order WHERE id = '" & orderID & "' AND " & printFilter & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "') ORDER BY isApp DESC, seat"
            mConn = New SqlClient.SqlConnection(mConnString)
            Try
                mConn.Open()
                mCommand = New System.Data.SqlClient.SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()
                If Not mReader.HasRows Then
                    receiptStr = ""
                    mReader.Close()
                    mConn.Close()
                    mConn.Dispose()
                    Return receiptStr
                End If
                Do While mReader.Read()

                    Dim itemQty As Integer
                    Dim itemArraySpaces As String
                    itemQty = mReader.GetValue(1)

                    If itemQty > 9 Then
                        itemArraySpaces = " "
                    Else
                        itemArraySpaces = "  "
                    End If

                    'prepare original item info
                    Dim itemInfo As String = ""
                    If mReader.GetValue(4) = 0 Then itemInfo = "CI - "
                    Dim itemPriceDisplay As String = ""
                    If mReader.GetValue(4) = 0 Then itemPriceDisplay = Format(mReader.GetDecimal(3), "c")


                    lookupSQL = "SELECT item_abb FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"

                    If mQuery.SelectString(lookupSQL, 0) <> "" Then
                        itemInfo &= mReader.GetValue(1) & itemArraySpaces & mQuery.SelectString(lookupSQL, 0) & " " & itemPriceDisplay

                    Else
                        itemInfo &= mReader.GetValue(1) & itemArraySpaces & mReader.GetString(2) & " " & itemPriceDisplay

                    End If

                    If engOnly <> "Y" Then
                        lookupSQL = "SELECT text FROM lang_items WHERE item_id = " & mReader.GetValue(4)
                        If mQuery.NumRows(lookupSQL) <> 0 Then

                            Dim langItem As String = mQuery.SelectString(lookupSQL, 0)

                            Dim langItemAscii As String = ""
                            langItemAscii = AsciiEncode(langItem)

                            itemInfo &= "\par" & vbCrLf & "\f1\fs40  " & itemArraySpaces & langItemAscii & " \f0\fs20"
                        End If
                    End If

                    If mReader.GetString(11) = "Y" And origItems = "Q" Then receiptStr &= "\b ----------APPETISERS-----------\b0\par" & vbCrLf
                    If (mReader.GetString(11) = "" Or mReader.GetString(11) = "N") And origItems = "Y" Then receiptStr &= "\b -----------ENTREES-------------\b0\par" & vbCrLf
                    origItems = mReader.GetString(11)

                    ' Column 10 is the seat, so the dashed line separates seats. There is none
                    ' before the first seat, or after seat 0.
                    If mReader.GetValue(10) <> priority And priority <> 0 Then
                        receiptStr &= "------------------------------" & "\par" & vbCrLf
                    End If
                    priority = mReader.GetValue(10)

                    If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then
                        receiptStr &= " ***** EDITTED ITEM ***** " & "\par" & vbCrLf
                    End If

                    receiptStr &= "\fs30 " & itemInfo & "\par\fs20 " & vbCrLf
                    numItems += itemQty
                    If mReader.GetValue(7) = 0 Or mReader.GetValue(8) = 0 Then
                        mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(0) & "'"
                        mQuery.NonQuery(mSQL)
                    ElseIf mReader.GetValue(7) <= stationID And mReader.GetValue(8) <= stationID Then
                        mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(0) & "'"
                        mQuery.NonQuery(mSQL)
                    End If

                    Dim sConn As New SqlClient.SqlConnection(mConnString)
                    Dim sCommand As System.Data.SqlClient.SqlCommand
                    Dim sReader As System.Data.SqlClient.SqlDataReader

                    mSQL = "SELECT option_name, modifier, optionID, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "' ORDER BY option_name, modifier DESC"

                    Try
                        sConn.Open()
                        sCommand = New System.Data.SqlClient.SqlCommand(mSQL, sConn)
                        sReader = sCommand.ExecuteReader()

                        Do While sReader.Read()
                            Dim modDisplay As String
                            Dim priceDisplay As String
                            Dim uniqueID2 As String
                            Dim qtyDisplay As String

                            modDisplay = sReader.GetString(1)
                            If modDisplay <> "" Then modDisplay = "-" & modDisplay & "-"
                            If sReader.GetValue(3) <> 0 Then modDisplay &= sReader.GetString(3) & " "

                            If sReader.GetValue(2) = 0 Then
                                qtyDisplay = "CO "
                            Else
                                qtyDisplay = ""
                            End If

                            priceDisplay = ""

                            If sReader.GetValue(4) = 0 Then
                                priceDisplay = Format(CDec(sReader.GetDecimal(5)), "c")
                            End If

                            uniqueID2 = sReader.GetString(0)

                            lookupSQL = "SELECT text FROM lang_options WHERE option_id = " & sReader.GetValue(2)

                            If mQuery.NumRows(lookupSQL) <> 0 Then

                                Dim langOpt As String = mQuery.SelectString(lookupSQL, 0)

                                Dim langOptAscii As String = ""
                                langOptAscii = AsciiEncode(langOpt)

                                priceDisplay &= "\par" & vbCrLf & "\f1\fs40  " & itemArraySpaces & langOptAscii & " \f0\fs20"
                            End If

                            receiptStr &= "\fs24 " & qtyDisplay & modDisplay & " " & sReader.GetString(0) & " " & priceDisplay & "\fs20\par" & vbCrLf
                        Loop

                        sReader.Close()
                        sConn.Close()
                        sConn.Dispose()
                    Catch ex As SqlClient.SqlException
                        sConn.Dispose()
                        ErrorLog.AppEventLog(ex, "")
                    End Try

                Loop

                mReader.Close()
                mConn.Close()
                mConn.Dispose()
            Catch ex As SqlClient.SqlException
                mConn.Dispose()
                ErrorLog.AppEventLog(ex, "")

            End Try
        End If
        ' This builder returns the finished RTF without inserting a copy into printer_receipts.
        receiptStr &= "\par" & vbCrLf & "\par" & vbCrLf & "Station Items: " & numItems & "\par" & vbCrLf & "Total Items: " & totalItems & "\par" & vbCrLf & "\par" & vbCrLf & "Terminal: " & terminal & "\par" & vbCrLf & curDate

        mSQL = "SELECT notes FROM orders WHERE order_id = " & orderID
        If mQuery.SelectString(mSQL, 0) <> "" Then receiptStr &= "\par" & vbCrLf & "\par" & vbCrLf & "Order Notes: " & "\par" & vbCrLf & mQuery.SelectString(mSQL, 0)

        Return receiptStr

    End Function

    ''' <summary>
    ''' Builds and prints kitchen tickets once, the same way a tmrTest tick does.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadReceipt()

    End Sub



    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Prints whatever TextBox1 holds to the Windows printer named "Kitchen" with zeroed margins.
    ''' No database row is read or updated.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PageSetupDialog1.PageSettings.Margins.Left = 0
        PageSetupDialog1.PageSettings.Margins.Right = 0
        PageSetupDialog1.PageSettings.Margins.Top = 0
        PageSetupDialog1.PageSettings.Margins.Bottom = 0
        PrintDocument1.PrinterSettings.PrinterName = "Kitchen"

        PrintDocument1.Print()

    End Sub


End Class
