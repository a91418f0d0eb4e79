Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmNotification_View

    ''' <summary>
    ''' Row id in the notifications table. Every query here filters on it, and only the constructor
    ''' sets it.
    ''' </summary>
    Private mID As Integer

    ''' <summary>
    ''' Shows one notification; Clear Notification closes it (status 'C') and returns OK so the
    ''' list reloads, Back leaves it open.
    ''' </summary>
    Public Sub New(ByVal notificationID As Integer)
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        mID = notificationID
    End Sub

    ''' <summary>
    ''' Reads the single row for mID into the labels, with type and date sharing lblInfo and
    ''' separated by two spaces. If no row matches, the designer texts stay; on any exception the
    ''' SELECT text is logged and the form still opens.
    ''' </summary>
    Private Sub frmNotification_View_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sel As String = "SELECT type, date, description, text FROM notifications WHERE id = @id"
        Try
            Using c As New SqlConnection(Security.returnConnStr(""))
                Using com As New SqlCommand(sel, c)
                    com.Parameters.AddWithValue("@id", mID)
                    c.Open()
                    Using r As SqlDataReader = com.ExecuteReader()
                        If r.Read() Then
                            ' Convert.ToString turns a DBNull column into an empty string instead
                            ' of throwing.
                            lblInfo.Text = Convert.ToString(r.GetValue(0)) & "  " & Convert.ToString(r.GetValue(1))
                            Label4.Text = Convert.ToString(r.GetValue(2))
                            txtText.Text = Convert.ToString(r.GetValue(3))
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, sel)
        End Try
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Try
            Using c As New SqlConnection(Security.returnConnStr(""))
                Using com As New SqlCommand("UPDATE notifications SET status = 'C' WHERE id = @id", c)
                    com.Parameters.AddWithValue("@id", mID)
                    c.Open()
                    com.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, "")
        End Try
        ' OK is set after the Try, so an update that failed and was logged with empty context
        ' still returns OK and the caller reloads its list.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Back sets Cancel and leaves the status as it was.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
