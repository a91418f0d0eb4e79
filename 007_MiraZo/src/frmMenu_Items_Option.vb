' Edits one stand-alone menu option, stored as a menu_menus row (sub_items 'O') whose option_id
' points to a menu_options row. That row holds the name, the price, twelve modifier prices with
' Y/N flags, ten Y/N allow flags and a print priority. The constructor loads an existing option
' into the controls when given a nonzero menu_id, and the Load handler labels the twelve modifier
' check boxes from menu_modifiers. Button1 writes the controls back, inserting both rows for a new
' option or updating both for an existing one. btnDelete lists the recommended sets and specials
' that are affected, asks for confirmation and marks the rows inactive; saving and deleting close
' with OK, Button2 with Cancel.
Imports MELRATRA
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports System.Collections.Generic
Imports MELRATRA.Security
Public Class frmMenu_Items_Option
    ''' <summary>
    ''' One connection string feeds both the Query helper and the raw SqlConnection used by
    ''' btnDelete, so every statement in the form goes to the same database.
    ''' </summary>
    Dim myConnString As String = returnConnStr("")
    ''' <summary>
    ''' btnDelete replaces this connection with a fresh one before each of its lookups, so this
    ''' initial instance is not the one those lookups open.
    ''' </summary>
    Dim myConn As New SqlConnection(myConnString)
    Dim myCommand As SqlCommand
    Dim myReader As SqlDataReader

    ''' <summary>
    ''' Shared text of the statement most recently built; every handler reuses it, and the delete
    ''' handler passes it to AppEventLog when a lookup throws.
    ''' </summary>
    Dim SQL As String

    ''' <summary>
    ''' The menu_id of the menu_menus row being edited; 0 means a new option, and Button1 overwrites
    ''' it with the new id after inserting.
    ''' </summary>
    Dim mItemID As Integer
    ''' <summary>
    ''' Slot and category are written only by the insert in Button1; updates leave the existing
    ''' row's slot and cat_id as they are.
    ''' </summary>
    Dim mSlot As Integer
    Dim mCatID As Integer


    ''' <summary>
    ''' The second argument of each Select call on this helper matches the column's position in the
    ''' SELECT list, starting at 0.
    ''' </summary>
    Dim Query As New MELRATRA.Query(myConnString)
    Dim reportList As New List(Of Category)
    Dim taxList As New List(Of Category)
    Dim mItemRef As Integer
    ''' <summary>
    ''' itemID picks between editing (nonzero) and creating (0); slot and catID are kept for the
    ''' insert path.
    ''' </summary>
    Public Sub New(ByVal itemID As Integer, ByVal slot As Integer, ByVal catID As Integer)
        InitializeComponent()

        frmLogin.setFormBackground(Me, False)
        frmLogin.applyTheme(Me.Controls)

        mSlot = slot
        mCatID = catID
        mItemID = itemID

        ' Only an existing option can be deleted, so the delete button is shown only on this
        ' branch.
        If itemID <> 0 Then
            btnDelete.Visible = True
            Dim optionID As Integer

            'get option set
            SQL = "SELECT option_id FROM menu_menus WHERE menu_id = " & mItemID
            ' The menu_menus row does not hold the option data itself; its option_id leads to the
            ' menu_options row read below.
            optionID = Query.SelectInteger(SQL, 0)

            ' Column order fixes the indexes used below: 0 is the name, 1 the price, 2–13 are
            ' mod1–mod12 and 14–25 are hasMod1–hasMod12. For example, txtMod5 reads index 6
            ' because mod5 comes after the name, the price and four other mods; pos_image at 26 is
            ' not read here.
            SQL = "SELECT option_name, option_price, mod1, mod2, mod3, mod4, mod5, mod6, mod7, mod8, mod9, mod10, mod11, mod12, hasMod1, hasMod2, hasMod3, hasMod4, hasMod5, hasMod6, hasMod7, hasMod8, hasMod9, hasMod10, hasMod11, hasMod12, pos_image FROM menu_options WHERE option_id = '" & optionID & "'"

            txtOptionName.Text = Query.SelectString(SQL, 0)
            txtPrice.Text = Query.SelectDecimal(SQL, 1)
            txtMod1.Text = Query.SelectDecimal(SQL, 2)
            txtMod2.Text = Query.SelectDecimal(SQL, 3)
            txtMod3.Text = Query.SelectDecimal(SQL, 4)
            txtMod4.Text = Query.SelectDecimal(SQL, 5)
            txtMod5.Text = Query.SelectDecimal(SQL, 6)
            txtMod6.Text = Query.SelectDecimal(SQL, 7)
            txtMod7.Text = Query.SelectDecimal(SQL, 8)
            txtMod8.Text = Query.SelectDecimal(SQL, 9)
            txtMod9.Text = Query.SelectDecimal(SQL, 10)
            txtMod10.Text = Query.SelectDecimal(SQL, 11)
            txtMod11.Text = Query.SelectDecimal(SQL, 12)
            txtMod12.Text = Query.SelectDecimal(SQL, 13)

            ' A box is checked only when the stored flag is exactly "Y"; any other value,
            ' including an empty one, leaves it unchecked.
            If Query.SelectString(SQL, 14) = "Y" Then
                chkMod1.CheckState = CheckState.Checked
            Else
                chkMod1.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 15) = "Y" Then
                chkMod2.CheckState = CheckState.Checked
            Else
                chkMod2.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 16) = "Y" Then
                chkMod3.CheckState = CheckState.Checked
            Else
                chkMod3.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 17) = "Y" Then
                chkMod4.CheckState = CheckState.Checked
            Else
                chkMod4.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 18) = "Y" Then
                chkMod5.CheckState = CheckState.Checked
            Else
                chkMod5.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 19) = "Y" Then
                chkMod6.CheckState = CheckState.Checked
            Else
                chkMod6.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 20) = "Y" Then
                chkMod7.CheckState = CheckState.Checked
            Else
                chkMod7.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 21) = "Y" Then
                chkMod8.CheckState = CheckState.Checked
            Else
                chkMod8.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 22) = "Y" Then
                chkMod9.CheckState = CheckState.Checked
            Else
                chkMod9.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 23) = "Y" Then
                chkMod10.CheckState = CheckState.Checked
            Else
                chkMod10.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 24) = "Y" Then
                chkMod11.CheckState = CheckState.Checked
            Else
                chkMod11.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 25) = "Y" Then
                chkMod12.CheckState = CheckState.Checked
            Else
                chkMod12.CheckState = CheckState.Unchecked
            End If

            ' Second query for the ten allow flags (indexes 0–9) and print_priority (index 10),
            ' which map to chkMultipe1–chkMultipe10 and txtPrintPriority.
            SQL = "SELECT allow1, allow2, allow3, allow4, allow5, allow6, allow7, allow8, allow9, allow10, print_priority FROM menu_options WHERE option_id = '" & optionID & "'"
            If Query.SelectString(SQL, 0) = "Y" Then
                chkMultipe1.CheckState = CheckState.Checked
            Else
                chkMultipe1.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 1) = "Y" Then
                chkMultipe2.CheckState = CheckState.Checked
            Else
                chkMultipe2.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 2) = "Y" Then
                chkMultipe3.CheckState = CheckState.Checked
            Else
                chkMultipe3.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 3) = "Y" Then
                chkMultipe4.CheckState = CheckState.Checked
            Else
                chkMultipe4.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 4) = "Y" Then
                chkMultipe5.CheckState = CheckState.Checked
            Else
                chkMultipe5.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 5) = "Y" Then
                chkMultipe6.CheckState = CheckState.Checked
            Else
                chkMultipe6.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 6) = "Y" Then
                chkMultipe7.CheckState = CheckState.Checked
            Else
                chkMultipe7.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 7) = "Y" Then
                chkMultipe8.CheckState = CheckState.Checked
            Else
                chkMultipe8.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 8) = "Y" Then
                chkMultipe9.CheckState = CheckState.Checked
            Else
                chkMultipe9.CheckState = CheckState.Unchecked
            End If
            If Query.SelectString(SQL, 9) = "Y" Then
                chkMultipe10.CheckState = CheckState.Checked
            Else
                chkMultipe10.CheckState = CheckState.Unchecked
            End If
            ' The Integer is converted to text by Visual Basic's implicit conversion when assigned
            ' to Text.
            txtPrintPriority.Text = Query.SelectInteger(SQL, 10)
        Else
            ' A new option starts with only the first allow box forced on; the other boxes keep
            ' their designer state.
            chkMultipe1.CheckState = CheckState.Checked
        End If

    End Sub
    ''' <summary>
    ''' Labels each modifier check box N with the modifier_name whose modifier_id is N, so the box
    ''' order follows the modifier ids.
    ''' </summary>
    Private Sub frmMenu_Items_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'fill the check boxes with the names of the modifiers
        Dim ii As Integer = 1
        ' The body runs before the test, so ii takes the values 1 through 12, one query per box.
        Do
            SQL = "SELECT modifier_name FROM menu_modifiers WHERE modifier_id = '" & ii & "'"
            Select Case ii
                Case 1
                    ' Modifiers 1–5 get a trailing "*" on their label, while 6–12 show the bare
                    ' name.
                    chkMod1.Text = Query.SelectString(SQL, 0) & "*"
                Case 2
                    chkMod2.Text = Query.SelectString(SQL, 0) & "*"
                Case 3
                    chkMod3.Text = Query.SelectString(SQL, 0) & "*"
                Case 4
                    chkMod4.Text = Query.SelectString(SQL, 0) & "*"
                Case 5
                    chkMod5.Text = Query.SelectString(SQL, 0) & "*"
                Case 6
                    chkMod6.Text = Query.SelectString(SQL, 0)
                Case 7
                    chkMod7.Text = Query.SelectString(SQL, 0)
                Case 8
                    chkMod8.Text = Query.SelectString(SQL, 0)
                Case 9
                    chkMod9.Text = Query.SelectString(SQL, 0)
                Case 10
                    chkMod10.Text = Query.SelectString(SQL, 0)
                Case 11
                    chkMod11.Text = Query.SelectString(SQL, 0)
                Case 12
                    chkMod12.Text = Query.SelectString(SQL, 0)
            End Select

            ii = ii + 1
        Loop While ii <= 12
    End Sub
    ''' <summary>
    ''' Builds a warning listing what references this option, confirms it, then deactivates the
    ''' option rather than deleting rows.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click

        ' This default text is compared at 247 to tell whether the first lookup found anything.
        Dim mTitle As String = "Are you sure you want to delete this stand alone option?"

        'check recommended sets first
        SQL = "SELECT set_name FROM menu_recommended_set WHERE item_id IN (SELECT item_id FROM menu_items WHERE menu_id = " & mItemID & ")"
        Try
            myConn = New SqlConnection(returnConnStr(""))
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            ' The header replaces the default only when rows exist, and each name is appended with
            ' ", ". Two sets A and B give "...Specials - A, B, ".
            If myReader.HasRows Then
                mTitle = "Deleting this item will affect the following Recommended Sets and Specials - "
            End If
            Do While myReader.Read = True
                mTitle = mTitle & myReader.GetString(0) & ", "
            Loop
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()

        Catch ex As Exception
            AppEventLog(ex, SQL)
            myConn.Dispose()
        End Try

        ' Walks specials items, then their groups, then the menu_menus rows that own those groups,
        ' to collect the names of specials using this option's items.
        SQL = "SELECT menu_name FROM menu_menus WHERE menu_id IN (SELECT menu_id FROM menu_specials_groups WHERE group_id IN (SELECT group_id FROM menu_specials_items WHERE item_id IN (SELECT item_id FROM menu_items WHERE menu_id = " & mItemID & ")))"
        Try
            myConn = New SqlConnection(returnConnStr(""))
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            ' If the first lookup already set a header, special names are appended to the same
            ' list. Otherwise a specials-only header replaces the default first.
            If myReader.HasRows And mTitle = "Are you sure you want to delete this stand alone option?" Then
                mTitle = "Deleting this item will affect the following Specials - "
            End If
            Do While myReader.Read = True
                mTitle = mTitle & myReader.GetString(0) & ", "
            Loop
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()

        Catch ex As Exception
            AppEventLog(ex, SQL)
            myConn.Dispose()
        End Try

        Dim confirm As New frmConfirm(mTitle, False, "", "")
        Try
            If confirm.ShowDialog = DialogResult.Yes Then
                ' Deactivation sets active to 'N' on the menu_menus row and its menu_items rows;
                ' the menu_options row is left untouched.
                SQL = "UPDATE menu_menus SET active = 'N' WHERE menu_id = " & mItemID
                Query.NonQuery(SQL)

                SQL = "UPDATE menu_items SET active = 'N' WHERE menu_id = " & mItemID
                Query.NonQuery(SQL)

                ' OK tells the caller the option changed and its menu should be refreshed the same
                ' way as after a save.
                DialogResult = DialogResult.OK
                Close()
            End If
        Finally
            ' The confirmation form is disposed whichever button closed it, including when the
            ' updates above throw.
            confirm.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Closes without writing anything; the caller sees Cancel.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
    ''' <summary>
    ''' Saves the controls, choosing insert or update by whether mItemID is still 0.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ' An empty price is stored as "0.00" rather than as an empty string.
        If txtPrice.Text = "" Then txtPrice.Text = "0.00"

        ' Each flag starts as "N" and becomes "Y" only for a box in the Checked state, matching
        ' the "Y" test used when loading.
        Dim haveMod1 As String = "N"
        Dim haveMod2 As String = "N"
        Dim haveMod3 As String = "N"
        Dim haveMod4 As String = "N"
        Dim haveMod5 As String = "N"
        Dim haveMod6 As String = "N"
        Dim haveMod7 As String = "N"
        Dim haveMod8 As String = "N"
        Dim haveMod9 As String = "N"
        Dim haveMod10 As String = "N"
        Dim haveMod11 As String = "N"
        Dim haveMod12 As String = "N"

        If chkMod1.CheckState = CheckState.Checked Then haveMod1 = "Y"
        If chkMod2.CheckState = CheckState.Checked Then haveMod2 = "Y"
        If chkMod3.CheckState = CheckState.Checked Then haveMod3 = "Y"
        If chkMod4.CheckState = CheckState.Checked Then haveMod4 = "Y"
        If chkMod5.CheckState = CheckState.Checked Then haveMod5 = "Y"
        If chkMod6.CheckState = CheckState.Checked Then haveMod6 = "Y"
        If chkMod7.CheckState = CheckState.Checked Then haveMod7 = "Y"
        If chkMod8.CheckState = CheckState.Checked Then haveMod8 = "Y"
        If chkMod9.CheckState = CheckState.Checked Then haveMod9 = "Y"
        If chkMod10.CheckState = CheckState.Checked Then haveMod10 = "Y"
        If chkMod11.CheckState = CheckState.Checked Then haveMod11 = "Y"
        If chkMod12.CheckState = CheckState.Checked Then haveMod12 = "Y"

        Dim allow1 As String = "N"
        Dim allow2 As String = "N"
        Dim allow3 As String = "N"
        Dim allow4 As String = "N"
        Dim allow5 As String = "N"
        Dim allow6 As String = "N"
        Dim allow7 As String = "N"
        Dim allow8 As String = "N"
        Dim allow9 As String = "N"
        Dim allow10 As String = "N"

        If chkMultipe1.CheckState = CheckState.Checked Then allow1 = "Y"
        If chkMultipe2.CheckState = CheckState.Checked Then allow2 = "Y"
        If chkMultipe3.CheckState = CheckState.Checked Then allow3 = "Y"
        If chkMultipe4.CheckState = CheckState.Checked Then allow4 = "Y"
        If chkMultipe5.CheckState = CheckState.Checked Then allow5 = "Y"
        If chkMultipe6.CheckState = CheckState.Checked Then allow6 = "Y"
        If chkMultipe7.CheckState = CheckState.Checked Then allow7 = "Y"
        If chkMultipe8.CheckState = CheckState.Checked Then allow8 = "Y"
        If chkMultipe9.CheckState = CheckState.Checked Then allow9 = "Y"
        If chkMultipe10.CheckState = CheckState.Checked Then allow10 = "Y"

        ' Empty modifier prices become "0" through implicit conversion, so none of the twelve mod
        ' values written below is an empty string.
        If txtMod1.Text = "" Then txtMod1.Text = 0
        If txtMod2.Text = "" Then txtMod2.Text = 0
        If txtMod3.Text = "" Then txtMod3.Text = 0
        If txtMod4.Text = "" Then txtMod4.Text = 0
        If txtMod5.Text = "" Then txtMod5.Text = 0
        If txtMod6.Text = "" Then txtMod6.Text = 0
        If txtMod7.Text = "" Then txtMod7.Text = 0
        If txtMod8.Text = "" Then txtMod8.Text = 0
        If txtMod9.Text = "" Then txtMod9.Text = 0
        If txtMod10.Text = "" Then txtMod10.Text = 0
        If txtMod11.Text = "" Then txtMod11.Text = 0
        If txtMod12.Text = "" Then txtMod12.Text = 0

        If mItemID = 0 Then
            ' New options are inserted under the category and slot given to the constructor, with
            ' sub_items 'O' to mark a stand-alone option.
            SQL = "INSERT INTO menu_menus (menu_name, cat_id, slot, sub_items) VALUES ('" & Query.EscapeString(txtOptionName.Text) & "','" & mCatID & "','" & mSlot & "','O')"
            Query.NonQuery(SQL)

            ' The new row's id is read back as the highest menu_id, so this relies on the insert
            ' above being the latest row in menu_menus.
            SQL = "SELECT MAX(menu_id) FROM menu_menus"
            mItemID = Query.SelectInteger(SQL, 0)

            ' The value list must stay in the same order as the column list: optionset_id 0, name,
            ' price, type 'O', mod1–mod12, hasMod1–hasMod12, allow1–allow10, print_priority.
            SQL = "INSERT INTO menu_options (optionset_id, option_name, option_price, option_type, mod1, mod2, mod3, mod4, mod5, mod6, mod7, mod8, mod9, mod10, mod11, mod12, hasMod1, hasMod2, hasMod3, hasMod4, hasMod5, hasMod6, hasMod7, hasMod8, hasMod9, hasMod10, hasMod11, hasMod12, allow1, allow2, allow3, allow4, allow5, allow6, allow7, allow8, allow9, allow10, print_priority) " & _
         "VALUES (0,'" & Query.EscapeString(txtOptionName.Text) & "','" & Query.EscapeString(txtPrice.Text) & "','O','" & Query.EscapeString(txtMod1.Text) & "','" & Query.EscapeString(txtMod2.Text) & "','" & Query.EscapeString(txtMod3.Text) & "','" & Query.EscapeString(txtMod4.Text) & "','" & Query.EscapeString(txtMod5.Text) & "','" & Query.EscapeString(txtMod6.Text) & "','" & Query.EscapeString(txtMod7.Text) & "','" & Query.EscapeString(txtMod8.Text) & "','" & Query.EscapeString(txtMod9.Text) & "','" & Query.EscapeString(txtMod10.Text) & "','" & Query.EscapeString(txtMod11.Text) & "','" & Query.EscapeString(txtMod12.Text) & "','" & haveMod1 & "','" & haveMod2 & "','" & haveMod3 & "','" & haveMod4 & "','" & haveMod5 & "','" & haveMod6 & "','" & haveMod7 & "','" & haveMod8 & "','" & haveMod9 & "','" & haveMod10 & "','" & haveMod11 & "','" & haveMod12 & "','" & allow1 & "','" & allow2 & "','" & allow3 & "','" & allow4 & "','" & allow5 & "','" & allow6 & "','" & allow7 & "','" & allow8 & "','" & allow9 & "','" & allow10 & "','" & Query.EscapeString(txtPrintPriority.Text) & "')"
            Query.NonQuery(SQL)

            Dim nOptionID As Integer
            SQL = "SELECT MAX(option_id) FROM menu_options"
            ' As with menu_id, the new option's id is taken as the highest option_id.
            nOptionID = Query.SelectInteger(SQL, 0)

            ' Links the two new rows; without this the menu_menus row would not lead to its option
            ' data, and the constructor could not reload it.
            SQL = "UPDATE menu_menus SET option_id = " & nOptionID & " WHERE menu_id = " & mItemID
            Query.NonQuery(SQL)

            DialogResult = DialogResult.OK
            Close()
        Else
            ' The name is kept in both tables, so the update writes it to menu_menus here and to
            ' menu_options below.
            SQL = "UPDATE menu_menus SET menu_name = '" & Query.EscapeString(txtOptionName.Text) & "' WHERE menu_id = " & mItemID
            Query.NonQuery(SQL)

            Dim optionID As Integer
            SQL = "SELECT option_id FROM menu_menus WHERE menu_id = " & mItemID
            ' The option row is found again through menu_menus rather than held from the
            ' constructor, so the update always targets the currently linked row.
            optionID = Query.SelectInteger(SQL, 0)

            ' Rewrites every editable column and forces option_type back to 'O'; the WHERE clause
            ' uses the option_id looked up just above.
            SQL = "UPDATE menu_options SET option_name = '" & Query.EscapeString(txtOptionName.Text) & "', option_price = '" & Query.EscapeString(txtPrice.Text) & "', mod1 = '" & Query.EscapeString(txtMod1.Text) & "', mod2 = '" & Query.EscapeString(txtMod2.Text) & "', mod3 = '" & Query.EscapeString(txtMod3.Text) & "', mod4 = '" & Query.EscapeString(txtMod4.Text) & "', mod5 = '" & Query.EscapeString(txtMod5.Text) & "', mod6 = '" & Query.EscapeString(txtMod6.Text) & "', mod7 = '" & Query.EscapeString(txtMod7.Text) & "', mod8 = '" & Query.EscapeString(txtMod8.Text) & "', mod9 = '" & Query.EscapeString(txtMod9.Text) & "', mod10 = '" & Query.EscapeString(txtMod10.Text) & "', mod11 = '" & Query.EscapeString(txtMod11.Text) & "', mod12 = '" & Query.EscapeString(txtMod12.Text) & "', hasMod1 = '" & haveMod1 & "', hasMod2 = '" & haveMod2 & "', hasMod3 = '" & haveMod3 & "', hasMod4 = '" & haveMod4 & "', hasMod5 = '" & haveMod5 & "', hasMod6 = '" & haveMod6 & "', hasMod7 = '" & haveMod7 & "', hasMod8 = '" & haveMod8 & "', hasMod9 = '" & haveMod9 & "', hasMod10 = '" & haveMod10 & "', hasMod11 = '" & haveMod11 & "', hasMod12 = '" & haveMod12 & "', option_type = 'O', allow1 = '" & allow1 & "', allow2 = '" & allow2 & "', allow3 = '" & allow3 & "', allow4 = '" & allow4 & "', allow5 = '" & allow5 & "', allow6 = '" & allow6 & "', allow7 = '" & allow7 & "', allow8 = '" & allow8 & "', allow9 = '" & allow9 & "', allow10 = '" & allow10 & "', print_priority = '" & Query.EscapeString(txtPrintPriority.Text) & "' WHERE option_id = '" & optionID & "'"
            Query.NonQuery(SQL)

            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub
End Class
