Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmTill_NoSale

    Public formMain As frmMain
    Private mQuery As New Query(Security.returnConnStr(""))

    ''' <summary>
    ''' No sale on a terminal with two tills: opens the drawer of the till picked and records
    ''' the no sale (invoice -5) on that till, as the single-till no sale does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    ''' <summary>
    ''' Runs only after a till button is pressed. When the override_no_sale setting is "Y", a
    ''' manager password dialog must return OK first. Otherwise the method exits and nothing is
    ''' written, and this form stays open.
    ''' </summary>
    Private Sub OpenDrawer(ByVal registerID As Integer, ByVal drawer As String)
        If mQuery.GetSetting("override_no_sale", "settings_pos", False, "") = "Y" Then
            Using password As New frmPassword("Enter your manager password.", 0, "Main", "no_sale", True, "")
                password.formLogin = formMain.formLogin
                password.formMain = formMain
                If password.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using
        End If

        ' tillID stays 0 if no open till matches or if the lookup throws. In that case no till row
        ' is added, but the form still closes with OK.
        Dim tillID As Integer = 0
        Try
            Using c As New SqlConnection(Security.returnConnStr(""))
                c.Open()
                ' Queues a type 'D' row naming the chosen drawer's printer, stamped with the
                ' current time as yyyyMMddHHmmss, for this terminal.
                Using com As New SqlCommand("INSERT INTO printer_receipts (time, printer_name, type, terminal) VALUES (@time, @printer, 'D', @terminal)", c)
                    com.Parameters.AddWithValue("@time", Format(Now, "yyyyMMddHHmmss"))
                    com.Parameters.AddWithValue("@printer", drawer)
                    com.Parameters.AddWithValue("@terminal", My.Settings.terminal)
                    com.ExecuteNonQuery()
                End Using
                ' Only tills with status 'O' on this terminal and register count.
                Using com As New SqlCommand("SELECT TOP 1 till_id FROM tills_register WHERE terminal = @terminal AND register_id = @register AND status = 'O'", c)
                    com.Parameters.AddWithValue("@terminal", My.Settings.terminal)
                    com.Parameters.AddWithValue("@register", registerID)
                    Dim result As Object = com.ExecuteScalar()
                    ' ExecuteScalar gives Nothing when no row matches, and DBNull when till_id is
                    ' null. Both leave tillID at 0.
                    If result IsNot Nothing AndAlso Not IsDBNull(result) Then tillID = CInt(result)
                End Using
            End Using
        Catch ex As Exception
            ' Errors are logged and swallowed, so the drawer row may already be written even when
            ' the till lookup failed.
            ErrorLog.AppEventLog(ex, "")
        End Try
        If tillID <> 0 Then
            Dim till As New Tills(Security.returnConnStr(""))
            ' The no sale is recorded under formMain.managerID, with every amount zero.
            till.AddTill(tillID, My.Settings.terminal, formMain.managerID, 0, 0, 0, 0, 0, 0, -5, 0, 0)
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Till 1 pairs register 1 with the drawer1 setting. Till 2 below pairs register 2 with
    ''' drawer2.
    ''' </summary>
    Private Sub btnTill1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTill1.Click
        OpenDrawer(1, My.Settings.drawer1)
    End Sub

    Private Sub btnTill2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTill2.Click
        OpenDrawer(2, My.Settings.drawer2)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
