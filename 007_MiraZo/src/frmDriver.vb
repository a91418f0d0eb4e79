' Lets the user choose a driver from the active employees and passes the chosen employee ID back
' to the main form. On load, it lists every active employee except ID 1 as "last, first". The
' formMain field must be assigned before the form is shown, because both loading and confirming
' use it.
Imports System.Data.SqlClient

Public Class frmDriver
    Dim mSQL As String
    Dim mConn As SqlConnection
    Dim mCommand As SqlCommand
    Dim mReader As SqlDataReader
    Public formMain As frmMain

    Private Sub btnCancelDelivery_Click(sender As Object, e As EventArgs) Handles btnCancelDelivery.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnDriverOut_Click(sender As Object, e As EventArgs) Handles btnDriverOut.Click
        ' With no selection the click is ignored, leaving the dialog open and driverID unchanged.
        If cmbDriver.SelectedItem Is Nothing Then Return
        ' This is written before closing so the caller can read it once ShowDialog returns OK.
        formMain.driverID = CType(cmbDriver.SelectedItem, Category)._CatID
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmDriver_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '#### POPULATE DRIVER COMBO
        mSQL = "SELECT employee_id, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) + ', ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) " _
            & "FROM employees " _
            & "WHERE employee_id != 1 " _
            & "AND active = 'Y' " _
            & "ORDER BY CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname))"
        Try
            mConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
            mConn.Open()

            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            While mReader.Read = True
                Dim cat As New Category(mReader.GetValue(0), mReader.GetString(1))
                cmbDriver.Items.Add(cat)

                ' Preselects the logged-in user's own row; if no row matches, nothing is selected.
                If mReader.GetValue(0) = formMain._UserID Then
                    cmbDriver.SelectedItem = cat
                End If
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, mSQL)
            ' Rows added before a failure stay in the combo, and the error is only logged.
            If mConn IsNot Nothing Then mConn.Dispose()
        End Try
    End Sub

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub
End Class
