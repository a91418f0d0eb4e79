''' <summary>
''' Shows a dialog that lists active employees in a combo box, sorted by last name, and copies the
''' chosen employee's ID into a TextBox supplied by the caller. The caller must set the public
''' textBox field before the user can confirm. OK sets DialogResult to OK and Cancel sets it to
''' Cancel; both then close the form.
''' </summary>
Public Class frmEmployeeSelect
    Private SQL As String
    Private mConnString As String
    Private myConn As SqlClient.SqlConnection
    Private myCommand As SqlClient.SqlCommand
    Private myReader As SqlClient.SqlDataReader
    Public formTableTransfer As frmTableTransfer
    Public textBox As System.Windows.Forms.TextBox

    Private Sub frmServerUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim emp As MELRATRA.Employee

        cmbServer.Items.Clear()
        ' Employee ID 1 is excluded. Only IDs are read, and each one becomes an Employee object.
        SQL = "SELECT employee_id FROM employees WHERE active = 'Y' AND employee_id != 1 ORDER BY lname"
        Try
            myConn = New SqlClient.SqlConnection(CStr(MELRATRA.Security.returnConnStr("")))
            myConn.Open()

            myCommand = New SqlClient.SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader

            While myReader.Read
                emp = New MELRATRA.Employee(CStr(MELRATRA.Security.returnConnStr("")), CInt(myReader.GetValue(0)))
                cmbServer.Items.Add(emp)
            End While

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        Finally
            ' This cleanup runs on success and on failure. Only SqlException is caught and shown;
            ' other exceptions propagate after cleanup.
            If myReader IsNot Nothing Then myReader.Close()
            If myCommand IsNot Nothing Then myCommand.Dispose()
            If myConn IsNot Nothing Then
                myConn.Close()
                myConn.Dispose()
            End If
        End Try

        ' Preselecting the first item lets OK work at once. An empty list leaves no selection, so
        ' OK just returns.
        If cmbServer.Items.Count > 0 Then
            cmbServer.SelectedIndex = 0
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If cmbServer.SelectedItem Is Nothing Then Return
        ' Throws if the caller never assigned textBox.
        textBox.Text = CStr(CType(cmbServer.SelectedItem, MELRATRA.Employee).employeeID)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub New(ByVal message As String)
        mConnString = CStr(MELRATRA.Security.returnConnStr(""))
        ' Load replaces this connection before any query runs.
        myConn = New SqlClient.SqlConnection(mConnString)

        InitializeComponent()
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

        lblMessage.Text = message
    End Sub
End Class
