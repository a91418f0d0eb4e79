Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data

Public Class frmFeeGroup

    Dim mSQL As String
    Dim mConn As SqlConnection
    Dim mCommand As SqlCommand
    Dim mReader As SqlDataReader
    ''' <summary>
    ''' Must be set before the form is shown, because Load reads feeGroup from it and OK writes
    ''' feeGroup to it.
    ''' </summary>
    Public formMain As frmMain

    Public Sub New(Optional ByVal message As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

        If message <> "" Then
            lblMsg.Text = message
            lblMsg.Visible = True
        End If

    End Sub

    Private Sub frmFeeGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Column order matters: the loop reads group_id at index 0 and group_name at index 1.
        mSQL = "SELECT group_id, group_name FROM fee_groups ORDER BY group_name"
        Dim mCat As Category

        Try

            mConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader

            While mReader.Read = True

                mCat = New Category(mReader.GetValue(0), mReader.GetString(1))
                cmbFeeGroup.Items.Add(mCat)

                ' Preselects the group whose id equals the main form's feeGroup; with no match,
                ' nothing is selected.
                If mReader.GetValue(0) = formMain.feeGroup Then
                    cmbFeeGroup.SelectedItem = mCat
                End If

            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            ErrorLog.AppEventLog(ex, mSQL)
            mConn.Dispose()
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If cmbFeeGroup.SelectedItem Is Nothing Then Return
        formMain.feeGroup = CType(cmbFeeGroup.SelectedItem, Category)._CatID
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Cancel leaves formMain.feeGroup untouched.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
