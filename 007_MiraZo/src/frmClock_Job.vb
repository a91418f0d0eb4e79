' A job-picker dialog for clock actions. The constructor loads the employee's linked jobs into up
' to five buttons, storing each job id in the button's Tag. A job click may first check that the
' job is the employee's default. The chosen id then goes to newJobID on formClock, or on
' formClockMgr when the manager flag is set, and the dialog closes with OK. The caller must assign
' the matching form field before a job button is clicked.
Imports System.Data.SqlClient

Public Class frmClock_Job
    Public formClock As frmClock
    Dim mUserID As Integer
    Dim mSQL As String
    Dim mConnString As String = CStr(MELRATRA.Security.returnConnStr(""))
    Dim mConn As SqlConnection
    Dim mCommand As SqlCommand
    Dim mReader As SqlDataReader
    Dim mQuery As New MELRATRA.Query(mConnString)

    Public formLogin As frmLogin
    Public formClockMgr As frmClock_Mgr
    Dim mManager As Boolean

    Public Sub New(ByVal userID As Integer, ByVal manager As Boolean)
        InitializeComponent()
        My.Forms.frmLogin.setFormBackground(Me, True)
        My.Forms.frmLogin.applyTheme(Me.Controls)
        mUserID = userID
        ' Job lookup relies only on mUserID, so it may run before mManager is assigned.
        PopulateJobs()
        mManager = manager
    End Sub

    Private Sub PopulateJobs()
        Dim rowCount As Integer = 0
        mSQL = "SELECT job_id, job_title FROM employees_jobs WHERE job_id IN (SELECT job_id FROM employees_employee2job WHERE employee_id = @employee_id)"

        Try

            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mCommand.Parameters.AddWithValue("@employee_id", CStr(mUserID))
            mReader = mCommand.ExecuteReader()

            While mReader.Read
                rowCount += 1
                ' Rows fill buttons in reader order. With three jobs, btnJob1 to btnJob3 become
                ' visible. A sixth or later row is counted but shown nowhere.
                Select Case rowCount
                    Case 1
                        btnJob1.Text = mReader.GetString(1)
                        btnJob1.Tag = mReader.GetValue(0)
                        btnJob1.Visible = True
                    Case 2
                        btnJob2.Text = mReader.GetString(1)
                        btnJob2.Tag = mReader.GetValue(0)
                        btnJob2.Visible = True
                    Case 3
                        btnJob3.Text = mReader.GetString(1)
                        btnJob3.Tag = mReader.GetValue(0)
                        btnJob3.Visible = True
                    Case 4
                        btnJob4.Text = mReader.GetString(1)
                        btnJob4.Tag = mReader.GetValue(0)
                        btnJob4.Visible = True
                    Case 5
                        btnJob5.Text = mReader.GetString(1)
                        btnJob5.Tag = mReader.GetValue(0)
                        btnJob5.Visible = True
                End Select
            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch Ex As Exception
            AppEventLog(Ex, "")
            mConn.Dispose()
        End Try
    End Sub


    Public Sub ClickJob(ByVal sender As Object, ByVal e As EventArgs) Handles btnJob1.Click, btnJob2.Click, btnJob3.Click, btnJob4.Click, btnJob5.Click
        ' Tag holds the boxed job_id from column 0, and CInt converts it back.
        Dim jobID As Integer = CInt(CType(sender, Button).Tag)

        ' The default-job check runs only when the setting is "Y" and the user is not a manager.
        If mQuery.GetSetting("override_default_job", "settings_pos", False, "") = "Y" And mManager = False Then
            mSQL = "SELECT [default] FROM employees_employee2job WHERE job_id = '" & jobID & "' AND employee_id = '" & mUserID & "'"
            If mQuery.SelectString(mSQL, 0) <> "Y" Then
                Using DialogueBox As New frmDialog("This is not your default job code.  Please see a manager.")
                    ' If the message is not acknowledged with OK, the picker stays open for
                    ' another choice.
                    If DialogueBox.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End Using
                ' Acknowledging a non-default job closes the picker with Cancel and leaves
                ' newJobID unchanged.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Exit Sub
            End If
        End If

        If mManager = False Then
            formClock.newJobID = jobID
        Else
            formClockMgr.newJobID = jobID
        End If
        ' OK tells the caller that newJobID has just been set.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmClock_Job_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BringToFront()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Each tick raises the form again, keeping the picker above other windows while it is
        ' open.
        Me.BringToFront()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
