' Shows a modal keypad that lets the user pick a quantity for a menu option, up to a cap, then
' writes the choice to formMain.typeQty and closes with OK. Cancel closes without setting it. The
' constructor finds the option's option set. If that set is marked "Y" for multiset, the cap is
' the remaining quantity divided by the option's multiset value, rounded down, and the label lists
' a remaining count for each multiset. Otherwise the cap is the raw remaining quantity. The cap
' also hides preset buttons larger than it, and formMain must be assigned before any OK path runs.
Imports System.Data.SqlClient

Public Class frmQtySet
    Private mSQL As String
    Private mConnString As String = CStr(MELRATRA.Security.returnConnStr(""))
    Private mQuery As New MELRATRA.Query(mConnString)
    ''' <summary>
    ''' Cap in units of this option, used by validation, the preset buttons and the take-all button;
    ''' for example, 10 remaining with a multiset value of 3 gives 3.
    ''' </summary>
    Private mQuantityLeft As Integer
    Public formMain As frmMain
    Private multiset As Boolean = False
    Public Sub New(ByVal QuantityLeft As Integer, ByVal optionID As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        mSQL = "SELECT optionset_id FROM menu_options WHERE option_id = " & optionID
        Dim optionsetID As Integer = mQuery.SelectInteger(mSQL, 0)
        mSQL = "SELECT multiset FROM menu_optionsets WHERE optionset_id = " & optionsetID
        If mQuery.SelectString(mSQL, 0) = "Y" Then
            multiset = True
            mSQL = "SELECT multiset_id FROM menu_options WHERE option_id = " & optionID
            ' The inner query's multiset_id becomes part of this query, so mSQL now holds the
            ' value lookup that the next line runs.
            mSQL = "SELECT value FROM menu_multisets WHERE multiset_id = " & mQuery.SelectInteger(mSQL, 0)
            ' Division yields a Double, so Floor drops partial units: 7 remaining with a value of
            ' 2 gives 3.
            mQuantityLeft = CInt(Math.Floor(QuantityLeft / mQuery.SelectInteger(mSQL, 0)))

            lblQuantity.Text = "Enter Quantity for this Option" & vbCrLf & "Quantity Remaining: " & vbCrLf

            mSQL = "SELECT name, value FROM menu_multisets WHERE optionset_id = " & optionsetID & " ORDER BY value"
            Dim conn As SqlConnection = Nothing
            Try
                conn = New SqlConnection(mConnString)
                conn.Open()
                Dim comm As New SqlCommand(mSQL, conn)
                Dim reader As SqlDataReader = comm.ExecuteReader()
                Dim tmpQuantity As Integer
                Dim tmpString As Label
                While (reader.Read())
                    ' Each multiset row gets its own count from the original QuantityLeft; for
                    ' example, 12 remaining with a value of 5 appends "name:2 ".
                    tmpQuantity = CInt(Math.Floor(QuantityLeft / reader.GetValue(1)))
                    ' This is the same label object, so each pass appends to the text set above.
                    tmpString = lblQuantity
                    tmpString.Text = tmpString.Text & reader.GetString(0) & ":" & tmpQuantity & " "
                End While
                reader.Close()
                comm.Dispose()
                conn.Close()
                conn.Dispose()
            Catch ex As Exception
                AppEventLog(ex, mSQL)
                conn.Dispose()
            End Try
        Else
            mQuantityLeft = QuantityLeft
            lblQuantity.Text = "Enter Quantity for this Option" & vbCrLf & "Quantity Remaining: " & mQuantityLeft
        End If
        ' Hides presets above the cap; with a cap of 22, the 50, 30 and 25 buttons are hidden.
        If mQuantityLeft < 50 Then btn50.Visible = False
        If mQuantityLeft < 30 Then btn30.Visible = False
        If mQuantityLeft < 25 Then btn25.Visible = False
        If mQuantityLeft < 20 Then btn20.Visible = False
        If mQuantityLeft < 15 Then btn15.Visible = False
        If mQuantityLeft < 10 Then btn10.Visible = False
        If mQuantityLeft < 5 Then btn5.Visible = False
    End Sub


    ''' <summary>
    ''' Each digit button appends its caption to the typed entry.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click, Button6.Click, Button5.Click, Button4.Click, Button3.Click, Button2.Click, Button11.Click, Button9.Click, Button8.Click, Button1.Click
        txtInput2.Text = txtInput2.Text & CType(sender, Button).Text
    End Sub

    ''' <summary>
    ''' An empty, non-numeric or non-positive entry shows the same message, and an entry above the
    ''' cap shows "Insufficient quantity."; CInt rounds a fractional entry, for example 3.5 becomes
    ''' 4.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        If txtInput2.Text <> "" Then
            If IsNumeric(txtInput2.Text) Then
                If CDbl(txtInput2.Text) > 0 Then
                    If CDbl(txtInput2.Text) <= mQuantityLeft Then
                        formMain.typeQty = CInt(txtInput2.Text)
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    Else
                        Using dialog As New frmDialog("Insufficient quantity.")
                            dialog.ShowDialog()
                        End Using
                    End If
                Else
                    Using dialog As New frmDialog("Quantity must be a positive number!")
                        dialog.ShowDialog()
                    End Using
                End If
            Else
                Using dialog As New frmDialog("Quantity must be a positive number!")
                    dialog.ShowDialog()
                End Using
            End If
        Else
            Using dialog As New frmDialog("Quantity must be a positive number!")
                dialog.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Closes without touching formMain.typeQty.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5.Click, btn30.Click, btn25.Click, btn20.Click, btn15.Click, btn10.Click, btn50.Click
        ' Only presets at or below the cap are visible, so the parsed caption needs no further
        ' check.
        formMain.typeQty = CInt(CType(sender, Button).Text)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        ' Takes the whole cap at once.
        formMain.typeQty = mQuantityLeft
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        txtInput2.Text = ""
    End Sub
End Class
