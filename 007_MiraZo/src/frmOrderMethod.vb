''' <summary>
''' Dialog for choosing how an order is placed, shown modally by the main form. Each visible choice
''' button writes a one-letter code into the main form's _Method field, then closes the dialog with
''' an OK result. The cancel button closes it with Cancel and leaves _Method unchanged. On load,
''' choices switched off in the station settings are hidden.
''' </summary>
Public Class frmOrderMethod
    ''' <summary>
    ''' The caller must set this before any choice button is clicked, or the handler fails on a
    ''' Nothing reference.
    ''' </summary>
    Public formMain As frmMain

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTable.Click
        ' Codes written by the choice buttons: L here, B bar tab, D dine-in, T takeout, V
        ' delivery.
        formMain._Method = "L"
        ' Setting DialogResult before Close makes ShowDialog return OK to the caller.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnBarTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBarTab.Click
        formMain._Method = "B"
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnDineIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDineIn.Click
        formMain._Method = "D"
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnTakeout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTakeout.Click
        formMain._Method = "T"
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnDelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelivery.Click
        formMain._Method = "V"
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmOrderMethod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' If every setting is False, only the cancel button stays visible.
        If My.Settings.station_bartab = False Then
            btnBarTab.Visible = False
        End If
        If My.Settings.station_delivery = False Then
            btnDelivery.Visible = False
        End If
        If My.Settings.station_dinein = False Then
            btnDineIn.Visible = False
        End If
        If My.Settings.station_tables = False Then
            btnTable.Visible = False

        End If
        If My.Settings.station_takeout = False Then
            btnTakeout.Visible = False
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Runs after InitializeComponent so the controls already exist when the background and
        ' theme are applied.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
