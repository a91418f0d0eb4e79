' Shows a reservation editor that either creates a reservation for a given customer or loads and
' edits an existing one. The constructor fills the controls from the database, turning the stored
' yyyyMMddHHmm-style values into 12-hour selections. The save handler turns those selections back
' into 24-hour numbers before running the INSERT or UPDATE. Every statement goes through one
' shared query helper. The deposits button opens a child dialog for the current reservation.
Imports MELRATRA

Public Class frmReservation_New

    Dim mCustomerID As Integer
    ''' <summary>
    ''' One helper runs every SELECT and write on this form, and mSQL is rebuilt before each use.
    ''' </summary>
    Dim mQuery As New Query(Security.returnConnStr(""))
    Dim mSQL As String
    ''' <summary>
    ''' Zero means a new reservation. Any other value switches both the constructor and the save
    ''' handler to edit mode.
    ''' </summary>
    Dim mReservationID As Integer
    Public formMain As frmMain

    ''' <summary>
    ''' When reservationID is nonzero, the customer is taken from the stored row and the customerID
    ''' argument is ignored.
    ''' </summary>
    Public Sub New(ByVal customerID As Integer, Optional ByVal reservationID As Integer = 0)

        InitializeComponent()

        Call frmLogin.setFormBackground(Me, True)
        Call frmLogin.applyTheme(Me.Controls)

        ' Index zero is the default for each time box. New reservations start there, and edited
        ' ones are overwritten below.
        cmbFromAMPM.SelectedIndex = 0
        cmbFromHr.SelectedIndex = 0
        cmbFromMin.SelectedIndex = 0

        cmbToAMPM.SelectedIndex = 0
        cmbToHr.SelectedIndex = 0
        cmbToMin.SelectedIndex = 0

        mReservationID = reservationID

        If mReservationID <> 0 Then 'EXISTING RESERVATION

            btnDeposits.Visible = True

            Dim dateFrom As String
            Dim dateTo As String

            Dim fromHr As String
            Dim fromMin As String

            Dim toHr As String
            Dim toMin As String

            Dim status As String

            mSQL = "SELECT customer_id, num_guests, date_from, date_to, notes, status FROM customers_reservations WHERE reservation_id = " & mReservationID

            ' Each call repeats the same SELECT and reads one column by its position in the select
            ' list.
            mCustomerID = mQuery.SelectInteger(mSQL, 0)
            txtGuests.Text = mQuery.SelectInteger(mSQL, 1)

            dateFrom = mQuery.SelectString(mSQL, 2)
            ' The stored value is read by position as yyyyMMddHHmm, and the date is rebuilt here
            ' from its year, month and day parts.
            cmbDate.Value = New Date(CInt(Mid(dateFrom, 1, 4)), CInt(Mid(dateFrom, 5, 2)), CInt(Mid(dateFrom, 7, 2)))

            fromHr = Mid(dateFrom, 9, 2)
            fromMin = Mid(dateFrom, 11, 2)

            ' Index 11 holds hour 12. Other hours map to their number minus one, so AM 9 gives
            ' index 8. PM 14 gives 14 - 13 = 1, the second hour.
            If fromHr = 0 Then 'MIDNIGHT (12:00 AM)
                cmbFromAMPM.SelectedIndex = 0
                cmbFromHr.SelectedIndex = 11
            ElseIf fromHr > 0 And fromHr < 12 Then 'IN BETWEEN 12:00 AM and 11:59 AM
                cmbFromAMPM.SelectedIndex = 0
                cmbFromHr.SelectedIndex = fromHr - 1
            ElseIf fromHr >= 12 Then 'IN BETWEEN 12:00 PM and  11:59 PM
                cmbFromAMPM.SelectedIndex = 1
                If fromHr = 12 Then 'NOON (12:00 PM)
                    cmbFromHr.SelectedIndex = 11
                Else
                    cmbFromHr.SelectedIndex = fromHr - 13
                End If
            End If

            ' The minute list steps by five, so stored minutes 35 give index 7.
            cmbFromMin.SelectedIndex = fromMin / 5

            dateTo = mQuery.SelectString(mSQL, 3)

            toHr = Mid(dateTo, 9, 2)
            toMin = Mid(dateTo, 11, 2)

            If toHr = 0 Then 'MIDNIGHT (12:00 AM)
                cmbToAMPM.SelectedIndex = 0
                cmbToHr.SelectedIndex = 11
            ElseIf toHr > 0 And toHr < 12 Then 'IN BETWEEN 12:00 AM and 11:59 AM
                cmbToAMPM.SelectedIndex = 0
                cmbToHr.SelectedIndex = toHr - 1
            ElseIf toHr >= 12 Then 'IN BETWEEN 12:00 PM and  11:59 PM
                cmbToAMPM.SelectedIndex = 1
                If toHr = 12 Then 'NOON (12:00 PM)
                    cmbToHr.SelectedIndex = 11
                Else
                    cmbToHr.SelectedIndex = toHr - 13
                End If
            End If

            cmbToMin.SelectedIndex = toMin / 5


            cmbStatus.Visible = True
            lblStatus.Visible = True

            txtNotes.Text = mQuery.SelectString(mSQL, 4)
            status = mQuery.SelectString(mSQL, 5)

            ' A status code outside O, C and X leaves the status box at its default selection.
            If status = "O" Then 'Open
                cmbStatus.SelectedIndex = 0
            ElseIf status = "C" Then 'Completed
                cmbStatus.SelectedIndex = 1
            ElseIf status = "X" Then 'Cancelled
                cmbStatus.SelectedIndex = 2
            End If
           

        Else
            mCustomerID = customerID

        End If

        ' The customer's first and last names are decrypted in the query and joined with a space.
        ' This runs for new and existing reservations alike.
        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & mCustomerID

        txtName.Text = mQuery.SelectString(mSQL, 0)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closing with Cancel skips any save.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransfer.Click

        Dim dateDay As String = Format(cmbDate.Value, "yyyyMMdd")
        Dim dateFrom As String
        Dim dateTo As String

        Dim toHr As String
        ' The hour box holds the 12-hour text, so adding 12 for PM converts it numerically: PM 2
        ' becomes 14.
        Dim fromHr As String = cmbFromHr.SelectedItem
        Dim status As String

        If cmbFromAMPM.SelectedIndex = 1 Then '1=PM
            fromHr = fromHr + 12
        End If

        toHr = cmbToHr.SelectedItem

        If cmbToAMPM.SelectedIndex = 1 Then '1=PM
            toHr = toHr + 12
        End If

        ' Both 12s are special. PM 12 reaches 24 and is reset to 12 (noon), and AM 12 becomes 00
        ' (midnight).
        If fromHr = 24 Then
            fromHr = "12"
        ElseIf fromHr = 12 Then
            fromHr = "00"
        End If

        If toHr = 24 Then
            toHr = "12"
        ElseIf toHr = 12 Then
            toHr = "00"
        End If

        ' The stored value is the day, hour and minute, followed by "00" seconds. It goes into the
        ' SQL unquoted, as a number.
        dateFrom = dateDay & fromHr & cmbFromMin.SelectedItem & "00"
        dateTo = dateDay & toHr & cmbToMin.SelectedItem & "00"

        ' Status is only chosen when editing. The INSERT below leaves the status column out.
        If mReservationID <> 0 Then 'EXISTING RESERVATION

            Select Case cmbStatus.SelectedIndex
                Case 0
                    status = "O" 'Open
                Case 1
                    status = "C" 'Completed
                Case 2
                    status = "X" 'Cancelled
            End Select

            ' Guests and notes are escaped and quoted, while the times and ID go in as bare
            ' numbers.
            mSQL = "UPDATE customers_reservations SET num_guests = '" & mQuery.EscapeString(txtGuests.Text) & "',  date_from = " & dateFrom & ", date_to = " & dateTo & ", notes = '" & mQuery.EscapeString(txtNotes.Text) & "', status = '" & status & "' WHERE reservation_id = " & mReservationID

            mQuery.NonQuery(mSQL)
        Else
            mSQL = "INSERT INTO customers_reservations (customer_id, num_guests, date_from, date_to, notes) VALUES (" & mCustomerID & ",'" & mQuery.EscapeString(txtGuests.Text) & "'," & dateFrom & "," & dateTo & ",'" & mQuery.EscapeString(txtNotes.Text) & "')"

            mQuery.NonQuery(mSQL)
        End If

        Dim frm As New frmDialog("Reservation has been saved.")
        Try
            frm.ShowDialog()
        Finally
            frm.Dispose()
        End Try

        ' The dialog result is OK only after the write and the confirmation message have finished.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeposits.Click
        ' This button is only made visible for existing reservations, so the ID passed here is a
        ' real one. The main-form reference is handed on to the child dialog.
        Dim frm As New frmReservations_Deposits(mReservationID)
        frm.formMain = formMain

        Try
            frm.ShowDialog()
        Finally
            frm.Dispose()
        End Try
    End Sub
End Class
