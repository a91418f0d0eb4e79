Imports System.Data.SqlClient

Public Class frmTipTotal

    ''' <summary>
    ''' At clock-out, shows the tips the employee took since clocking in, by tender, and the
    ''' card, check and gift card tips due to them from the drawer (none when tips go on the
    ''' paycheck).
    ''' </summary>
    Public Sub New(ByVal userID As Integer, ByVal connString As String)
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        ShowTips(userID, connString)
    End Sub

    ''' <summary>
    ''' Finds the latest clock-in, adds up the tips from both tables since then, reads the paycheck
    ''' setting, then fills the labels.
    ''' </summary>
    Private Sub ShowTips(ByVal userID As Integer, ByVal connString As String)
        ' Slots 0 to 3 hold cash, credit, check and gift card tips, in the same order as the
        ' SELECT columns.
        Dim tips(3) As Decimal
        ' Falls back to midnight today when no clock-in punch is found.
        Dim since As String = Format(Today, "yyyyMMddHHmmss")
        Dim paycheck As Boolean = False
        Try
            Using c As New SqlConnection(connString)
                c.Open()
                ' The most recent 'I' punch by timestamp marks the start of the shift.
                Using com As New SqlCommand("SELECT TOP 1 datetime_punch FROM employees_clock WHERE employee_id = @employee AND type = 'I' ORDER BY timestamp DESC", c)
                    com.Parameters.AddWithValue("@employee", userID)
                    Dim punch As Object = com.ExecuteScalar()
                    If punch IsNot Nothing AndAlso Not IsDBNull(punch) Then since = Format(CDate(punch), "yyyyMMddHHmmss")
                End Using
                For Each table As String In New String() {"tills_employees", "tills_register_trans"}
                    Using com As New SqlCommand("SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM " & table & _
                                                " WHERE employee_id = @employee AND trans_date >= @since", c)
                        com.Parameters.AddWithValue("@employee", userID)
                        com.Parameters.AddWithValue("@since", since)
                        Using r As SqlDataReader = com.ExecuteReader()
                            ' SUM with no matching rows still returns one row of NULLs. The
                            ' IsDBNull check leaves those slots unchanged.
                            If r.Read() Then
                                For i As Integer = 0 To 3
                                    If Not r.IsDBNull(i) Then tips(i) += CDec(r.GetValue(i))
                                Next
                            End If
                        End Using
                    End Using
                Next
                Using com As New SqlCommand("SELECT tips_paycheck FROM settings_pos", c)
                    ' Convert.ToString turns Nothing into "", so a missing settings row counts as
                    ' not paid on the paycheck.
                    paycheck = (Convert.ToString(com.ExecuteScalar()) = "Y")
                End Using
            End Using
        Catch ex As Exception
            ' After an error the labels still show whatever was summed before it.
            ErrorLog.AppEventLog(ex, "")
        End Try
        lblCash.Text = "Cash Tips: " & Format(tips(0), "c")
        lblCredit.Text = "Credit Tips: " & Format(tips(1), "c")
        lblCheck.Text = "Check Tips: " & Format(tips(2), "c")
        lblGiftcard.Text = "Giftcard Tips: " & Format(tips(3), "c")
        lblTotal.Text = "Total Tips: " & Format(tips(0) + tips(1) + tips(2) + tips(3), "c")
        ' Cash tips are excluded from the amount due. For example, cash 10, credit 5, check 2 and
        ' gift card 3 show a total of 20 and 10 due, or 0 due when tips_paycheck is "Y".
        lblDue.Text = "Due From Drawer: " & Format(If(paycheck, 0D, tips(1) + tips(2) + tips(3)), "c")
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
