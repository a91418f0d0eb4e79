' Lets a manager punch a chosen employee in or out of the time clock. Load fills the combo box
' with active employees as MELRATRA.Employee objects, and the OK button passes the selected one's
' ID to ClockUser. ClockUser reads the employee's latest punch to check that the direction fixed
' by the constructor's clockIn flag is allowed. It then runs that direction's checks and dialogs,
' inserts a row into employees_clock, and can print a slip built by CreateSlip. The job picked in
' frmClock_Job comes back through the public newJobID field.
Imports System.Data
Imports System.Data.SqlClient

Public Class frmClock_Mgr
    Dim SQL As String
    Dim myConn As SqlConnection
    Dim myCommand As SqlCommand
    Dim myReader As SqlDataReader
    ''' <summary>
    ''' True when the form was opened to clock in, False to clock out. ClockUser refuses the punch
    ''' when this does not match the employee's last punch.
    ''' </summary>
    Dim mClockIn As Boolean

    Dim Query As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Dim Printers As New MELRATRA.Printer(MELRATRA.Security.returnConnStr(""))

    Public formLogin As frmLogin
    ''' <summary>
    ''' ClockUser reads this after frmClock_Job returns OK. That dialog is given this form through
    ''' its formClockMgr member.
    ''' </summary>
    Public newJobID As Integer

    Dim Time As New MELRATRA.Time

    ''' <summary>
    ''' The caller picks the direction here, so mClockIn is set before Load or any button can run.
    ''' </summary>
    Sub New(ByVal clockIn As Boolean)
        InitializeComponent()

        mClockIn = clockIn
    End Sub

    Private Sub frmClock_Mgr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mEmp As MELRATRA.Employee

        cmbEmployee.Items.Clear()

        'Get employees
        SQL = "SELECT employee_id FROM employees WHERE active = 'Y' AND employee_id != 1 ORDER BY lname"

        ' Employee ID 1 is left out, and the rest are ordered by last name. Each row builds a full
        ' Employee object with its own lookup, and the combo box displays that object's ToString.
        Try
            myConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader

            While myReader.Read
                mEmp = New MELRATRA.Employee(MELRATRA.Security.returnConnStr(""), myReader.GetValue(0))
                cmbEmployee.Items.Add(mEmp)
            End While
        Catch ex As SqlException
            ' After a database error the list may be partly filled or empty, but the form still
            ' opens.
            Dim Dialog As New frmDialog("Unable to load the employee list.")

            Try
                Dialog.ShowDialog()
            Finally
                Dialog.Dispose()
            End Try
        Finally
            ' The reader and connection are released whether loading succeeded or not.
            If myReader IsNot Nothing Then myReader.Close()
            If myConn IsNot Nothing Then
                myConn.Close()
                myConn.Dispose()
            End If
        End Try

        ' Preselect the first employee so the OK button has an item to cast.
        If cmbEmployee.Items.Count > 0 Then cmbEmployee.SelectedIndex = 0
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' SelectedItem holds the MELRATRA.Employee object added in Load, so the cast yields its
    ''' employeeID.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ClockUser(CType(cmbEmployee.SelectedItem, MELRATRA.Employee).employeeID)
    End Sub

    Private Sub ClockUser(ByVal userID As Integer)
        Dim JobID As Integer = 0
        Dim PayRate As Decimal = 0

        Dim mMode As String
        Dim mStatus As String

        'Get the uesr's name
        SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = '" & userID & "'"
        ' Names are stored encrypted and are decrypted on the server, giving the first and last
        ' name joined by a space.
        Dim userName As String = Query.SelectString(SQL, 0)

        'Check to see what mode the user is being logged into
        SQL = "SELECT TOP 1 type FROM employees_clock WHERE employee_id = '" & userID & "' ORDER BY timestamp DESC "
        ' This is the newest punch by timestamp. Only "I" means currently clocked in. Any other
        ' result goes to the first branch below and is treated as clocked out.
        mMode = Query.SelectString(SQL, 0)

        Select Case mMode
            Case Is <> "I" 'Out
                'Make sure that user is clocking in
                If mClockIn = False Then
                    ' Clocking out someone whose last punch is not "I" is refused, and the form
                    ' closes.
                    Dim Dialog As New frmDialog("Selected employee is not clocked in.")

                    Try
                        Dialog.ShowDialog()
                    Finally
                        Dialog.Dispose()
                    End Try

                    Me.Close()
                    Exit Sub
                End If


                'Make sure that there is at least one job code for User
                SQL = "SELECT COUNT(*) FROM employees_employee2job WHERE employee_id = '" & userID & "'"
                ' Without a job code there is no job to pick and no pay rate to look up, so the
                ' punch stops here and the form stays open.
                If Query.SelectInteger(SQL, 0) = 0 Then
                    Dim Dialog As New frmDialog("User does not have any job codes assigned and can not clock in.")

                    Try
                        Dialog.ShowDialog()
                    Finally
                        Dialog.Dispose()
                    End Try

                    Exit Sub
                End If

                Dim Job As New frmClock_Job(userID, True)
                Job.formLogin = Me.formLogin
                Job.formClockMgr = Me

                Try
                    ' Cancelling the job picker aborts the punch. The picker is disposed either
                    ' way.
                    If Job.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                Finally
                    Job.Dispose()
                End Try

                'Now looking up pay rate
                JobID = Me.newJobID
                ' The pay rate depends on both employee and job, so it is looked up after the job
                ' is chosen and stored with this punch.
                SQL = "SELECT payrate FROM employees_employee2job WHERE employee_id = '" & userID & "' AND job_id = '" & JobID & "'"
                PayRate = Query.SelectDecimal(SQL, 0)

                mMode = "I"
                mStatus = "In"

                'If there is a clock message, show it
                If Query.GetSetting("clock_msg", "settings_pos", False, "") <> "" Then
                    ' A non-empty clock_msg setting is shown at every clock-in.
                    Dim Dialog As New frmDialog(Query.GetSetting("clock_msg", "settings_pos", False, ""))

                    Try
                        Dialog.ShowDialog()
                    Finally
                        Dialog.Dispose()
                    End Try
                End If
            Case Else
                'Make sure that user is clocking out
                If mClockIn = True Then
                    ' The last punch is "I", so a second clock-in is refused and the form closes.
                    Dim Dialog As New frmDialog("Employee is already clocked in.")

                    Try
                        Dialog.ShowDialog()
                    Finally
                        Dialog.Dispose()
                    End Try

                    Me.Close()
                    Exit Sub
                End If

                mMode = "O"
                mStatus = "Out"

                'Do not clock out if there are any tables user.
                SQL = "SELECT server_check FROM settings_pos"
                ' When server_check is Y, a server who still has rows in tables_users cannot punch
                ' out, and the form stays open.
                If Query.SelectString(SQL, 0) = "Y" Then
                    SQL = "SELECT COUNT(*) AS number FROM tables_users WHERE server_id = '" & userID & "'"
                    If Query.SelectInteger(SQL, 0) > 0 Then
                        Dim Dialog As New frmDialog("Employee can not clock out with open tables.")

                        Try
                            Dialog.ShowDialog()
                        Finally
                            Dialog.Dispose()
                        End Try

                        Exit Sub
                    End If
                End If

                SQL = "SELECT claim_tips FROM settings_pos"
                If Query.SelectString(SQL, 0) = "Y" Then
                    ' When claim_tips is Y, the tip total dialog runs before the clock-out row is
                    ' written.
                    Dim Total As New frmTipTotal(userID, MELRATRA.Security.returnConnStr(""))

                    Try
                        Total.ShowDialog()
                    Finally
                        Total.Dispose()
                    End Try
                End If

                'Remove users from tables/sections
                SQL = "UPDATE tables_assign_sections SET employee_id = 0 WHERE employee_id = " & userID
                ' The employee's sections are released by setting their employee to 0.
                Query.NonQuery(SQL)
        End Select

        ' On a clock-out, JobID and PayRate stay 0. Two times are stored: the value from
        ' Time.returnTimeStamp, taken from this machine's clock and used by the last-punch
        ' lookup's ordering, and CURRENT_TIMESTAMP from the database server.
        SQL = "INSERT INTO employees_clock (employee_id, timestamp, type,job,payrate, terminal, datetime_punch) " & _
            "VALUES('" & userID & "'," & Time.returnTimeStamp(Now) & _
            ",'" & mMode & "','" & JobID & "','" & PayRate & "','" & My.Settings.terminal & "', CURRENT_TIMESTAMP)"
        Query.NonQuery(SQL)

        If mMode = "I" Then
            Dim Send As New MELRATRA.Notifications(MELRATRA.Security.returnConnStr(""))
            ' The notification is sent only on clock-in.
            Send.SendNotification("clockin_always", 0, userID, 0, 0)
        End If

        If Query.GetSetting("clock_print", "settings_pos", False, "") = "Y" Then
            Dim Slip As String = CreateSlip(userName, mStatus, JobID)
            Printers.Print(My.Settings.station_printer, Slip, My.Settings.terminal, "", "N", 0)
        End If

        ' Shown modeless, so the confirmation remains on screen after this form closes.
        Dim ClockDialog As New frmDialog("Name: " & userName & vbCrLf & "Clocked " & mStatus & vbCrLf & "Time: " & Date.Now)
        ClockDialog.Show()
        Me.Close()
    End Sub

    Private Function CreateSlip(ByVal name As String, ByVal status As String, ByVal jobID As Integer)
        ' A one-character string holding ESC (27), placed before each printer control sequence in
        ' the slip.
        Dim Escape As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        Escape.Value = Chr(27)

        ' This local instance hides the form's Query field within the function.
        Dim Query As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))

        Dim Slip As String = Escape.Value & "|cA" & Escape.Value & "|bCTime Clock" & vbCrLf & vbCrLf
        Slip &= Escape.Value & "|NName: " & name & vbCrLf
        Slip &= Escape.Value & "|NClocked: " & status & vbCrLf

        ' The job line is added only when the schedule setting is Y. On a clock-out, jobID is 0.
        If Query.GetSetting("schedule", "settings_pos", False, "") = "Y" Then
            Dim SQL As String = "SELECT job_title FROM employees_jobs WHERE job_id = '" & jobID & "'"
            Slip &= Escape.Value & "|NJob: " & Query.SelectString(SQL, 0) & vbCrLf
        End If
        Slip &= Escape.Value & "|NTime: " & Date.Now & vbCrLf
        ' The final control sequence ends the slip. With no declared return type, the function
        ' returns the string as an Object.
        Slip &= Escape.Value & "|fP"

        Return Slip
    End Function
End Class
