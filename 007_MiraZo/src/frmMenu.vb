' Designer-side part of a Windows form that declares its buttons, panels and labels as event-bound
' fields, and disposes the designer component container together with the base form; it also keeps
' private fields for SQL text, a SqlCommand, a SqlDataReader, a button reference and an integer.
Imports System.Data.OleDb
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if disposing the components throws.
        Try
            ' Managed components are released only when disposing is True; during finalization
            ' they are left alone, and the Nothing check covers forms whose designer created no
            ' components.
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
    ''' WithEvents lets Handles clauses bind to these controls; assigning a new control to the field
    ''' moves those handlers to it.
    ''' </summary>
    Friend WithEvents btnMenu26 As System.Windows.Forms.Button
    Friend WithEvents btnMenu21 As System.Windows.Forms.Button
    Friend WithEvents btnMenu16 As System.Windows.Forms.Button
    Friend WithEvents btnMenu11 As System.Windows.Forms.Button
    Friend WithEvents btnMenu6 As System.Windows.Forms.Button
    Friend WithEvents btnMenu4 As System.Windows.Forms.Button
    Friend WithEvents btnMenu5 As System.Windows.Forms.Button
    Friend WithEvents btnMenu3 As System.Windows.Forms.Button
    Friend WithEvents btnMenu1 As System.Windows.Forms.Button
    Friend WithEvents btnMenu2 As System.Windows.Forms.Button
    Friend WithEvents btnExpand As System.Windows.Forms.Button
    Friend WithEvents btnResetSize As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label6 As Label

    Private SQL As String
    Private myCommand As SqlCommand
    Private myReader As SqlDataReader
    Private mergeItem As Button

    Private mCatID As Integer
End Class
