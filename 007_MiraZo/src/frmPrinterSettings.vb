' Holds the form's control fields and its disposal logic as one part of a partial class derived
' from Form. Dispose releases the designer's component container before handing off to the base
' form, and the fields hold the form's labels, combo boxes, text boxes, check boxes and a button.
' The text boxes and check boxes for rows 6 to 10 repeat one fixed pattern per row, so a change to
' one row's layout usually has to be made to each of the five rows. A private string field, mSQL,
' sits beside the controls and is not read or written in this part.
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrinterSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's own cleanup runs even if disposing the component
        ' container throws.
        Try
            ' Only an explicit Dispose call (disposing True) releases the container; a finalizer
            ' call passes False, and other managed objects must not be touched then. The Nothing
            ' check covers a form whose designer never created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call always runs last, with the same disposing flag, so the base Form can
            ' release its window handle and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods declared with a Handles clause in this class bind to these
    ''' controls' events by field name, and re-binds them if a field is assigned a new control.
    ''' </summary>
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbMonitor As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cmbDisplay As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtLine1 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtDisplayName As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmbPole As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtScale As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbScale As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each of rows 6 to 10 has eight text boxes in the same order (DriveThru, ToGo, ForHere, Bar,
    ''' Table, Delivery, Takeout, DineIn) plus chkWin and chkSeat, all sharing the row's number as
    ''' suffix. For example, row 7's Takeout box is txtTakeout7.
    ''' </summary>
    Friend WithEvents txtDriveThru6 As System.Windows.Forms.TextBox
    Friend WithEvents txtToGo6 As System.Windows.Forms.TextBox
    Friend WithEvents txtForHere6 As System.Windows.Forms.TextBox
    Friend WithEvents txtBar6 As System.Windows.Forms.TextBox
    Friend WithEvents txtTable6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDelivery6 As System.Windows.Forms.TextBox
    Friend WithEvents txtTakeout6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDineIn6 As System.Windows.Forms.TextBox
    Friend WithEvents chkWin6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSeat6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDriveThru7 As System.Windows.Forms.TextBox
    Friend WithEvents txtToGo7 As System.Windows.Forms.TextBox
    Friend WithEvents txtForHere7 As System.Windows.Forms.TextBox
    Friend WithEvents txtBar7 As System.Windows.Forms.TextBox
    Friend WithEvents txtTable7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDelivery7 As System.Windows.Forms.TextBox
    Friend WithEvents txtTakeout7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDineIn7 As System.Windows.Forms.TextBox
    Friend WithEvents chkWin7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSeat7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtDriveThru8 As System.Windows.Forms.TextBox
    Friend WithEvents txtToGo8 As System.Windows.Forms.TextBox
    Friend WithEvents txtForHere8 As System.Windows.Forms.TextBox
    Friend WithEvents txtBar8 As System.Windows.Forms.TextBox
    Friend WithEvents txtTable8 As System.Windows.Forms.TextBox
    Friend WithEvents txtDelivery8 As System.Windows.Forms.TextBox
    Friend WithEvents txtTakeout8 As System.Windows.Forms.TextBox
    Friend WithEvents txtDineIn8 As System.Windows.Forms.TextBox
    Friend WithEvents chkWin8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSeat8 As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtDriveThru9 As System.Windows.Forms.TextBox
    Friend WithEvents txtToGo9 As System.Windows.Forms.TextBox
    Friend WithEvents txtForHere9 As System.Windows.Forms.TextBox
    Friend WithEvents txtBar9 As System.Windows.Forms.TextBox
    Friend WithEvents txtTable9 As System.Windows.Forms.TextBox
    Friend WithEvents txtDelivery9 As System.Windows.Forms.TextBox
    Friend WithEvents txtTakeout9 As System.Windows.Forms.TextBox
    Friend WithEvents txtDineIn9 As System.Windows.Forms.TextBox
    Friend WithEvents chkWin9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSeat9 As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtDriveThru10 As System.Windows.Forms.TextBox
    Friend WithEvents txtToGo10 As System.Windows.Forms.TextBox
    Friend WithEvents txtForHere10 As System.Windows.Forms.TextBox
    Friend WithEvents txtBar10 As System.Windows.Forms.TextBox
    Friend WithEvents txtTable10 As System.Windows.Forms.TextBox
    Friend WithEvents txtDelivery10 As System.Windows.Forms.TextBox
    Friend WithEvents txtTakeout10 As System.Windows.Forms.TextBox
    Friend WithEvents txtDineIn10 As System.Windows.Forms.TextBox
    Friend WithEvents chkWin10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSeat10 As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' Labels 33 to 43 follow one another with no input fields between them.
    ''' </summary>
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button

    ''' <summary>
    ''' Declared Private, so only code inside frmPrinterSettings can read or set this string, unlike
    ''' the Friend control fields above it.
    ''' </summary>
    Private mSQL As String

End Class
