Imports System
Imports System.Data.OleDb
Imports System.Data
Imports System.Drawing.Printing
Imports System.Media
Imports System.Net.Mail
Imports Microsoft.VisualBasic
Imports System.Math
Imports CASSCALELib

Partial Public Class frmMain
  Inherits System.Windows.Forms.Form

#Region "Modifier Events"

  ''' <summary>
  ''' Handles a tap on an option button. The button's Tag holds the option_id, and its
  ''' BackgroundImage.Tag holds the option group number (1 to 10) that picks the next group. The
  ''' path depends on menu_options and menu_optionsets. Type "W" options are picked through a
  ''' quantity dialog, checked against the set's quantity. Sets with multiples = "Y" raise this
  ''' option's count on each tap. Any other set takes a single choice. Each path writes
  ''' pending_options under the current uniqueID and redraws dgvCart. Once the set is done, it moves
  ''' to the next group or closes the item.
  ''' </summary>
  Private Sub ClickType(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' sender is an Object, so members are bound late. A Nothing tag converts to 0, which matches
    ' no group below and so never moves the screen on.
    Dim mOptionType As Integer = sender.BackgroundImage.Tag
    ' Set before any branch, so the mark sits in the top-left corner even when the handler exits
    ' early.
    sender.ImageAlign = ContentAlignment.TopLeft

    ' "W" options are toggled and carry a chosen quantity. Every other option_type goes through
    ' the multiples or single-choice path below.
    SQL = "SELECT option_type FROM menu_options WHERE option_id = '" & sender.Tag & "'"
    ' Only the exact text "W" takes this branch. Under the default binary compare, a lower-case
    ' "w" or any other option_type value falls through to the multiples or single-choice logic in
    ' the outer Else.
    If Query.SelectString(SQL, 0) = "W" Then
      ' The lookup is keyed on both the option and the current item, so the same option chosen on
      ' another item of the order does not count as present. The test below treats any non-zero
      ' optionID coming back as a match.
      SQL = "SELECT optionID FROM pending_options WHERE optionID = '" & sender.Tag & "' AND unique_id = '" & uniqueID & "'"
      ' A row already present for this option and item means the tap removes it. This path changes
      ' no other option in the set.
      If Query.SelectInteger(SQL, 0) <> 0 Then
        ' One statement removes every row of this option under the current uniqueID, whatever
        ' quantity was chosen earlier. This branch calls neither ShowItems nor CheckEnableSets and
        ' never moves to another group. After the delete it goes straight on to the modifier reset
        ' at the end.
        SQL = "DELETE FROM pending_options WHERE unique_id = '" & uniqueID & "' AND optionID = '" & sender.Tag & "'"
        Query.NonQuery(SQL)
        ' The old picture is detached before it is disposed, so the button never holds a disposed
        ' image. Images loaded with Image.FromFile keep their file open until disposed, so
        ' dropping the reference alone would leave the icon file in use.
        Dim oldImage As Image = sender.Image
        sender.Image = Nothing
        If oldImage IsNot Nothing Then oldImage.Dispose()
      Else
        ' A local Integer starts at 0, and the += accumulation in the multiset loop depends on
        ' that. The plain-sum branch overwrites the value instead of adding to it.
        Dim qtyOption As Integer
        ' multiset = "Y" means each option's units are weighted by its multiset value when counted
        ' against the set quantity.
        SQL = "SELECT multiset FROM menu_optionsets WHERE optionset_id IN (SELECT optionset_id FROM menu_options WHERE option_id = " & sender.Tag & ")"
        ' The tag is joined into this query without quotes, so the statement only parses when the
        ' Tag text is a plain number. Any multiset value other than exactly "Y" uses the
        ' unweighted SUM in the Else branch.
        If Query.SelectString(SQL, 0) = "Y" Then
          ' Reads every pending option of this item that belongs to the same option set as the
          ' tapped option, not only the tapped option itself.
          SQL = "SELECT qty_mod, optionID FROM pending_options WHERE unique_id = '" & uniqueID & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id IN (SELECT optionset_id FROM menu_options WHERE option_id = '" & sender.Tag & "'))"
          ' The weighted count opens its own SqlClient connection from myConnString and keeps it
          ' in the form-level myConn, myCommand and myReader, which other code of the form can
          ' also reach. The whole count must finish before qtyOption is compared with the set
          ' quantity.
          Try
            myConn = New SqlClient.SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlClient.SqlCommand(SQL, myConn)
            ' Each row gives qty_mod in column 0 and optionID in column 1. The loop relies on that
            ' column order from the SELECT above.
            myReader = myCommand.ExecuteReader
            ' There is one pass per pending row of the set, so an option stored as two rows
            ' contributes twice. If no option of the set is pending yet, the body never runs and
            ' qtyOption stays 0.
            Do While myReader.Read
              ' This lookup runs while the reader above is still open on myConn. Column 1 of the
              ' outer row is the optionID whose multiset value is read.
              SQL = "SELECT value FROM menu_multisets WHERE multiset_id IN (SELECT multiset_id FROM menu_options WHERE option_id = " & myReader.GetValue(1) & ")"
              ' Each pending option counts qty_mod times the value of its own multiset. For
              ' example: one option with qty_mod 2 and value 2, plus one with qty_mod 1 and value
              ' 1, gives 2*2 + 1*1 = 5 used. With a set quantity of 6, that leaves 1.
              qtyOption += myReader.GetValue(0) * Query.SelectInteger(SQL, 0)
            Loop
            ' The reader is closed before the command and the connection are released. Read has
            ' returned False by this point, so every pending row of the set has been counted.
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
          Catch ex As Exception
            ' SQL holds whichever statement was built last, so the logged text may be a per-row
            ' multiset lookup rather than the outer query. qtyOption keeps the partial sum reached
            ' before the failure, and the quantity check below still runs with it.
            AppEventLog(ex, SQL)
            ' Disposing the connection also closes it, so a failure part-way through the loop does
            ' not leave this connection open.
            myConn.Dispose()
          End Try
        Else
          ' Without multisets, each pending row counts only its qty_mod toward the set quantity.
          SQL = "SELECT SUM(qty_mod) FROM pending_options WHERE unique_id = '" & uniqueID & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id IN (SELECT optionset_id FROM menu_options WHERE option_id = '" & sender.Tag & "'))"
          ' For example, two pending rows of the set with qty_mod 1 and 2 give qtyOption 3. The
          ' unique_id filter leaves out rows of other items, and the optionset subquery leaves out
          ' rows of other sets.
          qtyOption = Query.SelectInteger(SQL, 0)
        End If

        ' The set quantity is the limit on the summed units of all the set's options for this
        ' item.
        SQL = "SELECT quantity FROM menu_optionsets WHERE optionset_id IN (SELECT optionset_id FROM menu_options WHERE option_id = '" & sender.Tag & "')"
        ' The limit is read through the tapped option's own set, so every option in that set
        ' shares this one figure for the current item.
        Dim qtyOptionset As Integer = Query.SelectInteger(SQL, 0)

        ' Remaining = set quantity minus used. For example: quantity 3 with 3 used gives 0, so the
        ' tap is refused before any dialog opens. Nothing is added until the user removes or
        ' changes an option in the set.
        If qtyOptionset - qtyOption <= 0 Then
          ' The test is <= 0, so a remainder below zero is refused the same way as one of exactly
          ' zero. For example, quantity 2 with 3 units already counted gives -1, and this dialog
          ' appears.
          Dim dialog As New frmDialog("All quantity of this type set have been used.  You must remove or change an option to add more.")
          Try : dialog.ShowDialog() : Finally : dialog.Dispose() : End Try
          Exit Sub
        Else
          ' The remaining count is passed in as the most the user may choose for this option.
          Dim inputQty As New frmQtySet(qtyOptionset - qtyOption, sender.Tag)
          ' The dialog gets a reference to this form before it is shown. Anything it does through
          ' that reference happens while ShowDialog blocks this handler, so it finishes before the
          ' price lookup below.
          inputQty.formMain = Me
          ' Exit Sub inside Try still runs the Finally block, so the dialog is disposed on cancel
          ' as well.
          Try : If inputQty.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
          Finally : inputQty.Dispose() : End Try

          ' mValue puts two columns in the SELECT: the price column, then the availability flag
          ' for the active modifier. With no modifier, the second column is a SQL NULL rather than
          ' a hasMod flag. A modifier_id outside 1 to 12 also keeps option_price.
          Dim mValue As String = "option_price, null"
          ' An empty modifierType means no modifier button is active, so the base option_price and
          ' the NULL placeholder column stay in mValue.
          If modifierType <> "" Then
            ' The abbreviation held in modifierType is turned into a modifier_id. Only ids 1 to 12
            ' pick a modN/hasModN column pair in the Select Case below.
            SQL = "SELECT modifier_id FROM menu_modifiers WHERE modifier_abb = '" & modifierType & "'"
            ' For example, an abbreviation whose modifier_id is 3 sets mValue to "mod3, hasMod3".
            ' The query below then reads the mod3 price and the hasMod3 flag for this option.
            Select Case Query.SelectInteger(SQL, 0)
              Case 1 : mValue = "mod1, hasMod1"
              Case 2 : mValue = "mod2, hasMod2"
              Case 3 : mValue = "mod3, hasMod3"
              Case 4 : mValue = "mod4, hasMod4"
              Case 5 : mValue = "mod5, hasMod5"
              Case 6 : mValue = "mod6, hasMod6"
              Case 7 : mValue = "mod7, hasMod7"
              Case 8 : mValue = "mod8, hasMod8"
              Case 9 : mValue = "mod9, hasMod9"
              Case 10 : mValue = "mod10, hasMod10"
              Case 11 : mValue = "mod11, hasMod11"
              Case 12 : mValue = "mod12, hasMod12"
            End Select
          End If

          ' Index 0 is the price for the active modifier and index 1 is its hasMod flag.
          ' option_type comes third and is not read here.
          SQL = "SELECT " & mValue & ", option_type FROM menu_options WHERE option_id = '" & sender.Tag & "'"
          ' The price is read as a Decimal from column 0, which is option_price with no modifier
          ' or the chosen modN column otherwise. By this point the user has already accepted a
          ' quantity in frmQtySet.
          Dim cost As Decimal = Query.SelectDecimal(SQL, 0)
          ' "N" means the option cannot take the active modifier. The modifier is dropped and its
          ' buttons go back to gray, so the next tap prices the option plainly.
          If Query.SelectString(SQL, 1) = "N" Then
            ' Reaching this refusal throws away the quantity just chosen in frmQtySet. Nothing is
            ' written to pending_options, and the cart is not redrawn.
            Dim modifierDialog As New frmDialog("This option can not be used with this modifier.")
            Try : modifierDialog.ShowDialog() : Finally : modifierDialog.Dispose() : End Try
            ' modifierPizza is cleared only on a refused modifier. The normal end-of-tap reset
            ' clears modifierType alone.
            modifierPizza = ""
            modifierType = ""
            ' Each modifier button gets the gray tag before applyButtonTheme restyles it, so the
            ' tag has to be set first for the button to look inactive.
            For Each btn As Button In btnModList
              btn.Tag = "btnColorGray"
              frmLogin.applyButtonTheme(btn)
            Next
            Exit Sub
          End If

          ' The check mark is loaded fresh from the theme folder on each add. Image.FromFile
          ' throws when the icon file is missing, and that happens before the cart write below.
          sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOptionCheck.png")

          ' "W" options are added with an empty value where the other paths pass modifierPizza.
          Cart.AddOptions(orderID, sender.Tag, cost, uniqueID, modifierType, "", My.Settings.terminal, typeQty)

          ' The cart grid is redrawn from the stored rows for orderID, so it shows the option just
          ' added before the set is counted again.
          ShowItems(dgvCart, orderID, False, False)

          ' The recount uses +=, so it must start from zero. The sum now includes the units just
          ' added.
          qtyOption = 0

          ' Repeats the used-quantity count from before the add, with the same two rules, so that
          ' the check below sees the set after this tap.
          SQL = "SELECT multiset FROM menu_optionsets WHERE optionset_id IN (SELECT optionset_id FROM menu_options WHERE option_id = " & sender.Tag & ")"
          ' This is the same multiset test as before the add. It is read again rather than reused,
          ' so the recount follows whatever the set row holds now.
          If Query.SelectString(SQL, 0) = "Y" Then
            ' This is the same set-wide selection as the first count, but it now includes the rows
            ' Cart.AddOptions wrote for this tap.
            SQL = "SELECT qty_mod, optionID FROM pending_options WHERE unique_id = '" & uniqueID & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id IN (SELECT optionset_id FROM menu_options WHERE option_id = '" & sender.Tag & "'))"
            Try
              ' A second connection is opened for the recount. The first one was closed and
              ' disposed after the earlier count, so the two never overlap.
              myConn = New SqlClient.SqlConnection(myConnString)
              myConn.Open()
              myCommand = New SqlClient.SqlCommand(SQL, myConn)
              myReader = myCommand.ExecuteReader
              ' For example: before the tap the set held 4 units of a quantity of 6, and the user
              ' chose 2 with a multiset value of 1. The recount gives 6, and the remainder checked
              ' below becomes 0.
              Do While myReader.Read
                SQL = "SELECT value FROM menu_multisets WHERE multiset_id IN (SELECT multiset_id FROM menu_options WHERE option_id = " & myReader.GetValue(1) & ")"
                qtyOption += myReader.GetValue(0) * Query.SelectInteger(SQL, 0)
              Loop
              myReader.Close()
              myCommand.Dispose()
              myConn.Close()
              myConn.Dispose()
            Catch ex As Exception
              ' A failure during the recount leaves qtyOption at the partial sum. That can keep
              ' the screen on this group even though the add itself went through.
              AppEventLog(ex, SQL)
              myConn.Dispose()
            End Try
          Else
            SQL = "SELECT SUM(qty_mod) FROM pending_options WHERE unique_id = '" & uniqueID & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id IN (SELECT optionset_id FROM menu_options WHERE option_id = '" & sender.Tag & "'))"
            ' For example, rows of qty_mod 2 and 1 in a set of quantity 3 give 3. The remainder is
            ' then 0, so the set counts as full and the screen moves on.
            qtyOption = Query.SelectInteger(SQL, 0)
          End If
        End If

        ' Called after the cart changes so that the set buttons reflect the new pending rows
        ' before any next group is clicked.
        CheckEnableSets()

        ' Only a set whose quantity is now fully used moves the screen on. A partly used set stays
        ' open for more picks.
        If qtyOptionset - qtyOption <= 0 Then
          ' Each group number clicks the next group's button when that button is visible. The map
          ' is 1→2, 2→3, 3→4, 4→5, 5→9, 6→10, 7→11, 8→12 and 9→13. Group 10 has no next group.
          ' PerformClick raises that button's Click at once, so the next group opens before this
          ' handler goes on.
          Select Case mOptionType
            ' mOptionType comes from the tapped button's BackgroundImage.Tag. A value outside 1 to
            ' 10 matches no Case, so a full set causes no move, and the modifier reset below still
            ' runs.
            Case 1
              ' Visibility alone decides whether a next group exists. PerformClick raises Click
              ' only when the button can be selected, so a visible but disabled next-group button
              ' gives no Click. The handler then just goes on to the modifier reset.
              If btnSizeType2.Visible = True Then
                ' The next group's Click handler runs to completion inside this call, before the
                ' modifier reset at the end of this handler.
                btnSizeType2.PerformClick()
              Else
                ' With no next group, the item closes only when CheckRequired returns an empty
                ' message. Otherwise the message is shown and the handler exits.
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  ' Leaving here skips the modifier reset at the end of this branch, so the
                  ' selected modifier stays active.
                  Exit Sub
                Else
                  ' gotoBar and optionShow are form-level flags. This handler sets them to False
                  ' only when the item is finished.
                  gotoBar = False
                  optionShow = False
                  ' Hiding the panel ends option entry for this item. The W path does not call
                  ' pnlCartReset here, unlike the single-choice path.
                  pnlOptions.Visible = False
                  ' A new uniqueID starts the next item. Pending rows already written stay under
                  ' the old id.
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            ' Group 2 follows the same rule as group 1 and hands on to btnSizeType3 when that
            ' button is shown.
            Case 2
              If btnSizeType3.Visible = True Then
                btnSizeType3.PerformClick()
              Else
                ' CheckRequired is called with False. A non-empty return is shown to the user as
                ' it stands and stops the item from closing.
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  Exit Sub
                Else
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            ' Group 3 hands on to btnSizeType4 under the same visible-or-finish rule.
            Case 3
              If btnSizeType4.Visible = True Then
                btnSizeType4.PerformClick()
              Else
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  Exit Sub
                Else
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            ' Group 4 hands on to btnSizeType5 under the same rule.
            Case 4
              If btnSizeType5.Visible = True Then
                btnSizeType5.PerformClick()
              Else
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  Exit Sub
                Else
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            ' Group 5 jumps to btnSizeType9. This handler never clicks btnSizeType6 to
            ' btnSizeType8.
            Case 5
              If btnSizeType9.Visible = True Then
                btnSizeType9.PerformClick()
              Else
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  Exit Sub
                Else
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            ' Group 6 hands on to btnSizeType10 with the same visible-or-finish rule.
            Case 6
              If btnSizeType10.Visible = True Then
                btnSizeType10.PerformClick()
              Else
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  Exit Sub
                Else
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            ' Group 7 hands on to btnSizeType11.
            Case 7
              If btnSizeType11.Visible = True Then
                btnSizeType11.PerformClick()
              Else
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  Exit Sub
                Else
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            ' Group 8 hands on to btnSizeType12.
            Case 8
              If btnSizeType12.Visible = True Then
                btnSizeType12.PerformClick()
              Else
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  Exit Sub
                Else
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            ' Group 9 hands on to btnSizeType13, the highest button this handler clicks.
            Case 9
              If btnSizeType13.Visible = True Then
                btnSizeType13.PerformClick()
              Else
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  Exit Sub
                Else
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            ' Group 10 has no button to try and goes straight to CheckRequired. Filling it either
            ' closes the item or shows the missing-group message.
            Case 10
              Dim message As String = CheckRequired(False)
              If message <> "" Then
                Dim diagdialog As New frmDialog(message)
                Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                Exit Sub
              Else
                gotoBar = False
                optionShow = False
                pnlOptions.Visible = False
                ' The new id comes from Order.GetUniqueID for this terminal. Later taps write
                ' their rows under it, so this handler no longer touches the finished item's rows.
                uniqueID = Order.GetUniqueID(My.Settings.terminal)
              End If
          End Select
        End If
      End If

      ' Any modifier applies to one tap only. It is cleared here and its buttons go back to gray
      ' on every path that reaches this point.
      modifierType = ""
      ' The reset also runs after the delete branch and after a full set that did not move on, so
      ' a modifier never carries over to the next tap. The Exit Sub paths above skip it, except
      ' the modifier refusal, which resets on its own.
      For Each btn As Button In btnModList
        btn.Tag = "btnColorGray"
        frmLogin.applyButtonTheme(btn)
      Next
    Else
      ' The option id must be numeric. A non-numeric Tag throws on this conversion.
      Dim option_id As Integer = sender.Tag
      ' The option's set id is looked up first, and its result feeds straight into the multiples
      ' query below. option_id here is the tag converted to an integer.
      SQL = "SELECT optionset_id FROM menu_options WHERE option_id = " & option_id
      ' The first query's result goes into the second, so SQL is rebuilt from the optionset_id of
      ' this option.
      SQL = "SELECT multiples FROM menu_optionsets WHERE optionset_id = " & Query.SelectInteger(SQL, 0)
      ' multiples = "Y" lets one option be added more than once, up to the set's max_multiple. Any
      ' other value makes the set single-choice.
      If Query.SelectString(SQL, 0) = "Y" Then
        ' The modN/hasModN column choice is built again for this branch, exactly as in the W path.
        Dim mValue As String = "option_price, null"
        If modifierType <> "" Then
          SQL = "SELECT modifier_id FROM menu_modifiers WHERE modifier_abb = '" & modifierType & "'"
          ' For example, modifier_id 12 maps to "mod12, hasMod12". An id of 0 or 13 leaves the
          ' base option_price in place.
          Select Case Query.SelectInteger(SQL, 0)
            Case 1 : mValue = "mod1, hasMod1"
            Case 2 : mValue = "mod2, hasMod2"
            Case 3 : mValue = "mod3, hasMod3"
            Case 4 : mValue = "mod4, hasMod4"
            Case 5 : mValue = "mod5, hasMod5"
            Case 6 : mValue = "mod6, hasMod6"
            Case 7 : mValue = "mod7, hasMod7"
            Case 8 : mValue = "mod8, hasMod8"
            Case 9 : mValue = "mod9, hasMod9"
            Case 10 : mValue = "mod10, hasMod10"
            Case 11 : mValue = "mod11, hasMod11"
            Case 12 : mValue = "mod12, hasMod12"
          End Select
        End If

        ' Same price and availability lookup as in the "W" path. The modifier test runs before the
        ' override prompt, so a refused modifier never asks for a manager password.
        SQL = "SELECT " & mValue & ", option_type FROM menu_options WHERE option_id = '" & sender.Tag & "'"
        ' The per-tap cost is fixed once here and passed unchanged to every AddOptionsMultiple
        ' call below. All units added in one tap therefore share the same price and modifier.
        Dim cost As Decimal = Query.SelectDecimal(SQL, 0)
        ' A refused modifier exits before the override prompt, the count step and the cart redraw,
        ' so pending_options is left untouched.
        If Query.SelectString(SQL, 1) = "N" Then
          Dim modifierDialog As New frmDialog("This option can not be used with this modifier.")
          Try : modifierDialog.ShowDialog() : Finally : modifierDialog.Dispose() : End Try
          ' Both modifier fields are cleared, as in the W path. The cleared modifier also stops
          ' pricing the next tap through a modN column.
          modifierPizza = ""
          modifierType = ""
          For Each btn As Button In btnModList
            btn.Tag = "btnColorGray"
            frmLogin.applyButtonTheme(btn)
          Next
          Exit Sub
        End If

        ' Column 0 is remove. printed is selected but not read here.
        SQL = "SELECT remove, printed FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        ' The override setting values "Y" and "S" both prompt the same way. Any other value lets
        ' the edit go ahead with no prompt.
        If Query.SelectString(SQL, 0) = "Y" And Query.GetSetting("override_remove_item", "settings_pos", False, "") = "Y" Then
          ' The prompt appears only when the item's remove column reads "Y" and the
          ' override_remove_item setting reads "Y". Both sides are joined with And, so the setting
          ' is read even when remove is not "Y".
          Dim inputPassword As New frmPassword("This item requires a manager override to edit.", 0, "Main", "remove_item", True, "")
          ' The password form is given this form and formLogin before it is shown.
          inputPassword.formMain = Me
          inputPassword.formLogin = formLogin
          ' A cancelled or failed override leaves pending_options unchanged. The Finally block
          ' still disposes the form.
          Try : If inputPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
          Finally : inputPassword.Dispose() : End Try
        ElseIf Query.SelectString(SQL, 0) = "Y" And Query.GetSetting("override_remove_item", "settings_pos", False, "") = "S" Then
          ' This branch is reached only when the first condition failed. It runs the same remove
          ' query again and prompts when the setting reads "S".
          Dim inputPassword As New frmPassword("This item requires a manager override to edit.", 0, "Main", "remove_item", True, "")
          inputPassword.formMain = Me
          inputPassword.formLogin = formLogin
          Try : If inputPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
          Finally : inputPassword.Dispose() : End Try
        End If

        ' complete stays False unless the set-wide sum after the step reaches max_multiple.
        Dim complete As Boolean = False

        SQL = "SELECT optionset_id FROM menu_options WHERE option_id = " & option_id
        ' id is the option set's id. It is reused for the max_multiple lookup and for both
        ' set-wide sums.
        Dim id As Integer = Query.SelectInteger(SQL, 0)
        ' max_multiple caps the total units of all options in the set, not the units of one
        ' option.
        SQL = "SELECT max_multiple FROM menu_optionsets WHERE optionset_id = " & id
        ' For example, with max 0 and typeQty 0, no step from zero passes typeQty + 1 <= 0, so a
        ' tap adds nothing.
        Dim max As Integer = Query.SelectInteger(SQL, 0)

        ' allowN = "Y" permits this option to be held exactly N times. Counts whose flag is not
        ' "Y" are skipped over on the way up.
        SQL = "SELECT allow1, allow2, allow3, allow4, allow5, allow6, allow7, allow8, allow9, allow10 FROM menu_options WHERE option_id = " & sender.Tag
        ' Each flag is read by its own call on the same SELECT, one for each column index from 0
        ' to 9. Only exactly "Y" counts, so any other value means that count is skipped.
        Dim allow1 As String = Query.SelectString(SQL, 0)
        Dim allow2 As String = Query.SelectString(SQL, 1)
        Dim allow3 As String = Query.SelectString(SQL, 2)
        Dim allow4 As String = Query.SelectString(SQL, 3)
        Dim allow5 As String = Query.SelectString(SQL, 4)
        Dim allow6 As String = Query.SelectString(SQL, 5)
        Dim allow7 As String = Query.SelectString(SQL, 6)
        Dim allow8 As String = Query.SelectString(SQL, 7)
        Dim allow9 As String = Query.SelectString(SQL, 8)
        Dim allow10 As String = Query.SelectString(SQL, 9)

        ' unique_id is compared without quotes here, unlike the queries above, so uniqueID must be
        ' numeric for this statement to parse.
        SQL = "SELECT SUM(qty_mod) FROM pending_options WHERE optionID IN (SELECT option_id FROM menu_options WHERE optionset_id = " & id & ") AND unique_id = " & uniqueID
        ' This total covers every option in the set, including the units this option already
        ' holds. So typeQty + (n - c) is the set total after the step, and it is the figure held
        ' to max.
        Dim typeQty As Integer = Query.SelectInteger(SQL, 0)

        ' Cleared before the count step so that every outcome leaves the right mark. A step that
        ' adds sets its own icon, a delete leaves it blank, and from zero with no allowed count it
        ' stays blank with nothing added.
        Dim oldImage As Image = sender.Image
        ' The mark is cleared before the count is known. Every branch below that adds sets a new
        ' icon, so only a delete or a no-fit step from zero leaves it blank.
        sender.Image = Nothing
        If oldImage IsNot Nothing Then oldImage.Dispose()

        ' This sum covers the tapped option alone and picks the Case. The set-wide typeQty above
        ' decides which step fits.
        SQL = "SELECT SUM(qty_mod) FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & sender.Tag
        ' Goes to the next allowed count of this option. From the current count c, the first n
        ' above c with allowN = "Y" and typeQty + (n - c) <= max is taken. Then n - c more units
        ' are added and iconOptionN is shown. For example: c = 2, allow3 = "N", allow4 = "Y",
        ' typeQty = 5, max = 8. That gives 5 + 2 = 7 <= 8, so two units are added and the icon for
        ' 4 is shown. If no higher count fits, every row of this option is deleted, so the next
        ' tap starts again from zero.
        Select Case Query.SelectInteger(SQL, 0)
          ' From zero there is no delete fallback. If no allowN fits within max, the tap adds
          ' nothing.
          Case 0
            ' For example, from zero with allow1 = "Y", typeQty 3 and max 4: 3 + 1 = 4 <= 4, so
            ' one unit is added and the check icon is shown.
            If allow1 = "Y" And typeQty + 1 <= max Then
              ' Each call adds one unit, so reaching count n takes n - c calls in a row, all with
              ' the same cost and modifier.
              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
              ' A count of one shows the plain check icon. Numbered icons start at iconOption2.
              sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOptionCheck.png")
            Else
              ' This is reached when count 1 is not allowed or does not fit. For example, allow1 =
              ' "N", allow2 = "Y", typeQty 2 and max 4 give 2 + 2 = 4 <= 4, so two units go in.
              If allow2 = "Y" And typeQty + 2 <= max Then
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                ' The icon names the new count for the option, not the number of units added in
                ' this tap.
                sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption2.png")
              Else
                ' Count three needs room for three units at once. With typeQty 6 and max 8 it
                ' fails even when allow3 is "Y", and the chain moves on to count 4, which needs
                ' still more room.
                If allow3 = "Y" And typeQty + 3 <= max Then
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption3.png")
                Else
                  ' Once a count fails for lack of room, every higher count needs more room and
                  ' fails too. Only a count skipped because its flag is not "Y" lets a higher
                  ' count succeed.
                  If allow4 = "Y" And typeQty + 4 <= max Then
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption4.png")
                  Else
                    ' For example: allow1 to allow4 are all "N", allow5 = "Y", typeQty 0 and max
                    ' 5. That gives 0 + 5 = 5 <= 5, so five units are added by five calls in one
                    ' tap.
                    If allow5 = "Y" And typeQty + 5 <= max Then
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption5.png")
                    Else
                      ' Count six from zero needs typeQty + 6 <= max. For an empty set, that means
                      ' a max_multiple of at least 6.
                      If allow6 = "Y" And typeQty + 6 <= max Then
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption6.png")
                      Else
                        ' Seven units from zero. As in every step, the icon path is built from
                        ' frmLogin.Theme.themePath, so each numbered icon file must exist in the
                        ' theme's icons folder.
                        If allow7 = "Y" And typeQty + 7 <= max Then
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption7.png")
                        Else
                          ' Count eight from zero is reached only after counts 1 to 7 were skipped
                          ' or did not fit.
                          If allow8 = "Y" And typeQty + 8 <= max Then
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
                          Else
                            ' Count nine from zero needs typeQty to be at most max - 9.
                            If allow9 = "Y" And typeQty + 9 <= max Then
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                            Else
                              ' If count ten fails too, the chain ends with nothing written and
                              ' the mark left blank. From zero there is no delete, because the
                              ' option holds no units.
                              If allow10 = "Y" And typeQty + 10 <= max Then
                                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                                sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                              End If
                            End If
                          End If
                        End If
                      End If
                    End If
                  End If
                End If
              End If
            End If
          ' Same rule as above starting from one held unit. If no higher count fits, the delete at
          ' the end resets the option to zero.
          Case 1
            ' From one held unit, count 2 needs one more unit. For example, typeQty 4 (this
            ' option's 1 included) and max 5 give 4 + 1 = 5 <= 5, so one unit is added and the
            ' icon for 2 is shown.
            If allow2 = "Y" And typeQty + 1 <= max Then
              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
              sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption2.png")
            Else
              ' Count three from one needs two more units, so the test is typeQty + 2 <= max.
              If allow3 = "Y" And typeQty + 2 <= max Then
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption3.png")
              Else
                ' Count four from one adds three units. The differences n - c are written out by
                ' hand in each Case, so changing the step rule means editing every level of every
                ' Case.
                If allow4 = "Y" And typeQty + 3 <= max Then
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption4.png")
                Else
                  ' Count five from one adds four units, so it needs typeQty + 4 <= max.
                  If allow5 = "Y" And typeQty + 4 <= max Then
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption5.png")
                  Else
                    ' For example: c = 1, allow2 to allow5 are "N", allow6 = "Y", typeQty 1 and
                    ' max 6. That gives 1 + 5 = 6 <= 6, so five units are added and icon 6 is
                    ' shown.
                    If allow6 = "Y" And typeQty + 5 <= max Then
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption6.png")
                    Else
                      ' Count seven from one adds six units.
                      If allow7 = "Y" And typeQty + 6 <= max Then
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption7.png")
                      Else
                        ' Count eight from one adds seven units.
                        If allow8 = "Y" And typeQty + 7 <= max Then
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
                        Else
                          ' Count nine from one adds eight units.
                          If allow9 = "Y" And typeQty + 8 <= max Then
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                          Else
                            ' This is the last try from one held unit. If it fails, the delete
                            ' below runs.
                            If allow10 = "Y" And typeQty + 9 <= max Then
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                              sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                            Else
                              ' Drops every row of this option for the item, so the count goes
                              ' back to zero rather than one step down.
                              SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & sender.Tag
                              ' The delete removes all rows of this option for the item, so
                              ' tapping an option that cannot go higher cycles it back to zero.
                              ' For example, c = 1, typeQty 5 and max 5: no higher count fits, the
                              ' one unit is removed and the set total drops to 4.
                              Query.NonQuery(SQL)
                              sender.Image = Nothing
                            End If
                          End If
                        End If
                      End If
                    End If
                  End If
                End If
              End If
            End If
          ' Same rule starting from two units. Each deeper level tries the next allow flag with
          ' one more unit needed.
          Case 2
            ' From two units. For example, typeQty 5, max 6 and allow3 = "Y" give 5 + 1 = 6 <= 6,
            ' so one unit is added and icon 3 is shown.
            If allow3 = "Y" And typeQty + 1 <= max Then
              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
              sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption3.png")
            Else
              ' Count four from two adds two units, so it needs typeQty + 2 <= max.
              If allow4 = "Y" And typeQty + 2 <= max Then
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption4.png")
              Else
                ' Count five from two adds three units.
                If allow5 = "Y" And typeQty + 3 <= max Then
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption5.png")
                Else
                  ' Count six from two adds four units.
                  If allow6 = "Y" And typeQty + 4 <= max Then
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption6.png")
                  Else
                    ' Count seven from two adds five units.
                    If allow7 = "Y" And typeQty + 5 <= max Then
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption7.png")
                    Else
                      ' Count eight from two adds six units.
                      If allow8 = "Y" And typeQty + 6 <= max Then
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
                      Else
                        ' Count nine from two adds seven units.
                        If allow9 = "Y" And typeQty + 7 <= max Then
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                        Else
                          ' Count ten from two adds eight units. It is the last try before the
                          ' delete.
                          If allow10 = "Y" And typeQty + 8 <= max Then
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                            sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                          Else
                            ' From two units with nothing higher that fits, both units are removed
                            ' and the option is back at zero.
                            SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & sender.Tag
                            Query.NonQuery(SQL)
                            sender.Image = Nothing
                          End If
                        End If
                      End If
                    End If
                  End If
                End If
              End If
            End If
          ' Same rule starting from three units.
          Case 3
            ' From three units. For example, c = 3, typeQty 6 and max 6: 6 + 1 > 6 fails, and
            ' every higher count needs more room. The chain ends at the delete and the three units
            ' are removed.
            If allow4 = "Y" And typeQty + 1 <= max Then
              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
              sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption4.png")
            Else
              ' Count five from three adds two units.
              If allow5 = "Y" And typeQty + 2 <= max Then
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption5.png")
              Else
                ' Count six from three adds three units.
                If allow6 = "Y" And typeQty + 3 <= max Then
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption6.png")
                Else
                  ' Count seven from three adds four units.
                  If allow7 = "Y" And typeQty + 4 <= max Then
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption7.png")
                  Else
                    ' Count eight from three adds five units.
                    If allow8 = "Y" And typeQty + 5 <= max Then
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
                    Else
                      ' Count nine from three adds six units.
                      If allow9 = "Y" And typeQty + 6 <= max Then
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                      Else
                        ' Count ten from three adds seven units.
                        If allow10 = "Y" And typeQty + 7 <= max Then
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                          sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                        Else
                          ' From three units with no higher allowed count that fits, every row of
                          ' this option is removed.
                          SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & sender.Tag
                          Query.NonQuery(SQL)
                          sender.Image = Nothing
                        End If
                      End If
                    End If
                  End If
                End If
              End If
            End If
          ' Same rule starting from four units.
          Case 4
            ' From four units, count five needs typeQty + 1 <= max. For example, typeQty 7 and max
            ' 8 give 8 <= 8, so one unit is added.
            If allow5 = "Y" And typeQty + 1 <= max Then
              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
              sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption5.png")
            Else
              ' Count six from four adds two units.
              If allow6 = "Y" And typeQty + 2 <= max Then
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption6.png")
              Else
                ' Count seven from four adds three units.
                If allow7 = "Y" And typeQty + 3 <= max Then
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption7.png")
                Else
                  ' Count eight from four adds four units.
                  If allow8 = "Y" And typeQty + 4 <= max Then
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
                  Else
                    ' Count nine from four adds five units.
                    If allow9 = "Y" And typeQty + 5 <= max Then
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                    Else
                      ' Count ten from four adds six units.
                      If allow10 = "Y" And typeQty + 6 <= max Then
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                      Else
                        ' From four units with no higher count that fits, the option drops back to
                        ' zero.
                        SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & sender.Tag
                        Query.NonQuery(SQL)
                        sender.Image = Nothing
                      End If
                    End If
                  End If
                End If
              End If
            End If
          ' Same rule starting from five units.
          Case 5
            ' From five units, count six needs one more unit in the set.
            If allow6 = "Y" And typeQty + 1 <= max Then
              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
              sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption6.png")
            Else
              ' Count seven from five adds two units.
              If allow7 = "Y" And typeQty + 2 <= max Then
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption7.png")
              Else
                ' Count eight from five adds three units.
                If allow8 = "Y" And typeQty + 3 <= max Then
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
                Else
                  ' Count nine from five adds four units.
                  If allow9 = "Y" And typeQty + 4 <= max Then
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                  Else
                    ' Count ten from five adds five units.
                    If allow10 = "Y" And typeQty + 5 <= max Then
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                      sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                    Else
                      ' From five units with nothing higher that fits, the option is removed
                      ' entirely.
                      SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & sender.Tag
                      Query.NonQuery(SQL)
                      sender.Image = Nothing
                    End If
                  End If
                End If
              End If
            End If
          ' Same rule starting from six units.
          Case 6
            ' From six units, count seven needs one more unit in the set.
            If allow7 = "Y" And typeQty + 1 <= max Then
              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
              sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption7.png")
            Else
              ' Count eight from six adds two units.
              If allow8 = "Y" And typeQty + 2 <= max Then
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
              Else
                ' Count nine from six adds three units.
                If allow9 = "Y" And typeQty + 3 <= max Then
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                Else
                  ' Count ten from six adds four units.
                  If allow10 = "Y" And typeQty + 4 <= max Then
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                    sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                  Else
                    ' From six units with nothing higher that fits, the option is removed
                    ' entirely.
                    SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & sender.Tag
                    Query.NonQuery(SQL)
                    sender.Image = Nothing
                  End If
                End If
              End If
            End If
          ' Same rule starting from seven units.
          Case 7
            ' From seven units, count eight needs one more unit in the set.
            If allow8 = "Y" And typeQty + 1 <= max Then
              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
              sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
            Else
              ' Count nine from seven adds two units.
              If allow9 = "Y" And typeQty + 2 <= max Then
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
              Else
                ' Count ten from seven adds three units.
                If allow10 = "Y" And typeQty + 3 <= max Then
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                  sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                Else
                  ' From seven units with nothing higher that fits, the option is removed
                  ' entirely.
                  SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & sender.Tag
                  Query.NonQuery(SQL)
                  sender.Image = Nothing
                End If
              End If
            End If
          ' Same rule starting from eight units.
          Case 8
            ' From eight units, count nine needs one more unit in the set.
            If allow9 = "Y" And typeQty + 1 <= max Then
              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
              sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
            Else
              ' Count ten from eight adds two units.
              If allow10 = "Y" And typeQty + 2 <= max Then
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
              Else
                ' From eight units with nothing higher that fits, the option is removed entirely.
                SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & sender.Tag
                Query.NonQuery(SQL)
                sender.Image = Nothing
              End If
            End If
          ' From nine, only count ten is left to try.
          Case 9
            ' From nine units, count ten needs one more unit. For example, typeQty 9 and max 10
            ' give 10 <= 10, so it is added.
            If allow10 = "Y" And typeQty + 1 <= max Then
              Cart.AddOptionsMultiple(orderID, sender.Tag, cost, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
              sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
            Else
              ' From nine units with count ten not allowed or not fitting, the option goes back to
              ' zero.
              SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & sender.Tag
              Query.NonQuery(SQL)
              sender.Image = Nothing
            End If
          ' Ten is the highest count the allow flags cover, so a tap here always clears the
          ' option. A stored count above ten matches no Case; nothing is written and the mark
          ' stays cleared.
          Case 10
            ' From ten units the delete runs with no flag or room check.
            SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & sender.Tag
            Query.NonQuery(SQL)
            sender.Image = Nothing
        End Select

        ' The cart is redrawn before the completeness check, so it shows this tap's change even
        ' when the handler then exits.
        ShowItems(dgvCart, orderID, False, False)

        ' The set is done once its total reaches or passes max_multiple. A step that only deletes
        ' can leave the set below max, and then the screen stays on this group.
        SQL = "SELECT SUM(qty_mod) FROM pending_options WHERE optionID IN (SELECT option_id FROM menu_options WHERE optionset_id = " & id & ") AND unique_id = " & uniqueID
        ' For example, max 6 with rows summing to 6 after this tap sets complete. A delete that
        ' leaves 4 keeps complete False.
        If Query.SelectInteger(SQL, 0) >= max Then complete = True

        ' This runs on every tap that gets this far, full or not, so the set buttons follow the
        ' rows just written or deleted.
        CheckEnableSets()
        ' Same group-to-next-group map as in the "W" path. The move happens only when the set is
        ' full.
        If complete = True Then
          Select Case mOptionType
            ' Group 1 of a full multiples set hands on to btnSizeType2 when it is shown, and
            ' otherwise tries to finish the item.
            Case 1
              If btnSizeType2.Visible = True Then
                btnSizeType2.PerformClick()
              Else
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  ' Leaving here keeps the options panel open and the current uniqueID, and skips
                  ' the modifier reset below.
                  Exit Sub
                Else
                  ' As in the W path, the item is finished without calling pnlCartReset.
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  ' Rows written by later taps go under this new id.
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            Case 2
              If btnSizeType3.Visible = True Then
                btnSizeType3.PerformClick()
              Else
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  Exit Sub
                Else
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            Case 3
              If btnSizeType4.Visible = True Then
                btnSizeType4.PerformClick()
              Else
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  Exit Sub
                Else
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            Case 4
              If btnSizeType5.Visible = True Then
                btnSizeType5.PerformClick()
              Else
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  Exit Sub
                Else
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            ' Group 5 again jumps to btnSizeType9, skipping buttons 6 to 8.
            Case 5
              If btnSizeType9.Visible = True Then
                btnSizeType9.PerformClick()
              Else
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  Exit Sub
                Else
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            Case 6
              If btnSizeType10.Visible = True Then
                btnSizeType10.PerformClick()
              Else
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  Exit Sub
                Else
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            Case 7
              If btnSizeType11.Visible = True Then
                btnSizeType11.PerformClick()
              Else
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  Exit Sub
                Else
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            Case 8
              If btnSizeType12.Visible = True Then
                btnSizeType12.PerformClick()
              Else
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  Exit Sub
                Else
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            Case 9
              If btnSizeType13.Visible = True Then
                btnSizeType13.PerformClick()
              Else
                Dim message As String = CheckRequired(False)
                If message <> "" Then
                  Dim diagdialog As New frmDialog(message)
                  Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                  Exit Sub
                Else
                  gotoBar = False
                  optionShow = False
                  pnlOptions.Visible = False
                  uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
              End If
            ' Group 10 again ends the item without any visibility check.
            Case 10
              Dim message As String = CheckRequired(False)
              If message <> "" Then
                Dim diagdialog As New frmDialog(message)
                Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                Exit Sub
              Else
                gotoBar = False
                optionShow = False
                pnlOptions.Visible = False
                uniqueID = Order.GetUniqueID(My.Settings.terminal)
              End If
          End Select
        End If
        ' The modifier is cleared after each tap in the multiples path too, whether the count went
        ' up or was reset.
        modifierType = ""
        ' This runs whether or not the set was full, so even a tap that only cycled an option to
        ' zero drops the modifier.
        For Each btn As Button In btnModList
          btn.Tag = "btnColorGray"
          frmLogin.applyButtonTheme(btn)
        Next
      Else
        ' The single-choice path is taken when multiples is anything other than exactly "Y".
        Dim mValue As String = "option_price, null"
        If modifierType <> "" Then
          SQL = "SELECT modifier_id FROM menu_modifiers WHERE modifier_abb = '" & modifierType & "'"
          Select Case Query.SelectInteger(SQL, 0)
            Case 1 : mValue = "mod1, hasMod1"
            Case 2 : mValue = "mod2, hasMod2"
            Case 3 : mValue = "mod3, hasMod3"
            Case 4 : mValue = "mod4, hasMod4"
            Case 5 : mValue = "mod5, hasMod5"
            Case 6 : mValue = "mod6, hasMod6"
            Case 7 : mValue = "mod7, hasMod7"
            Case 8 : mValue = "mod8, hasMod8"
            Case 9 : mValue = "mod9, hasMod9"
            Case 10 : mValue = "mod10, hasMod10"
            Case 11 : mValue = "mod11, hasMod11"
            Case 12 : mValue = "mod12, hasMod12"
          End Select
        End If

        ' Same price and availability lookup as the other paths. The old choice's rows are left to
        ' Cart.AddOptionTypes.
        SQL = "SELECT " & mValue & ", option_type FROM menu_options WHERE option_id = '" & sender.Tag & "'"
        ' This cost is the one passed to AddOptionTypes below.
        Dim cost As Decimal = Query.SelectDecimal(SQL, 0)
        ' A refused modifier exits before the marks are cleared, so the previous choice's mark and
        ' rows stay as they were.
        If Query.SelectString(SQL, 1) = "N" Then
          Dim modifierDialog As New frmDialog("This option can not be used with this modifier.")
          Try : modifierDialog.ShowDialog() : Finally : modifierDialog.Dispose() : End Try
          modifierPizza = ""
          modifierType = ""
          For Each btn As Button In btnModList
            btn.Tag = "btnColorGray"
            frmLogin.applyButtonTheme(btn)
          Next
          Exit Sub
        End If

        ' Same override rule as the multiples path. Settings "Y" and "S" both require a manager
        ' password before the choice can change.
        SQL = "SELECT remove, printed FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        ' The override prompt runs before any mark is cleared, so a cancelled override leaves the
        ' screen showing the previous choice.
        If Query.SelectString(SQL, 0) = "Y" And Query.GetSetting("override_remove_item", "settings_pos", False, "") = "Y" Then
          Dim inputPassword As New frmPassword("This item requires a manager override to edit.", 0, "Main", "remove_item", True, "")
          inputPassword.formMain = Me
          inputPassword.formLogin = formLogin
          Try : If inputPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
          Finally : inputPassword.Dispose() : End Try
        ElseIf Query.SelectString(SQL, 0) = "Y" And Query.GetSetting("override_remove_item", "settings_pos", False, "") = "S" Then
          ' This is the "S" setting branch. It re-runs the remove query and prompts in the same
          ' way.
          Dim inputPassword As New frmPassword("This item requires a manager override to edit.", 0, "Main", "remove_item", True, "")
          inputPassword.formMain = Me
          inputPassword.formLogin = formLogin
          Try : If inputPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
          Finally : inputPassword.Dispose() : End Try
        End If

        ' Single choice: every option button loses its mark before the new one is shown.
        For Each btn As Button In btnOptionList
          ' Every button in btnOptionList is cleared, including the tapped one, which gets its
          ' mark back below.
          Dim oldImage As Image = btn.Image
          btn.Image = Nothing
          ' Each detached image is disposed so that its icon file is released.
          If oldImage IsNot Nothing Then oldImage.Dispose()
        Next

        ' Set again after the clear above. TopLeft is applied here too, so this button's mark
        ' matches the layout set at the top.
        sender.Image = Drawing.Image.FromFile(frmLogin.Theme.themePath & "icons/iconOptionCheck.png")
        ' The alignment is applied again after the new image is set on the tapped button.
        sender.ImageAlign = ContentAlignment.TopLeft

        ' Writes the single choice for this option set and item, using the price for the active
        ' modifier.
        Cart.AddOptionTypes(orderID, sender.Tag, cost, uniqueID, My.Settings.terminal, modifierType)

        ' The grid is redrawn after AddOptionTypes, so it shows the new choice before any move to
        ' the next group.
        ShowItems(dgvCart, orderID, False, False)

        ' The set buttons are refreshed before a next-group PerformClick, so that group's state
        ' reflects this choice.
        CheckEnableSets()
        ' A single choice always finishes the set, so the screen moves on with no quantity check.
        ' If this is the last group, pnlCartReset runs before the panel is hidden and a new
        ' uniqueID is taken.
        Select Case mOptionType
          ' There is no completeness check here. A single choice moves on as soon as it is
          ' written.
          Case 1
            If btnSizeType2.Visible = True Then
              btnSizeType2.PerformClick()
            Else
              Dim message As String = CheckRequired(False)
              If message <> "" Then
                Dim diagdialog As New frmDialog(message)
                Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                ' A non-empty CheckRequired message keeps the options panel open and the current
                ' uniqueID, so the user can fill in the missing group.
                Exit Sub
              Else
                gotoBar = False
                optionShow = False
                ' Only this path calls pnlCartReset. It runs before the panel is hidden and before
                ' a new uniqueID is taken.
                pnlCartReset()
                pnlOptions.Visible = False
                ' The finished item keeps its rows under the old id. Later taps write under this
                ' one.
                uniqueID = Order.GetUniqueID(My.Settings.terminal)
              End If
            End If
          Case 2
            If btnSizeType3.Visible = True Then
              ' Group 2 hands on to btnSizeType3 in the single-choice path as well.
              btnSizeType3.PerformClick()
            Else
              Dim message As String = CheckRequired(False)
              If message <> "" Then
                Dim diagdialog As New frmDialog(message)
                Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                Exit Sub
              Else
                gotoBar = False
                optionShow = False
                pnlCartReset()
                pnlOptions.Visible = False
                uniqueID = Order.GetUniqueID(My.Settings.terminal)
              End If
            End If
          Case 3
            If btnSizeType4.Visible = True Then
              btnSizeType4.PerformClick()
            Else
              Dim message As String = CheckRequired(False)
              If message <> "" Then
                Dim diagdialog As New frmDialog(message)
                Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                Exit Sub
              Else
                gotoBar = False
                optionShow = False
                pnlCartReset()
                pnlOptions.Visible = False
                uniqueID = Order.GetUniqueID(My.Settings.terminal)
              End If
            End If
          Case 4
            If btnSizeType5.Visible = True Then
              btnSizeType5.PerformClick()
            Else
              Dim message As String = CheckRequired(False)
              If message <> "" Then
                Dim diagdialog As New frmDialog(message)
                Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                Exit Sub
              Else
                gotoBar = False
                optionShow = False
                pnlCartReset()
                pnlOptions.Visible = False
                uniqueID = Order.GetUniqueID(My.Settings.terminal)
              End If
            End If
          Case 5
            If btnSizeType9.Visible = True Then
              ' Group 5 jumps to btnSizeType9 here too.
              btnSizeType9.PerformClick()
            Else
              Dim message As String = CheckRequired(False)
              If message <> "" Then
                Dim diagdialog As New frmDialog(message)
                Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                Exit Sub
              Else
                gotoBar = False
                optionShow = False
                pnlCartReset()
                pnlOptions.Visible = False
                uniqueID = Order.GetUniqueID(My.Settings.terminal)
              End If
            End If
          Case 6
            If btnSizeType10.Visible = True Then
              btnSizeType10.PerformClick()
            Else
              Dim message As String = CheckRequired(False)
              If message <> "" Then
                Dim diagdialog As New frmDialog(message)
                Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                Exit Sub
              Else
                gotoBar = False
                optionShow = False
                pnlCartReset()
                pnlOptions.Visible = False
                uniqueID = Order.GetUniqueID(My.Settings.terminal)
              End If
            End If
          Case 7
            If btnSizeType11.Visible = True Then
              btnSizeType11.PerformClick()
            Else
              Dim message As String = CheckRequired(False)
              If message <> "" Then
                Dim diagdialog As New frmDialog(message)
                Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                Exit Sub
              Else
                gotoBar = False
                optionShow = False
                pnlCartReset()
                pnlOptions.Visible = False
                uniqueID = Order.GetUniqueID(My.Settings.terminal)
              End If
            End If
          Case 8
            If btnSizeType12.Visible = True Then
              btnSizeType12.PerformClick()
            Else
              Dim message As String = CheckRequired(False)
              If message <> "" Then
                Dim diagdialog As New frmDialog(message)
                Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                Exit Sub
              Else
                gotoBar = False
                optionShow = False
                pnlCartReset()
                pnlOptions.Visible = False
                uniqueID = Order.GetUniqueID(My.Settings.terminal)
              End If
            End If
          Case 9
            If btnSizeType13.Visible = True Then
              btnSizeType13.PerformClick()
            Else
              Dim message As String = CheckRequired(False)
              If message <> "" Then
                Dim diagdialog As New frmDialog(message)
                Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
                Exit Sub
              Else
                gotoBar = False
                optionShow = False
                pnlCartReset()
                pnlOptions.Visible = False
                uniqueID = Order.GetUniqueID(My.Settings.terminal)
              End If
            End If
          ' Group 10 finishes the item when CheckRequired returns an empty message.
          Case 10
            Dim message As String = CheckRequired(False)
            If message <> "" Then
              Dim diagdialog As New frmDialog(message)
              Try : diagdialog.ShowDialog() : Finally : diagdialog.Dispose() : End Try
              Exit Sub
            Else
              gotoBar = False
              optionShow = False
              ' pnlCartReset again runs before the panel is hidden.
              pnlCartReset()
              pnlOptions.Visible = False
              uniqueID = Order.GetUniqueID(My.Settings.terminal)
            End If
        End Select
        ' Same per-tap modifier reset as in the other paths. modifierPizza is not cleared here.
        modifierType = ""
        ' Each modifier button is retagged gray and restyled. This happens after any next-group
        ' click has already run.
        For Each btn As Button In btnModList
          btn.Tag = "btnColorGray"
          frmLogin.applyButtonTheme(btn)
        Next
      End If
    End If
  End Sub


#End Region

End Class
