' Lets the user pick an active employee, other than ID 1, and writes that employee's ID into a
' text box supplied by the caller. Load reads the IDs, wraps each one in an Employee object and
' fills the combo box. Button1 copies the chosen ID and closes with OK; Button2 closes with
' Cancel.
Imports MELRATRA
Imports System.Data.SqlClient
Public Class frmServerUser
    Dim SQL As String
    Dim mConnString As String = Security.returnConnStr("")
    Private myConn As New SqlConnection(mConnString)
    Private myCommand As SqlCommand
    Private myReader As SqlDataReader

    Public formTableTransfer As frmTableTransfer
    Public textBox As System.Windows.Forms.TextBox

    Private Sub frmServerUser_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        cmbServer.Items.Clear()
        ' Only IDs are returned; the last name is decrypted in SQL purely for sorting, so the list
        ' follows name order, not ID order.
        SQL = "SELECT employee_id FROM employees WHERE active = 'Y' AND employee_id != 1 ORDER BY CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname))"
        Try
            myConn = New SqlClient.SqlConnection(Security.returnConnStr(""))
            myConn.Open()

            myCommand = New SqlClient.SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            While myReader.Read()
                ' Each ID becomes its own Employee object, which is added as the combo box item
                ' itself.
                Dim food As New MELRATRA.Employee(MELRATRA.Security.returnConnStr(""), myReader.GetValue(0))
                cmbServer.Items.Add(food)
            End While

            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        Finally
            If myReader IsNot Nothing Then myReader.Close()
            If myCommand IsNot Nothing Then myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
        End Try

        ' An empty result leaves the combo box with no selection.
        If cmbServer.Items.Count > 0 Then
            cmbServer.SelectedIndex = 0
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If cmbServer.SelectedItem Is Nothing Then Exit Sub
        ' The caller must assign textBox before this runs, because the ID is written straight into
        ' it.
        textBox.Text = CType(cmbServer.SelectedItem, MELRATRA.Employee).employeeID
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        My.Forms.frmLogin.setFormBackground(Me, True)
        My.Forms.frmLogin.applyTheme(Me.Controls)

    End Sub
End Class
