' Lets the user pick whose account gets the funds at checkout: their own, the employee in
' serverID, or any other active employee chosen from a list. The caller must set serverID and
' formCheckout before showing the form. Load builds the server button's label from that employee's
' decrypted first name. Choosing the server or a listed employee writes that id into
' formCheckout.fundsTo, and every choice closes with DialogResult.OK, so the caller can tell the
' choices apart only by fundsTo.
Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmApplyTrans
    Public serverID As Integer
    Private mSQL As String
    Dim mQuery As Query = New Query(CStr(Security.returnConnStr("")))
    Public formCheckout As frmCheckout

    Private mConn As SqlConnection
    Private mCommand As SqlCommand
    Private mReader As SqlDataReader

    Public Sub New()
        InitializeComponent()
        My.Forms.frmLogin.setFormBackground(Me, True)
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub frmApplyTrans_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' serverID is joined into the SQL text, so it must be set before Load; if it is left
        ' unset, the query asks for employee 0.
        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) FROM employees WHERE employee_id = " & serverID
        btnServer.Text = mQuery.SelectString(mSQL, 0) & "'s Funds"

    End Sub

    ''' <summary>
    ''' Leaves formCheckout.fundsTo as it was.
    ''' </summary>
    Private Sub btnMine_Click(sender As System.Object, e As System.EventArgs) Handles btnMine.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnServer_Click(sender As System.Object, e As System.EventArgs) Handles btnServer.Click
        formCheckout.fundsTo = serverID
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub PopulateUsers()
        ' Leaves out employee_id 1 and inactive rows, and sorts by decrypted last name so that
        ' entries read "Last, First".
        mSQL = "SELECT employee_id, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) + ', ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS name " & _
               "FROM employees WHERE employee_id != 1 AND active = 'Y' ORDER BY CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname))"

        Dim empList As Category

        Try
            'Declare and open connection
            mConn = New SqlConnection(CStr(Security.returnConnStr("")))
            mConn.Open()

            'Declare command with sql statement and connection
            mCommand = New SqlCommand(mSQL, mConn)

            'Execute the reader to get the data
            mReader = mCommand.ExecuteReader

            'Read the data
            cmbUsers.Items.Clear()
            Do While mReader.Read
                'Create category object
                empList = New Category(CInt(mReader.GetValue(0)), mReader.GetString(1))

                cmbUsers.Items.Add(empList)
            Loop
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, mSQL)
            mConn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Although its name says cancel, this handler is wired to btnSelectCustomEmployee; it reloads
    ''' the list on every click and then shows the panel.
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectCustomEmployee.Click

        PopulateUsers()
        pnlCustom.Visible = True

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectEmployee.Click
        ' With nothing selected, the dialog stays open.
        If cmbUsers.SelectedItem Is Nothing Then Exit Sub
        formCheckout.fundsTo = CInt(DirectCast(cmbUsers.SelectedItem, Category)._CatID)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
