' Lists the menu timesets stored in the database and opens an editor for them. On load,
' PopulateTimesets reads every timeset id and name, sorted by name, and fills the list box with
' Category items. Two buttons open frmMenu_Timesets_Edit modally, one with 0 and one with the
' selected item's id. The list is reloaded only when the editor returns OK.
Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmMenu_Timesets

    Dim SQL As String
    ''' <summary>
    ''' Read once when the form is created, and each reload builds its connection from this string.
    ''' </summary>
    Dim myConnString As String = CStr(MELRATRA.Security.returnConnStr(""))
    Dim myConn As New SqlConnection(myConnString)
    Dim myCommand As SqlCommand
    Dim myReader As SqlDataReader

    Dim Query As New Query(myConnString)

    Public Sub New()
        InitializeComponent()

        My.Forms.frmLogin.setFormBackground(Me, False)
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub frmMenu_Timesets_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PopulateTimesets()
    End Sub

    Private Sub PopulateTimesets()
        ' Cleared first so that a reload after editing replaces the entries rather than adding
        ' duplicates.
        lbxTimesets.Items.Clear()

        SQL = "SELECT timeset_id, timeset_name FROM menu_timesets ORDER BY timeset_name"

        Try
            ' A fresh connection is needed because the previous load disposed the last one.
            myConn = New SqlConnection(myConnString)
            myConn.Open()

            myCommand = New SqlCommand(SQL, myConn)

            myReader = myCommand.ExecuteReader

            Do While myReader.Read = True

                Dim addTimeset As New Category(CInt(myReader.GetValue(0)), myReader.GetString(1))
                lbxTimesets.Items.Add(addTimeset)
            Loop

            myReader.Close()
            myConn.Close()

            myConn.Dispose()

        Catch ex As SqlException
            Dim showError As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & ex.Message)
            showError.Show()
            myConn.Dispose()
        End Try


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Using frmMenu_Timesets_Edit As New frmMenu_Timesets_Edit(0)

            If frmMenu_Timesets_Edit.ShowDialog() = Windows.Forms.DialogResult.OK Then
                PopulateTimesets()
            End If
        End Using

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' With nothing selected, the click does nothing.
        If lbxTimesets.SelectedItem Is Nothing Then Exit Sub

        Using frmMenu_Timesets_Edit As New frmMenu_Timesets_Edit(CInt(CType(lbxTimesets.SelectedItem, Category)._CatID))
            If frmMenu_Timesets_Edit.ShowDialog() = Windows.Forms.DialogResult.OK Then
                PopulateTimesets()
            End If
        End Using
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
