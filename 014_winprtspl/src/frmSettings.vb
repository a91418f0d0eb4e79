' Edits the printer, cash drawer, logo, width and barcode options kept in My.Settings. On load
' each setting is copied into its text box or check box. Button1 copies every control back,
' refuses a non-numeric width, then saves and closes. Button2 ends the whole application.
Imports System.Drawing.Printing
Public Class frmSettings
    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtPrinter1.Text = My.Settings.printer1
        txtPrinter2.Text = My.Settings.printer2
        txtPrinter3.Text = My.Settings.printer3
        txtPrinter4.Text = My.Settings.printer4
        txtPrinter5.Text = My.Settings.printer5
        txtPrinter6.Text = My.Settings.printer6
        txtPrinter7.Text = My.Settings.printer7
        txtPrinter8.Text = My.Settings.printer8

        txtDrawer1.Text = My.Settings.drawer1
        txtDrawer2.Text = My.Settings.drawer2

        txtLogo.Text = My.Settings.logo_path
        txtWidth.Text = CStr(My.Settings.image_width)

        ' These settings only ever set their boxes to Checked, so a False value leaves the
        ' designer's state in place; chkPOSX alone is assigned straight from its setting.
        If My.Settings.epson_drawers1 = True Then
            chkDrawer1.CheckState = CheckState.Checked
        End If
        If My.Settings.epson_drawers2 = True Then
            chkDrawer2.CheckState = CheckState.Checked
        End If
        If My.Settings.release_printers = True Then
            chkRelease.CheckState = CheckState.Checked
        End If
        chkPOSX.Checked = My.Settings.POSX
        If My.Settings.print_barcode = True Then
            chkBarcode.CheckState = CheckState.Checked
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        My.Settings.printer1 = txtPrinter1.Text
        My.Settings.printer2 = txtPrinter2.Text
        My.Settings.printer3 = txtPrinter3.Text
        My.Settings.printer4 = txtPrinter4.Text
        My.Settings.printer5 = txtPrinter5.Text
        My.Settings.printer6 = txtPrinter6.Text
        My.Settings.printer7 = txtPrinter7.Text
        My.Settings.printer8 = txtPrinter8.Text

        My.Settings.drawer1 = txtDrawer1.Text
        My.Settings.drawer2 = txtDrawer2.Text

        ' The printer, drawer and logo values are already assigned in memory here, so a refused
        ' width skips only Save and Close, not these assignments.
        My.Settings.logo_path = txtLogo.Text
        ' Empty or non-numeric text is refused here, before Save runs, and the form stays open.
        ' Decimals are rounded half to even, so "2.5" becomes 2.
        Dim imageWidth As Double
        If Not Double.TryParse(txtWidth.Text, imageWidth) Then
            MessageBox.Show("Please enter a number for the image width.")
            txtWidth.Focus()
            Exit Sub
        End If
        ' A value outside the Integer range, such as 3e10, makes CInt throw an OverflowException
        ' instead of storing a width.
        My.Settings.image_width = CInt(imageWidth)
        ' Only Checked counts as True, so an Indeterminate box is stored as False.
        If Me.chkDrawer1.CheckState = CheckState.Checked Then
            My.Settings.epson_drawers1 = True
        Else
            My.Settings.epson_drawers1 = False
        End If

        If Me.chkDrawer2.CheckState = CheckState.Checked Then
            My.Settings.epson_drawers2 = True
        Else
            My.Settings.epson_drawers2 = False
        End If

        If Me.chkRelease.CheckState = CheckState.Checked Then
            My.Settings.release_printers = True
        Else
            My.Settings.release_printers = False
        End If
        If Me.chkPOSX.CheckState = CheckState.Checked Then
            My.Settings.POSX = True
        Else
            My.Settings.POSX = False
        End If
        If Me.chkBarcode.CheckState = CheckState.Checked Then
            My.Settings.print_barcode = True
        Else
            My.Settings.print_barcode = False
        End If

        ' Save persists the values so they are read back on the next load; Close runs only after
        ' it returns.
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Ends the whole application, not just this form, without calling Save.
        Application.Exit()

    End Sub
End Class
