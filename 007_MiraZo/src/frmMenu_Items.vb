' Declares the frmMenu_Items form's cleanup, its controls and a set of form-level fields, as the
' designer-generated part of the class. The controls are numbered price labels and text boxes, an
' inventory group box with its text boxes and combo boxes, several check boxes and several
' buttons. The fields hold an ADO.NET command and reader, a SQL text and integer IDs, so any other
' part of this partial class can share them across its event handlers.
Imports System.Data.SqlClient
Imports MELRATRA

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMenu_Items
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Form cleanup run even if disposing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), not
            ' during finalization; components stays Nothing when no components were added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Price labels are numbered 1 to 10, while price text boxes are numbered 1 to 9.
    ''' </summary>
    Friend WithEvents lblPrice10 As System.Windows.Forms.Label
    Friend WithEvents txtPrice9 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice9 As System.Windows.Forms.Label
    Friend WithEvents txtPrice8 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice8 As System.Windows.Forms.Label
    Friend WithEvents txtPrice7 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice7 As System.Windows.Forms.Label
    Friend WithEvents txtPrice6 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice6 As System.Windows.Forms.Label
    Friend WithEvents txtPrice5 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice5 As System.Windows.Forms.Label
    Friend WithEvents txtPrice4 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice4 As System.Windows.Forms.Label
    Friend WithEvents txtPrice3 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice3 As System.Windows.Forms.Label
    Friend WithEvents txtPrice2 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice2 As System.Windows.Forms.Label
    Friend WithEvents txtPrice1 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice1 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents chkInventory As System.Windows.Forms.CheckBox
    Friend WithEvents grpInventory As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmbInvUnit As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbInvUnitType As System.Windows.Forms.ComboBox
    Friend WithEvents txtInvCost As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtInvStock As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtInvName As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmbInvType As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbInvDept As System.Windows.Forms.ComboBox
    Friend WithEvents chkOpenItem As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpenOption As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is declared as a ComboBox despite its txt prefix, so code that uses it gets ComboBox
    ''' members.
    ''' </summary>
    Friend WithEvents txtPrinter3 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnImage As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button

    ''' <summary>
    ''' These are form-level fields, so every method of the class shares one command and one reader
    ''' variable rather than creating them per call.
    ''' </summary>
    Dim myCommand As SqlCommand
    Dim myReader As SqlDataReader
    Dim SQL As String
    ''' <summary>
    ''' These Integer fields hold 0 until code assigns them, so any read before assignment sees 0.
    ''' </summary>
    Dim mItemID As Integer
    Dim mSlot As Integer
    Dim mCatID As Integer

    Dim mItemRef As Integer

    Dim inventory_item As Integer

End Class
