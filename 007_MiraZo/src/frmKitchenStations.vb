' Lets the user view and change which of ten kitchen stations are active, using values kept in the
' settings_pos table. On load, each label gets its station number plus the stored station name,
' and each combo box is set from that station's stationN_active flag. Saving maps every combo back
' to a Y or N flag, writes all ten in one UPDATE, and closes the form with OK; the other button
' closes it with Cancel. Combo index 0 stands for Y and index 1 for N in both directions, so the
' item order in each combo must stay matched to this mapping.
Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmKitchenStations

    Dim mConnString As String = MELRATRA.Security.returnConnStr("")
    Dim mConn As SqlConnection
    Dim mCommand As SqlCommand
    Dim mReader As SqlDataReader
    Dim mSQL As String
    ''' <summary>
    ''' Shared helper built from the connection string; it serves every GetSetting read on load and
    ''' the NonQuery write on save.
    ''' </summary>
    Dim Query As New Query(mConnString)

    Dim orderID As Integer

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before the background and theme are
    ''' applied to Me.Controls.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

    End Sub
    ''' <summary>
    ''' Closes without writing anything; the Cancel result lets the caller tell that no settings
    ''' were saved.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmKitchenStations_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The number in each prefix matches the N in the stationN key, so label 3 reads "3 - "
        ' followed by whatever name station3 holds.
        lblStation1.Text = "1 - " & Query.GetSetting("station1", "settings_pos", False, "")
        lblStation2.Text = "2 - " & Query.GetSetting("station2", "settings_pos", False, "")
        lblStation3.Text = "3 - " & Query.GetSetting("station3", "settings_pos", False, "")
        lblStation4.Text = "4 - " & Query.GetSetting("station4", "settings_pos", False, "")
        lblStation5.Text = "5 - " & Query.GetSetting("station5", "settings_pos", False, "")
        lblStation6.Text = "6 - " & Query.GetSetting("station6", "settings_pos", False, "")
        lblStation7.Text = "7 - " & Query.GetSetting("station7", "settings_pos", False, "")
        lblStation8.Text = "8 - " & Query.GetSetting("station8", "settings_pos", False, "")
        lblStation9.Text = "9 - " & Query.GetSetting("station9", "settings_pos", False, "")
        lblStation10.Text = "10 - " & Query.GetSetting("station10", "settings_pos", False, "")


        ' Only a stored value equal to "Y" selects index 0 (active); any other value, including an
        ' empty one, selects index 1.
        If Query.GetSetting("station1_active", "settings_pos", False, "") = "Y" Then
            cmbStation1.SelectedIndex = 0
        Else
            cmbStation1.SelectedIndex = 1

        End If

        If Query.GetSetting("station2_active", "settings_pos", False, "") = "Y" Then
            cmbStation2.SelectedIndex = 0
        Else
            cmbStation2.SelectedIndex = 1

        End If

        If Query.GetSetting("station3_active", "settings_pos", False, "") = "Y" Then
            cmbStation3.SelectedIndex = 0
        Else
            cmbStation3.SelectedIndex = 1

        End If

        If Query.GetSetting("station4_active", "settings_pos", False, "") = "Y" Then
            cmbStation4.SelectedIndex = 0
        Else
            cmbStation4.SelectedIndex = 1

        End If

        If Query.GetSetting("station5_active", "settings_pos", False, "") = "Y" Then
            cmbStation5.SelectedIndex = 0
        Else
            cmbStation5.SelectedIndex = 1

        End If

        If Query.GetSetting("station6_active", "settings_pos", False, "") = "Y" Then
            cmbStation6.SelectedIndex = 0
        Else
            cmbStation6.SelectedIndex = 1

        End If

        If Query.GetSetting("station7_active", "settings_pos", False, "") = "Y" Then
            cmbStation7.SelectedIndex = 0
        Else
            cmbStation7.SelectedIndex = 1

        End If

        If Query.GetSetting("station8_active", "settings_pos", False, "") = "Y" Then
            cmbStation8.SelectedIndex = 0
        Else
            cmbStation8.SelectedIndex = 1

        End If

        If Query.GetSetting("station9_active", "settings_pos", False, "") = "Y" Then
            cmbStation9.SelectedIndex = 0
        Else
            cmbStation9.SelectedIndex = 1

        End If

        If Query.GetSetting("station10_active", "settings_pos", False, "") = "Y" Then
            cmbStation10.SelectedIndex = 0
        Else
            cmbStation10.SelectedIndex = 1

        End If

    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' Each flag starts as "Y" and becomes "N" only when its combo is at index 1, so index 0 or
        ' no selection (-1) both save as active.
        Dim station1 As String = "Y", station2 As String = "Y", station3 As String = "Y", station4 As String = "Y", station5 As String = "Y"
        Dim station6 As String = "Y", station7 As String = "Y", station8 As String = "Y", station9 As String = "Y", station10 As String = "Y"


        ' For example, if cmbStation4 is at index 1, station4 becomes "N" and the UPDATE writes
        ' station4_active = 'N'.
        If cmbStation1.SelectedIndex = 1 Then
            station1 = "N"
        End If

        If cmbStation2.SelectedIndex = 1 Then
            station2 = "N"
        End If

        If cmbStation3.SelectedIndex = 1 Then
            station3 = "N"
        End If

        If cmbStation4.SelectedIndex = 1 Then
            station4 = "N"
        End If

        If cmbStation5.SelectedIndex = 1 Then
            station5 = "N"
        End If

        If cmbStation6.SelectedIndex = 1 Then
            station6 = "N"
        End If

        If cmbStation7.SelectedIndex = 1 Then
            station7 = "N"
        End If

        If cmbStation8.SelectedIndex = 1 Then
            station8 = "N"
        End If

        If cmbStation9.SelectedIndex = 1 Then
            station9 = "N"
        End If

        If cmbStation10.SelectedIndex = 1 Then
            station10 = "N"
        End If


        ' The statement has no WHERE clause, so it sets all ten columns on every row of
        ' settings_pos, and each value is always "Y" or "N".
        mSQL = "UPDATE settings_pos set station1_active = '" & station1 & "', station2_active = '" & station2 & "', station3_active = '" & station3 & "', station4_active = '" & station4 & "', station5_active = '" & station5 & "', station6_active = '" & station6 & "', station7_active = '" & station7 & "', station8_active = '" & station8 & "', station9_active = '" & station9 & "', station10_active = '" & station10 & "'"

        ' If NonQuery throws, the lines below do not run, so the form stays open and no OK result
        ' is returned.
        Query.NonQuery(mSQL)

        ' OK is set only after the write call returns, so the caller can treat it as confirmation
        ' that the flags were saved.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

End Class
