' Makes the cheapest options of each special in a pending order free, up to that special's
' max_free count, and returns control to the login form when the main form closes. CheckFreeItems
' walks the order's distinct special uids and resolves each one to a menu special id. It then
' reads that special's max_free and zeroes the price of the first max_free option rows, ordered by
' price. Each lookup and update opens its own connection because a data reader is still open on
' the enclosing one. The closing handlers show the login form first, then have it dispose the main
' form once closing has finished.
Imports System.Data.SqlClient


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " CheckFreeItems "

    Private Sub CheckFreeItems(ByVal orderID As Integer)
        ' Rows with special_id '0' are not part of a special, and GROUP BY yields each special uid
        ' once even when several order lines share it.
        SQL = "SELECT special_id " & _
              "FROM pending_order " & _
              "WHERE id = @orderID AND special_id != '0' GROUP BY special_id"
        Try
            conn = New SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlCommand(SQL, conn)
            myCommand.Parameters.AddWithValue("@orderID", CStr(orderID))
            myReader = myCommand.ExecuteReader
            While myReader.Read
                Dim count As Integer
                Dim max_free As Integer
                Dim special_id As Integer
                SQL = "SELECT special_id FROM orders_special_id WHERE special_uid = @specialUid"
                ' This reset means a uid with no match in orders_special_id resolves to 0 rather
                ' than keeping the previous iteration's value.
                special_id = 0
                ' A separate connection is needed because myReader is still reading on conn.
                Using connLookup As New SqlConnection(myConnString)
                    connLookup.Open()
                    Using cmdLookup As New SqlCommand(SQL, connLookup)
                        cmdLookup.Parameters.AddWithValue("@specialUid", myReader.GetValue(0).ToString())
                        Dim lookupResult As Object = cmdLookup.ExecuteScalar()
                        If lookupResult IsNot Nothing AndAlso Not IsDBNull(lookupResult) Then
                            special_id = CInt(lookupResult)
                        End If
                    End Using
                End Using

                ' special_id is an Integer resolved above, so only numeric text reaches this
                ' concatenation.
                SQL = "SELECT max_free FROM menu_specials WHERE menu_id = '" & special_id & "'"
                max_free = Query.SelectInteger(SQL, 0)

                SQL = "SELECT optionID, unique_id " & _
                    "FROM pending_options WHERE unique_id IN " & _
                    "(SELECT unique_id FROM pending_order WHERE special_id = @specialUid) ORDER BY price"
                Dim conn2 As New SqlConnection(myConnString)
                Dim myCommand2 As SqlCommand
                Dim myReader2 As SqlDataReader
                ' count starts at 1. With max_free = 2 and options priced 1.00, 1.50 and 3.00,
                ' counts 1 and 2 zero the two cheapest and count 3 leaves 3.00 unchanged; a
                ' max_free of 0 zeroes nothing.
                count = 1
                Try
                    conn2.Open()
                    myCommand2 = New SqlCommand(SQL, conn2)
                    myCommand2.Parameters.AddWithValue("@specialUid", myReader.GetValue(0).ToString())
                    myReader2 = myCommand2.ExecuteReader
                    While myReader2.Read
                        If count <= max_free Then
                            SQL = "UPDATE pending_options SET price = '0' " & _
                               "WHERE optionID = @optionID AND " & _
                               "unique_id = @uniqueID"
                            ' Another separate connection is needed because myReader2 is still
                            ' reading on conn2.
                            Using connUpdate As New SqlConnection(myConnString)
                                connUpdate.Open()
                                Using cmdUpdate As New SqlCommand(SQL, connUpdate)
                                    cmdUpdate.Parameters.AddWithValue("@optionID", myReader2.GetValue(0).ToString())
                                    cmdUpdate.Parameters.AddWithValue("@uniqueID", myReader2.GetValue(1).ToString())
                                    cmdUpdate.ExecuteNonQuery()
                                End Using
                            End Using
                        End If
                        count = count + 1
                    End While
                    myReader2.Close()
                    myCommand2.Dispose()
                    conn2.Close()
                    conn2.Dispose()
                Catch sqlex As SqlException
                    MessageBox.Show("I regret to inform you that there has been an error. " & vbNewLine & _
                                    "If you see this message again, please contact technical support. " & _
                                    vbNewLine & "Error Description: " & sqlex.Message)
                    ErrorLog.AppEventLog(sqlex, "")
                    conn2.Dispose()
                End Try

            End While
            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()
        Catch sqlex As SqlException
            MessageBox.Show("I regret to inform you that there has been an error. " & vbNewLine & _
                            "If you see this message again, please contact technical support. " & _
                            vbNewLine & "Error Description: " & sqlex.Message)
            ErrorLog.AppEventLog(sqlex, "")
            conn.Dispose()
        End Try
    End Sub
#End Region


    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The login form is shown before this form finishes closing, and any exception is
        ' swallowed so closing is not interrupted.
        Try
            formLogin.Show()
            formLogin.ChangeFinger()
        Catch
        End Try
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This runs after closing completes, and errors raised by the login form are ignored.
        Try
            formLogin.DisposeMain()
        Catch
        End Try
    End Sub

End Class
