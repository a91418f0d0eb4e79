' Fills the menu item form's combo boxes from database lookup tables and sets up the form for one
' item. The constructor stores the item, slot and category IDs that later queries read.
' PopulateUnits picks a unit table from the unit type combo and preselects the unit stored for the
' inventory item. PopulateTimesets lists timesets after a fixed none entry and preselects those
' linked in menu_menu2timeset. Each populate method opens its own connection from the shared
' connection string and reports SQL errors in a dialog.
Imports System.Data.SqlClient

Partial Public Class frmMenu_Items
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The connection string is read once per form instance, and the populate methods build fresh
    ''' SqlConnection objects from it instead of reusing this one.
    ''' </summary>
    Dim myConnString As String = MELRATRA.Security.returnConnStr("")
    Dim myConn As New SqlConnection(myConnString)
    Dim Query As New MELRATRA.Query(myConnString)
    Dim reportList As New List(Of Category)
    Dim taxList As New List(Of Category)
    Dim invDeptList As New List(Of Category)
    Dim invTypeList As New List(Of Category)

#Region " Virtual Keyboard "
    ''' <summary>
    ''' Runs only when the on-screen keyboard setting is on. The pad gets the clicked box as its
    ''' target, and Finally disposes the modal dialog even if showing it throws.
    ''' </summary>
    Private Sub txtEnterNum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCounter.Click
        If My.Settings.onscreen_keyboard() = True Then
            Dim KeyPad As New frmNumPad("", False, False)
            KeyPad.textBox = sender
            Try
                KeyPad.ShowDialog()
            Finally
                KeyPad.Dispose()
            End Try
        End If
    End Sub
#End Region

    ''' <summary>
    ''' An Integer compared with Nothing is compared with 0, so the Delete button appears only for a
    ''' nonzero itemID.
    ''' </summary>
    Public Sub New(ByVal itemID As Integer, ByVal slot As Integer, ByVal catID As Integer)
        InitializeComponent()
        frmLogin.setFormBackground(Me, False)
        frmLogin.applyTheme(Me.Controls)

        mSlot = slot
        mCatID = catID
        mItemID = itemID

        If itemID <> Nothing Then
            btnDelete.Visible = True
        End If
    End Sub

    Private Sub PopulateUnits()
        cmbInvUnit.Items.Clear()

        Dim UnitList As String

        ' Indexes 0, 1 and 2 of the unit type combo map to the liquid volume, dry volume and
        ' quantity unit tables.
        Select Case cmbInvUnitType.SelectedIndex
            Case 0
                UnitList = "inventory_units_vol_liquid"
            Case 1
                UnitList = "inventory_units_vol_dry"
            Case 2
                UnitList = "inventory_units_qty"
        End Select

        ' Stays 0 when there is no inventory item, so no row is preselected unless a unit has ID
        ' 0.
        Dim unit_id As Integer
        If inventory_item <> Nothing Then
            SQL = "SELECT unit_id FROM inventory_items WHERE item_id = '" & inventory_item & "'"
            unit_id = Query.SelectInteger(SQL, 0)
        End If

        SQL = "SELECT unit_id, name FROM " & UnitList

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            Do While myReader.Read()
                Dim unit As New Category(myReader.GetValue(0), myReader.GetString(1))
                cmbInvUnit.Items.Add(unit)

                ' Selecting the index just added marks the matching row. For rows with IDs 4, 7
                ' and 9 and a unit_id of 7, index 1 is selected.
                If unit_id = myReader.GetValue(0) Then
                    cmbInvUnit.SelectedIndex = cmbInvUnit.Items.Count() - 1
                End If
            Loop

            myReader.Close()
            myConn.Close()
            myConn.Dispose()


        Catch myerror As SqlException

            Dim msg As New frmDialog("An error has occured with the database connection." & vbCrLf & "Error: " & myerror.Message)
            msg.Show()
            myConn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Populate Timeset Combo
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateTimesets()
        cmbTimeset.Items.Clear()

        ' Added and selected first so the combo shows none when no timeset is linked. Its ID 0
        ' does not come from the database.
        Dim NoTimeset As New Category(0, "-- NONE --")
        cmbTimeset.Items.Add(NoTimeset)
        cmbTimeset.SelectedIndex = 0

        SQL = "SELECT timeset_id, timeset_name FROM menu_timesets ORDER BY timeset_name"

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            Do While myReader.Read()
                Dim newTimeset As New Category(myReader.GetValue(0), myReader.GetString(1))
                cmbTimeset.Items.Add(newTimeset)

                If mCatID <> Nothing Then
                    ' Runs one extra query per timeset row. When several timesets are linked, the
                    ' last one read in name order stays selected.
                    SQL = "SELECT timeset_id FROM menu_menu2timeset WHERE timeset_id = '" & myReader.GetValue(0) & "' AND menu_id = '" & mItemID & "'"
                    If Query.SelectInteger(SQL, 0) <> Nothing Then
                        cmbTimeset.SelectedIndex = cmbTimeset.Items.Count() - 1
                    End If

                End If
            Loop

            myReader.Close()
            myConn.Close()
            myConn.Dispose()


        Catch myerror As SqlException

            ' Only SqlException is caught. The dialog is shown modelessly, and the method returns
            ' with whatever items were added before the error.
            Dim msg As New frmDialog("An error has occured with the database connection." & vbCrLf & "Error: " & myerror.Message)
            msg.Show()
            myConn.Dispose()
        End Try
    End Sub

End Class
