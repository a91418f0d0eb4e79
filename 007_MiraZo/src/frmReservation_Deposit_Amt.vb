''' <summary>
''' A modal dialog that collects a deposit amount and hands it, rounded to cents, to the owning
''' deposits form. Clicking the amount box opens a number pad when the on-screen keyboard setting is
''' on. The caller must set formReservation_Deposits before the user can press OK, and then reads
''' DialogResult to tell OK from Cancel.
''' </summary>
Public Class frmReservation_Deposit_Amt

    Public formReservation_Deposits As frmReservations_Deposits

    ''' <summary>
    ''' Asks for the amount of a reservation deposit; OK stores it in
    ''' formReservation_Deposits.depositAmount. Only an amount above zero is taken.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub frmReservation_Deposit_Amt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set on load, so pressing Enter runs the same check as clicking OK.
        AcceptButton = btnOK
    End Sub

    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Click
        If My.Settings.onscreen_keyboard = True Then
            Using frmN As New frmNumPad("Enter Deposit Amount", True, False)
                frmN.textBox = txtAmount
                frmN.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' OrElse keeps CDec from running on text that is not numeric, so input such as "abc" or
        ' "0" shows the prompt and keeps the form open.
        If Not IsNumeric(txtAmount.Text) OrElse CDec(txtAmount.Text) <= 0 Then
            Using d As New frmDialog("Please enter an amount.")
                d.ShowDialog()
            End Using
            Exit Sub
        End If
        ' Decimal Math.Round uses banker's rounding by default, so 12.345 is stored as 12.34.
        formReservation_Deposits.depositAmount = Math.Round(CDec(txtAmount.Text), 2)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
