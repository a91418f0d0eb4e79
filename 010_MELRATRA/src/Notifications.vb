Imports System.Data.SqlClient

''' <summary>
''' Records notices for the managers: SendNotification writes a row to notifications (shown by
''' frmNotifications, closed at end of day), SendEmail queues a row in notifications_send that the
''' notification terminal sends on (frmLogin.NotificationsCheck).
''' </summary>
Public Class Notifications

    Private mConnString As String

    Public Sub New(ByVal myConnString As String)
        mConnString = myConnString
    End Sub

    ''' <summary>
    ''' type names the event; amount is its money value, employeeID who did or approved it, value a
    ''' count (minutes late) and compare the same figure a year ago.
    ''' </summary>
    Public Function SendNotification(ByVal type As String, ByVal amount As Decimal, ByVal employeeID As Integer, ByVal value As Integer, Optional ByVal compare As Decimal = 0D) As Boolean
        Dim description As String
        Dim text As String
        Select Case type
            Case "clockin_tardy"
                description = "Employee Tardy"
                text = "Employee #" & employeeID & " clocked in " & value & " minutes late."
            Case "clockin_always"
                description = "Employee Clock In"
                text = "Employee #" & employeeID & " clocked in."
            Case "comp", "refund", "removal"
                description = StrConv(type, VbStrConv.ProperCase)
                text = description & " of " & Format(amount, "c") & " approved by employee #" & employeeID & "."
            Case "eod_sales_net", "eod_sales_gross", "eod_voids", "deposit"
                description = "End of Day"
                text = type & ": " & Format(amount, "c") & If(compare <> 0D, " (a year ago: " & Format(compare, "c") & ")", "")
            Case Else
                description = type
                text = type & ": " & Format(amount, "c")
        End Select
        Return Insert("INSERT INTO notifications (description, type, date, text, status) VALUES (@description, 'N', @date, @text, 'O')",
                      "@description", description, "@date", Format(Now, "yyyyMMddHHmmss"), "@text", text)
    End Function

    Public Function SendEmail(ByVal message As String, ByVal email As String, ByVal subject As String) As Boolean
        Return Insert("INSERT INTO notifications_send (email, subject, message, retry, status) VALUES (@email, @subject, @message, 0, 'O')",
                      "@email", email, "@subject", subject, "@message", message)
    End Function

    Private Function Insert(ByVal SQL As String, ByVal ParamArray nameValues() As String) As Boolean
        Try
            Using conn As New SqlConnection(mConnString), cmd As New SqlCommand(SQL, conn)
                For i As Integer = 0 To nameValues.Length - 1 Step 2
                    cmd.Parameters.AddWithValue(nameValues(i), nameValues(i + 1))
                Next
                conn.Open()
                cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As SqlException
            ErrorLog.AppEventLog(ex, SQL)
            Return False
        End Try
    End Function

End Class
