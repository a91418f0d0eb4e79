' A kitchen send screen for one order. The left grid lists unsent pending_order items for this
' order, and the right grid lists items marked printed 'Y', grouped by kitchen_id. Staff stage
' items by clicking them, then pick a delay in frmKitchenTime. The staged rows become 'W',
' SendOrder creates a new kitchen_id and hands per-station receipts to MELRATRA.Printer, and both
' grids reload. A timer rewrites the elapsed and countdown clocks on each tick. An unfired sent
' group can be selected through selKitchenID and then fired at once or rescheduled.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility

Public Class frmKitchen
    ''' <summary>
    ''' Must stay above Query. Field initializers run in declaration order, so Query is constructed
    ''' with this connection string already set.
    ''' </summary>
    Private mConnString As String = MELRATRA.Security.returnConnStr("")
    ''' <summary>
    ''' mConn, mCommand and mReader are used only by btnFire_Click, which keeps a reader open on
    ''' this connection while it issues inserts through Query.
    ''' </summary>
    Private mConn As SqlConnection
    Private mCommand As SqlCommand
    Private mReader As SqlDataReader
    Private mSQL As String
    Private Query As New MELRATRA.Query(mConnString)
    ''' <summary>
    ''' Identifies the order whose pending_order rows (column id) this form shows and sends. It is
    ''' set once by the constructor.
    ''' </summary>
    Private orderID As Integer
    ''' <summary>
    ''' Must be set by the caller before a send, because SendOrder reads _Method, _UserID and
    ''' tableID from it.
    ''' </summary>
    Public formMain As frmMain
    ''' <summary>
    ''' Holds the kitchen_id of the sent group chosen in dgvSent, and 0 means none. The timer paints
    ''' rows with this kitchen_id Aqua, and btnFire_Click and btnEdit_Click act on it, then reset it
    ''' to 0.
    ''' </summary>
    Private selKitchenID As Integer = 0
    Private Time As New MELRATRA.Time

    ''' <summary>
    ''' Takes the order to show. Theming is applied here, before Load fills the grids.
    ''' </summary>
    Public Sub New(ByVal m_orderID As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, False)
        frmLogin.applyTheme(Me.Controls)
        Me.orderID = m_orderID
    End Sub

    Private Sub PopulatePendingItems()
        ' Any item left staged as 'S' goes back to 'N', so the grid starts with nothing selected.
        ' Without this, those rows would be excluded by the query below, which lists only 'N'.
        mSQL = "UPDATE pending_order SET printed = 'N' WHERE printed = 'S' AND id = " & orderID
        Query.NonQuery(mSQL)

        Dim objDataTable As New DataTable
        dgvPending.RowTemplate.Height = 30
        ' Lists only open items ('O') that route to at least one of printer1..printer3, oldest
        ' first. Column order matters: index 0 is unique_id, 2 is the elapsed slot filled by the
        ' timer, 3 is the raw timestamp, and 4 is the flag read by the click handlers.
        mSQL = "SELECT unique_id, item_name AS 'Item Name', '' AS 'Entered', timestamp, printed AS 'Printed' FROM pending_order WHERE id = " & orderID & " AND status = 'O' AND printed = 'N' AND (printer1 <> 0 OR printer2 <> 0 OR printer3 <> 0) ORDER BY timestamp, unique_id"
        objDataTable = Query.SelectAll(mSQL)
        dgvPending.DataSource = objDataTable
        ' An empty result has no row 0. The exception is swallowed so the form still loads.
        Try
            dgvPending.Rows.Item(0).Selected = True
        Catch
        End Try
        ' Hides unique_id, timestamp and printed. They remain in the bound table for the timer and
        ' the click handlers.
        dgvPending.Columns(0).Visible = False
        dgvPending.Columns(3).Visible = False
        dgvPending.Columns(4).Visible = False
        dgvPending.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
    End Sub

    Private Sub PopulateSentItems()
        Dim objDataTable As New DataTable
        dgvSent.RowTemplate.Height = 30
        ' Rows are ordered by kitchen_id so each send forms one contiguous block for the timer's
        ' banding. Indexes used elsewhere are 2 Order In, 3 Pick Up, 4 fired, 5 time_to_fire, 6
        ' time_fired, 7 kitchen_id and 8 time_printed.
        mSQL = "SELECT unique_id, item_name AS 'Item Name', '' AS 'Order In', '' AS 'Pick Up', fired, time_to_fire, time_fired, kitchen_id, time_printed FROM pending_order WHERE id = " & orderID & " AND status = 'O' AND printed = 'Y' AND (printer1 <> 0 OR printer2 <> 0 OR printer3 <> 0) ORDER BY kitchen_id"
        objDataTable = Query.SelectAll(mSQL)
        dgvSent.DataSource = objDataTable
        Try
            dgvSent.Rows.Item(0).Selected = True
        Catch
        End Try
        ' Only Item Name and the two timer-filled columns stay visible.
        dgvSent.Columns(0).Visible = False
        dgvSent.Columns(4).Visible = False
        dgvSent.Columns(5).Visible = False
        dgvSent.Columns(6).Visible = False
        dgvSent.Columns(7).Visible = False
        dgvSent.Columns(8).Visible = False
        dgvSent.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
    End Sub

    Private Sub frmKitchen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both grids load once here. Afterwards the pending grid reloads only in Button2_Click,
        ' and the sent grid also reloads in btnFire_Click and btnEdit_Click.
        PopulatePendingItems()
        PopulateSentItems()
    End Sub

    Private Sub tmrTickingTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTickingTime.Tick
        ' The timer stays off while this handler runs and is turned back on at the end, so a slow
        ' pass cannot overlap the next tick. Each loop swallows its own exceptions, so the
        ' re-enable is still reached.
        tmrTickingTime.Enabled = False
        Dim countDgvRows As Integer
        Dim tStart As Date
        Dim tModified As Date
        Dim sTotal As String
        Dim tsCounter As TimeSpan
        Dim tColor As System.Drawing.Color
        Dim prevKID As Integer
        Dim lastKID As Integer
        Dim tPrinted As Date
        Dim tPrint As Date
        Dim tModifiedPrint As Date
        Dim tPrintedPrint As Date
        Dim tsCounterPrint As TimeSpan
        Try
            countDgvRows = dgvPending.Rows.Count
            For i = 0 To countDgvRows - 1
                ' Stored timestamps count seconds from this fixed base date. Adding them to it
                ' gives the moment the item was entered.
                tStart = New DateTime(1969, 12, 31, 20, 0, 0)
                tStart.ToLocalTime()
                tModified = tStart.AddSeconds(dgvPending.Rows(i).Cells(3).Value)
                tsCounter = Now - tModified
                ' Shows the elapsed time as HH:MM:SS. For example, an item entered 3725 seconds
                ' ago shows 01:02:05.
                sTotal = tsCounter.Hours.ToString.PadLeft(2, "0") & ":" & tsCounter.Minutes.ToString.PadLeft(2, "0") & ":" & tsCounter.Seconds.ToString.PadLeft(2, "0")
                dgvPending.Rows(i).Cells(2).Value = sTotal
            Next
        Catch
        End Try
        Try
            ' prevKID starts at 0 and tColor at LightGray, so the first kitchen_id flips the band
            ' to White. Each later change of kitchen_id alternates White and LightGray, giving
            ' each send its own band.
            prevKID = 0
            lastKID = dgvSent.Rows.Count
            tColor = Color.LightGray
            For i = 0 To lastKID - 1
                If prevKID <> dgvSent.Rows(i).Cells(7).Value Then
                    prevKID = dgvSent.Rows(i).Cells(7).Value
                    If tColor = Color.LightGray Then
                        tColor = Color.White
                    Else
                        tColor = Color.LightGray
                    End If
                End If
                ' The selected group overrides its band with Aqua. This marks every item that
                ' btnFire_Click or btnEdit_Click would change.
                If dgvSent.Rows(i).Cells(7).Value = selKitchenID Then
                    dgvSent.Rows(i).DefaultCellStyle.BackColor = Color.Aqua
                Else
                    dgvSent.Rows(i).DefaultCellStyle.BackColor = tColor
                End If
                tPrinted = New DateTime(1969, 12, 31, 20, 0, 0)
                tPrinted.ToLocalTime()
                ' Fired items count up in red from time_fired. Unfired items show in green the
                ' distance to time_to_fire, using absolute parts. So 90 seconds before or after
                ' time_to_fire both show 00:01:30.
                If dgvSent.Rows(i).Cells(4).Value = "Y" Then 'fired
                    tPrint = tPrinted.AddSeconds(dgvSent.Rows(i).Cells(6).Value)
                    tsCounterPrint = Now - tPrint
                    dgvSent.Rows(i).Cells(3).Value = tsCounterPrint.Hours.ToString.PadLeft(2, "0") & ":" & tsCounterPrint.Minutes.ToString.PadLeft(2, "0") & ":" & tsCounterPrint.Seconds.ToString.PadLeft(2, "0")
                    dgvSent.Rows(i).Cells(3).Style.ForeColor = Color.Red
                Else
                    tPrintedPrint = tPrinted.AddSeconds(dgvSent.Rows(i).Cells(5).Value)
                    tsCounterPrint = Now - tPrintedPrint
                    dgvSent.Rows(i).Cells(3).Value = Math.Abs(tsCounterPrint.Hours).ToString.PadLeft(2, "0") & ":" & Math.Abs(tsCounterPrint.Minutes).ToString.PadLeft(2, "0") & ":" & Math.Abs(tsCounterPrint.Seconds).ToString.PadLeft(2, "0")
                    dgvSent.Rows(i).Cells(3).Style.ForeColor = Color.Green
                End If

                ' Fills the Order In column with the time since time_printed, always in red.
                tModifiedPrint = tPrinted.AddSeconds(dgvSent.Rows(i).Cells(8).Value)
                tsCounterPrint = Now - tModifiedPrint
                dgvSent.Rows(i).Cells(2).Value = tsCounterPrint.Hours.ToString.PadLeft(2, "0") & ":" & tsCounterPrint.Minutes.ToString.PadLeft(2, "0") & ":" & tsCounterPrint.Seconds.ToString.PadLeft(2, "0")
                dgvSent.Rows(i).Cells(2).Style.ForeColor = Color.Red
            Next
        Catch ex As Exception
        End Try

        ' Selection is cleared on each tick, so only the back colours set above mark rows.
        dgvSent.ClearSelection()

        tmrTickingTime.Enabled = True
    End Sub

    Private Sub dgvPending_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPending.CellClick
        Try
            ' A click toggles an item between unstaged 'N' (white) and staged 'S' (Aqua). The flag
            ' is written both to the database and to hidden column 4, so the buttons and
            ' Button2_Click see it without a reload. A header click gives RowIndex -1, and the
            ' resulting exception is swallowed.
            If dgvPending.Rows(e.RowIndex).Cells(4).Value = "N" Then
                mSQL = "UPDATE pending_order SET printed = 'S' WHERE unique_id = " & dgvPending.Rows(e.RowIndex).Cells(0).Value
                Query.NonQuery(mSQL)
                dgvPending.Rows(e.RowIndex).Cells(4).Value = "S"
                dgvPending.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Aqua
                dgvPending.ClearSelection()
            Else
                mSQL = "UPDATE pending_order SET printed = 'N' WHERE unique_id = " & dgvPending.Rows(e.RowIndex).Cells(0).Value
                Query.NonQuery(mSQL)
                dgvPending.Rows(e.RowIndex).Cells(4).Value = "N"
                dgvPending.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
                dgvPending.ClearSelection()
            End If
        Catch
        End Try
    End Sub

    Private Sub Button72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button72.Click
        Try
            ' Select all: stages every 'N' row and leaves rows already 'S' alone.
            Dim countDgvRows As Integer = dgvPending.Rows.Count
            For i = 0 To countDgvRows - 1
                If dgvPending.Rows(i).Cells(4).Value = "N" Then
                    mSQL = "UPDATE pending_order SET printed = 'S' WHERE unique_id = " & dgvPending.Rows(i).Cells(0).Value
                    Query.NonQuery(mSQL)
                    dgvPending.Rows(i).Cells(4).Value = "S"
                    dgvPending.Rows(i).DefaultCellStyle.BackColor = Color.Aqua
                End If
            Next
        Catch
        End Try
        dgvPending.ClearSelection()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Clear all: the reverse of Button72_Click, returning every staged row to 'N'.
            Dim countDgvRows As Integer = dgvPending.Rows.Count
            For i = 0 To countDgvRows - 1
                If dgvPending.Rows(i).Cells(4).Value = "S" Then
                    mSQL = "UPDATE pending_order SET printed = 'N' WHERE unique_id = " & dgvPending.Rows(i).Cells(0).Value
                    Query.NonQuery(mSQL)
                    dgvPending.Rows(i).Cells(4).Value = "N"
                    dgvPending.Rows(i).DefaultCellStyle.BackColor = Color.White
                End If
            Next
        Catch
        End Try
        dgvPending.ClearSelection()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Rows still staged as 'S' stay that way in the database until the next
        ' PopulatePendingItems resets them.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints one send for this order. fired 'Y' means cook now, and firetime is the scheduled
    ''' timestamp passed to PrintKitchen. Button2_Click calls this after moving the staged rows to
    ''' 'W'.
    ''' </summary>
    Private Sub SendOrder(ByVal fired As String, ByVal firetime As Integer)
        Dim orders As New MELRATRA.Orders(mConnString)
        Dim printer As New MELRATRA.Printer(mConnString)
        ' Has ten slots, where index i holds the receipt for station i+1. The loop below fills
        ' them, and they go to the printer as _Receipt.
        Dim mReceipt(9) As String
        ' A new row in orders_kitchen_id allocates the kitchen_id for this send. Taking the MAX
        ' for this terminal reads back the highest id that terminal has created.
        mSQL = "INSERT INTO orders_kitchen_id (terminal) VALUES ('" & Replace(My.Settings.terminal, "'", "''") & "')"
        Query.NonQuery(mSQL)
        mSQL = "SELECT MAX(kitchen_id) AS kitchen_id FROM orders_kitchen_id WHERE terminal = '" & Replace(My.Settings.terminal, "'", "''") & "'"
        Dim kitchen_id As Integer = Query.SelectInteger(mSQL, 0)

        ' rePrint counts this order's rows marked 'W' or 'X' and is passed to every receipt
        ' builder. It includes the rows Button2_Click has just set to 'W'.
        mSQL = "SELECT COUNT(*) FROM pending_order WHERE (printed = 'W' OR printed = 'X') AND id = " & orderID
        Dim rePrint As Integer = Query.SelectInteger(mSQL, 0)

        ' The expediter copy prints only when an expo printer name is set and expo_immediate is
        ' 'Y'.
        If Query.GetSetting("printer_expo", "settings_pos", False, "") <> "" And Query.GetSetting("expo_immediate", "settings_pos", False, "") = "Y" Then
            Dim mReceiptExpo As String = orders.CreateKitchenReceiptExpo(Query.GetSetting("restName", "settings_pos", False, ""), 30, orderID, formMain._Method, "Expediter", formMain._UserID, My.Settings.terminal, kitchen_id, rePrint, "0", formMain.tableID, True, "", "")
            Dim tempPrinter As String = Query.GetSetting("printer_expo", "settings_pos", False, "")
            Dim esc = New VB6.FixedLengthString(1)
            esc.Value = Chr(27)
            If mReceiptExpo <> "" Then
                ' Each printer keeps its own running sequence in orders_kitchen_sequence. The next
                ' value is the highest seq_num plus one, so 41 becomes 42, and it is recorded
                ' before printing.
                mSQL = "SELECT MAX(seq_num) FROM orders_kitchen_sequence WHERE printer_name = '" & Replace(tempPrinter, "'", "''") & "'"
                Dim nextPrt As Integer = Query.SelectInteger(mSQL, 0)
                nextPrt += 1
                mSQL = "INSERT INTO orders_kitchen_sequence (printer_name, seq_num) VALUES ('" & Replace(tempPrinter, "'", "''") & "'," & nextPrt & ")"
                Query.NonQuery(mSQL)
                ' Prefixes the receipt with escape-code formatting and a first line carrying the
                ' sequence number.
                mReceiptExpo = esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & "|4C #" & nextPrt & vbCrLf & mReceiptExpo
                printer.Print(Query.GetSetting("printer_expo", "settings_pos", False, ""), mReceiptExpo, My.Settings.terminal, "", "N", kitchen_id)
            End If
        End If
        Dim mReceipt2 As String
        Dim mPrinter As String
        Dim numSeat As String
        ' For each station 1..numPrinters, reads its station name, seat-split flag, Windows-driver
        ' flag and auto-fire flag. An auto_fire of 'Y' sets fired for this station and every later
        ' one, and later makes firetime 0.
        For i As Integer = 0 To My.Settings.numPrinters - 1
            mReceipt2 = "N"
            Select Case i + 1
                Case 1
                    mPrinter = Query.GetSetting("station1", "settings_pos", False, "")
                    numSeat = Query.GetSetting("seatNum1", "settings_pos", False, "")
                    mReceipt2 = Query.GetSetting("win_drivers_1", "settings_pos", False, "")
                    If Query.GetSetting("auto_fire1", "settings_pos", False, "") = "Y" Then fired = "Y"
                Case 2
                    mPrinter = Query.GetSetting("station2", "settings_pos", False, "")
                    numSeat = Query.GetSetting("seatNum2", "settings_pos", False, "")
                    mReceipt2 = Query.GetSetting("win_drivers_2", "settings_pos", False, "")
                    If Query.GetSetting("auto_fire2", "settings_pos", False, "") = "Y" Then fired = "Y"
                Case 3
                    mPrinter = Query.GetSetting("station3", "settings_pos", False, "")
                    numSeat = Query.GetSetting("seatNum3", "settings_pos", False, "")
                    mReceipt2 = Query.GetSetting("win_drivers_3", "settings_pos", False, "")
                    If Query.GetSetting("auto_fire3", "settings_pos", False, "") = "Y" Then fired = "Y"
                Case 4
                    mPrinter = Query.GetSetting("station4", "settings_pos", False, "")
                    numSeat = Query.GetSetting("seatNum4", "settings_pos", False, "")
                    mReceipt2 = Query.GetSetting("win_drivers_4", "settings_pos", False, "")
                    If Query.GetSetting("auto_fire4", "settings_pos", False, "") = "Y" Then fired = "Y"
                Case 5
                    mPrinter = Query.GetSetting("station5", "settings_pos", False, "")
                    numSeat = Query.GetSetting("seatNum5", "settings_pos", False, "")
                    mReceipt2 = Query.GetSetting("win_drivers_5", "settings_pos", False, "")
                    If Query.GetSetting("auto_fire5", "settings_pos", False, "") = "Y" Then fired = "Y"
                Case 6
                    mPrinter = Query.GetSetting("station6", "settings_pos", False, "")
                    numSeat = Query.GetSetting("seatNum6", "settings_pos", False, "")
                    mReceipt2 = Query.GetSetting("win_drivers_6", "settings_pos", False, "")
                    If Query.GetSetting("auto_fire6", "settings_pos", False, "") = "Y" Then fired = "Y"
                Case 7
                    mPrinter = Query.GetSetting("station7", "settings_pos", False, "")
                    numSeat = Query.GetSetting("seatNum7", "settings_pos", False, "")
                    mReceipt2 = Query.GetSetting("win_drivers_7", "settings_pos", False, "")
                    If Query.GetSetting("auto_fire7", "settings_pos", False, "") = "Y" Then fired = "Y"
                Case 8
                    mPrinter = Query.GetSetting("station8", "settings_pos", False, "")
                    numSeat = Query.GetSetting("seatNum8", "settings_pos", False, "")
                    mReceipt2 = Query.GetSetting("win_drivers_8", "settings_pos", False, "")
                    If Query.GetSetting("auto_fire8", "settings_pos", False, "") = "Y" Then fired = "Y"
                Case 9
                    mPrinter = Query.GetSetting("station9", "settings_pos", False, "")
                    numSeat = Query.GetSetting("seatNum9", "settings_pos", False, "")
                    mReceipt2 = Query.GetSetting("win_drivers_9", "settings_pos", False, "")
                    If Query.GetSetting("auto_fire9", "settings_pos", False, "") = "Y" Then fired = "Y"
                Case 10
                    mPrinter = Query.GetSetting("station10", "settings_pos", False, "")
                    numSeat = Query.GetSetting("seatNum10", "settings_pos", False, "")
                    mReceipt2 = Query.GetSetting("win_drivers_10", "settings_pos", False, "")
                    If Query.GetSetting("auto_fire10", "settings_pos", False, "") = "Y" Then fired = "Y"
            End Select
            ' Chooses the builder. Seat split uses the Windows-driver or text variant. Otherwise
            ' the Windows-driver receipt is used, or the text receipt grouped by quantity when
            ' kitchen_group is 'Y', or the plain text receipt. Only the seat-split text builder
            ' receives fired.
            If numSeat = "Y" Then
                If mReceipt2 = "Y" Then
                    mReceipt(i) = orders.CreateKitchenReceiptWindowsBySeat(orderID, formMain._Method, i + 1, mPrinter, formMain._UserID, My.Settings.terminal, kitchen_id, rePrint, 0, formMain.tableID, True, "")
                Else
                    mReceipt(i) = orders.CreateKitchenReceiptBySeat(Query.GetSetting("restName", "settings_pos", False, ""), 30, orderID, formMain._Method, i + 1, mPrinter, formMain._UserID, My.Settings.terminal, kitchen_id, rePrint, 0, formMain.tableID, True, "", fired)
                End If
            Else
                If mReceipt2 = "Y" Then
                    mReceipt(i) = orders.CreateKitchenReceiptWindows(orderID, formMain._Method, i + 1, mPrinter, formMain._UserID, My.Settings.terminal, kitchen_id, rePrint, 0, formMain.tableID, False, "")
                Else
                    If Query.GetSetting("kitchen_group", "settings_pos", False, "") = "Y" Then
                        mReceipt(i) = orders.CreateKitchenReceiptByQty(Query.GetSetting("restName", "settings_pos", False, ""), 30, orderID, formMain._Method, i + 1, mPrinter, formMain._UserID, My.Settings.terminal, kitchen_id, rePrint, 0, formMain.tableID, True, "")
                    Else
                        mReceipt(i) = orders.CreateKitchenReceipt(Query.GetSetting("restName", "settings_pos", False, ""), 30, orderID, formMain._Method, i + 1, mPrinter, formMain._UserID, My.Settings.terminal, kitchen_id, rePrint, 0, formMain.tableID, True, "", "")
                    End If
                End If
            End If
        Next
        Dim printer1, printer2, printer3, printer4, printer5, printer6, printer7, printer8, printer9, printer10 As String
        ' Printer names come from settings for the order method. A method not listed here leaves
        ' all ten names as Nothing.
        Select Case formMain._Method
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

        ' A fired send, whether chosen as 'Now' or set by auto_fire, prints without delay, so the
        ' scheduled time becomes 0.
        If fired = "Y" Then
            firetime = 0
        End If
        printer._Receipt = mReceipt
        ' numPrinters decides how many slots and names PrintKitchen uses. btnFire_Click and
        ' btnEdit_Click later find printer_receipts and printer_receipts_timed rows by this
        ' kitchen_id.
        printer.PrintKitchen(My.Settings.numPrinters, printer1, printer2, printer3, printer4, printer5, printer6, printer7, printer8, printer9, printer10, My.Settings.terminal, kitchen_id, firetime)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' txtTime is cleared and handed to frmKitchenTime, which fills it with 'Now' or a number
        ' of minutes. Any result other than OK returns with nothing changed.
        txtTime.Text = ""
        Using frmKT As New frmKitchenTime
            frmKT.input = txtTime
            If frmKT.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using
        Dim StartTime As Integer
        Dim nowTime As Integer
        ' The timestamp expression is run as a SELECT, so nowTime comes back as an integer in
        ' seconds, the unit the timer adds to its base date.
        mSQL = "SELECT " & Time.returnTimeStamp(Now) & ""
        nowTime = Query.SelectInteger(mSQL, 0)

        Dim fired As String = "N"
        Dim printedTime As Integer = nowTime
        ' 'Now' fires immediately. Otherwise minutes become seconds, so '15' gives nowTime + 900.
        If txtTime.Text = "Now" Then
            StartTime = nowTime
            fired = "Y"
        Else
            StartTime = nowTime + ((CDbl(txtTime.Text) * 60))

        End If
        Try
            Dim countDgvRows As Integer = dgvPending.Rows.Count
            For i = 0 To countDgvRows - 1
                ' Staged rows become 'W' with the schedule stamped: time_fired for an immediate
                ' send, time_to_fire otherwise. Both cases set time_printed to now, which the sent
                ' grid's Order In clock counts from.
                If dgvPending.Rows(i).Cells(4).Value = "S" Then
                    If fired = "Y" Then
                        mSQL = "UPDATE pending_order SET printed = 'W', fired = 'Y', time_fired = " & StartTime & ", time_printed = " & printedTime & " WHERE unique_id = " & dgvPending.Rows(i).Cells(0).Value
                    Else
                        mSQL = "UPDATE pending_order SET printed = 'W', fired = 'N', time_to_fire = " & StartTime & ", time_printed = " & printedTime & " WHERE unique_id = " & dgvPending.Rows(i).Cells(0).Value
                    End If
                    Query.NonQuery(mSQL)
                    dgvPending.Rows(i).Cells(4).Value = "W"
                    dgvPending.Rows(i).DefaultCellStyle.BackColor = Color.Aqua
                End If
            Next
        Catch
        End Try

        ' Sends once every staged row is 'W', then reloads both grids. Sent items drop off the
        ' pending list because they are no longer 'N'.
        SendOrder(fired, StartTime)
        PopulatePendingItems()
        PopulateSentItems()

    End Sub

    Private Sub dgvSent_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSent.CellClick, dgvSent.CellContentClick
        Try
            ' Only unfired groups can be picked. The clicked row's kitchen_id selects its whole
            ' send, which the timer paints Aqua on the next tick. Header clicks throw on RowIndex
            ' -1 and are ignored.
            If dgvSent.Rows(e.RowIndex).Cells(4).Value = "N" Then
                selKitchenID = dgvSent.Rows(e.RowIndex).Cells(7).Value
                btnEdit.Visible = True
                btnFire.Visible = True
                dgvPending.ClearSelection()
            End If
        Catch
        End Try
    End Sub

    Private Sub btnFire_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFire.Click
        ' With fire_send 'Y', a fire ticket is queued as a new 'K' row in printer_receipts for
        ' each printer that holds receipts for this kitchen_id. Otherwise the held timed receipts
        ' are moved to print now. Both branches mark the group fired at the current timestamp and
        ' clear the selection.
        If Query.GetSetting("fire_send", "settings_pos", False, "") = "Y" Then
            Dim orders As New MELRATRA.Orders(mConnString)
            Dim msgPrint As String = orders.CreateKitchenFire(orderID)
            Dim timePrint As String
            Dim type As String
            'CHANGE ALL STATIONS SO THEY PRINT
            mSQL = "SELECT printer_name FROM printer_receipts WHERE kitchen_id = '" & selKitchenID & "'"
            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader
                While mReader.Read
                    timePrint = Format(Now, "yyyyMMddHHmmss")
                    type = "K"
                    mSQL = "INSERT INTO printer_receipts (time, printer_name, receipt, type, terminal) VALUES ('" & timePrint & "','" & Replace(mReader.GetString(0), "'", "''") & "','" & Replace(msgPrint, "'", "''") & "','" & type & "','" & Replace(My.Settings.terminal, "'", "''") & "')"
                    Query.NonQuery(mSQL)
                End While
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
            Catch ex As System.Exception
                ' A failure is logged with the SQL in use at the time, and the fired update below
                ' still runs.
                ErrorLog.AppEventLog(ex, mSQL)
            Finally
                mConn.Dispose()
            End Try
            mSQL = "UPDATE pending_order SET fired = 'Y', time_fired = " & Time.returnTimeStamp(Now) & " WHERE kitchen_id = " & selKitchenID
            Query.NonQuery(mSQL)
            selKitchenID = 0
            PopulateSentItems()
        Else
            mSQL = "UPDATE printer_receipts_timed SET time_to_print = " & Time.returnTimeStamp(Now) & " WHERE kitchen_id = " & selKitchenID
            Query.NonQuery(mSQL)
            mSQL = "UPDATE pending_order SET fired = 'Y', time_fired = " & Time.returnTimeStamp(Now) & " WHERE kitchen_id = " & selKitchenID
            Query.NonQuery(mSQL)
            selKitchenID = 0
            PopulateSentItems()
        End If
    End Sub

    ''' <summary>
    ''' Reschedules the selected group, using the same time entry as Button2_Click.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        txtTime.Text = ""
        Using frmKT As New frmKitchenTime
            frmKT.input = txtTime
            If frmKT.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using
        Dim StartTime As Integer
        Dim nowTime As Integer
        mSQL = "SELECT " & Time.returnTimeStamp(Now) & ""
        nowTime = Query.SelectInteger(mSQL, 0)

        Dim fired As String = "N"
        If txtTime.Text = "Now" Then
            StartTime = nowTime
            fired = "Y"
        Else
            ' For example, '5' moves the group to nowTime + 300.
            StartTime = nowTime + ((CDbl(txtTime.Text) * 60))
        End If
        ' Held receipts in printer_receipts_timed are rescheduled unless fire_send is 'Y'. With
        ' 'Y', only pending_order changes.
        If Query.GetSetting("fire_send", "settings_pos", False, "") <> "Y" Then
            mSQL = "UPDATE printer_receipts_timed SET time_to_print = " & StartTime & " WHERE kitchen_id = " & selKitchenID
            Query.NonQuery(mSQL)
        End If

        ' The group returns to an unfired countdown, and Pick Up counts toward the new
        ' time_to_fire on the next tick.
        mSQL = "UPDATE pending_order SET fired = 'N', time_to_fire = '" & StartTime & "' WHERE kitchen_id = " & selKitchenID
        Query.NonQuery(mSQL)
        selKitchenID = 0
        PopulateSentItems()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Jumps to the end. With more than 22 rows, the first visible row becomes nRows - 20, so
        ' 30 rows show from row 10. With 22 or fewer rows, nothing scrolls.
        Dim nRows As Integer = dgvSent.RowCount
        If nRows > 22 Then
            dgvSent.FirstDisplayedScrollingRowIndex = nRows - 20
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Applies the same jump-to-end to the pending grid.
        Dim nRows As Integer = dgvPending.RowCount
        If nRows > 22 Then
            dgvPending.FirstDisplayedScrollingRowIndex = nRows - 20
        End If
    End Sub

    Private Sub Button215_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button215.Click
        ' Scrolls up one row and stops at index 0.
        Dim fIndex As Integer = dgvSent.FirstDisplayedScrollingRowIndex
        If fIndex > 0 Then
            dgvSent.FirstDisplayedScrollingRowIndex = fIndex - 1
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Applies the same one-row scroll up to the pending grid.
        Dim fIndex As Integer = dgvPending.FirstDisplayedScrollingRowIndex
        If fIndex > 0 Then
            dgvPending.FirstDisplayedScrollingRowIndex = fIndex - 1
        End If
    End Sub

    Private Sub Button204_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button204.Click
        ' Scrolls down one row. FirstDisplayedScrollingRowIndex is -1 for an empty grid, which the
        ' lower-bound check skips.
        Dim fIndex As Integer = dgvSent.FirstDisplayedScrollingRowIndex
        If fIndex >= 0 AndAlso fIndex < dgvSent.RowCount - 1 Then
            dgvSent.FirstDisplayedScrollingRowIndex = fIndex + 1
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Applies the same one-row scroll down to the pending grid.
        Dim fIndex As Integer = dgvPending.FirstDisplayedScrollingRowIndex
        If fIndex >= 0 AndAlso fIndex < dgvPending.RowCount - 1 Then
            dgvPending.FirstDisplayedScrollingRowIndex = fIndex + 1
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim nRows As Integer = dgvSent.RowCount
        If nRows > 22 Then
            ' Pages down by 20, clamped to the last row. With 30 rows, a first row of 5 goes to
            ' 25, and a first row of 15 goes to min(35, 29) = 29.
            dgvSent.FirstDisplayedScrollingRowIndex = Math.Min(dgvSent.FirstDisplayedScrollingRowIndex + 20, nRows - 1)
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim nRows As Integer = dgvPending.RowCount
        If nRows > 22 Then
            ' Applies the same page-down to the pending grid.
            dgvPending.FirstDisplayedScrollingRowIndex = Math.Min(dgvPending.FirstDisplayedScrollingRowIndex + 20, nRows - 1)
        End If
    End Sub
End Class
