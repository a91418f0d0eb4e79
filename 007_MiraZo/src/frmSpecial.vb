' Declares the designer-side half of a Windows Forms window: numbered families of buttons, plus
' class-level fields for two SQL Server command and reader pairs, query text, identifiers and
' counters shared by the class's members. Because every button field is declared WithEvents,
' Handles clauses on the class's methods follow whichever Button is assigned to the field. Dispose
' releases the designer component container before handing off to the base form.
Imports System.Data.SqlClient
Imports MELRATRA

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSpecial
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new Button to a WithEvents field unhooks Handles-bound handlers from the old
    ''' instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents btnOptions5 As System.Windows.Forms.Button
    Friend WithEvents btnOptions34 As System.Windows.Forms.Button
    Friend WithEvents btnOptions28 As System.Windows.Forms.Button
    Friend WithEvents btnOptions22 As System.Windows.Forms.Button
    Friend WithEvents btnOptions16 As System.Windows.Forms.Button
    Friend WithEvents btnOptions10 As System.Windows.Forms.Button
    Friend WithEvents btnOptions4 As System.Windows.Forms.Button
    Friend WithEvents btnOptions33 As System.Windows.Forms.Button
    Friend WithEvents btnOptions27 As System.Windows.Forms.Button
    Friend WithEvents btnOptions21 As System.Windows.Forms.Button
    Friend WithEvents btnOptions15 As System.Windows.Forms.Button
    Friend WithEvents btnOptions9 As System.Windows.Forms.Button
    Friend WithEvents btnOptions3 As System.Windows.Forms.Button
    Friend WithEvents btnOptions32 As System.Windows.Forms.Button
    Friend WithEvents btnOptions26 As System.Windows.Forms.Button
    Friend WithEvents btnOptions20 As System.Windows.Forms.Button
    Friend WithEvents btnOptions14 As System.Windows.Forms.Button
    Friend WithEvents btnOptions8 As System.Windows.Forms.Button
    Friend WithEvents btnOptions2 As System.Windows.Forms.Button
    Friend WithEvents btnOptions31 As System.Windows.Forms.Button
    Friend WithEvents btnOptions25 As System.Windows.Forms.Button
    Friend WithEvents btnOptions19 As System.Windows.Forms.Button
    Friend WithEvents btnOptions13 As System.Windows.Forms.Button
    Friend WithEvents btnOptions7 As System.Windows.Forms.Button
    Friend WithEvents btnOptions1 As System.Windows.Forms.Button
    Friend WithEvents btnGroup6 As System.Windows.Forms.Button
    Friend WithEvents btnGroup5 As System.Windows.Forms.Button
    Friend WithEvents btnGroup4 As System.Windows.Forms.Button
    Friend WithEvents btnGroup3 As System.Windows.Forms.Button
    Friend WithEvents btnGroup2 As System.Windows.Forms.Button
    Friend WithEvents btnGroup1 As System.Windows.Forms.Button
    Friend WithEvents btnSizeType10 As System.Windows.Forms.Button
    Friend WithEvents btnSizeType9 As System.Windows.Forms.Button
    Friend WithEvents btnSizeType8 As System.Windows.Forms.Button
    Friend WithEvents btnSizeType7 As System.Windows.Forms.Button
    Friend WithEvents btnSizeType6 As System.Windows.Forms.Button
    Friend WithEvents btnSizeType5 As System.Windows.Forms.Button
    Friend WithEvents btnOption3 As System.Windows.Forms.Button
    Friend WithEvents btnSizeType4 As System.Windows.Forms.Button
    Friend WithEvents btnSizeType3 As System.Windows.Forms.Button
    Friend WithEvents btnSizeType2 As System.Windows.Forms.Button
    Friend WithEvents btnSizeType1 As System.Windows.Forms.Button

    ''' <summary>
    ''' Class-level Dim fields are Private; the Integers start at 0 and the Strings at Nothing until
    ''' assigned.
    ''' </summary>
    Dim mSpecialUID As Integer
    Dim mSpecialID As Integer
    Dim mSQL As String
    ''' <summary>
    ''' Stays Nothing until a caller sets it.
    ''' </summary>
    Public formMain As frmMain
    Dim myCommand As SqlCommand
    ''' <summary>
    ''' A SqlDataReader keeps its connection busy until it is closed, so each reader here must be
    ''' closed before its connection runs another command.
    ''' </summary>
    Dim myReader As SqlDataReader

    Dim mCommand As SqlCommand
    Dim mReader As SqlDataReader

    Dim mType As String
    Dim mUniqueID As Integer
    Dim modifierType As String
    Dim numItems As Integer
    Dim numItemsAdded As Integer


    Dim mOrderID As Integer


    Dim SQL As String
    Dim groupID As Integer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs if releasing the components throws.
        Try
            ' When disposing is False the call comes from finalization, where managed objects must
            ' not be touched; components is Nothing if no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
