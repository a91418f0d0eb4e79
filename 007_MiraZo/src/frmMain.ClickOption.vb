Imports MiraZo.OCConstants
Imports MiraZo.OCFunctions
Imports MiraZo.MELRATRAFunctions
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Data.OleDb
Imports System.Math
Imports System.Globalization.CultureInfo
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Itemized Pizza"

    ''' <summary>
    ''' Click handler for an option button on the current ordered item, given by orderID and
    ''' uniqueID. It prices the option for the active modifier and rejects options the modifier does
    ''' not allow. It asks for a password when the item's remove flag and the override_remove_item
    ''' setting call for one. It then either steps a multiples option through its allowed counts or
    ''' toggles a single option. Last, it redraws the cart and clears the modifier selection.
    ''' </summary>
    Private Sub ClickOption(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The button's Tag holds the option_id, which is why the checked state further down is
        ' kept on BackgroundImage.Tag instead. A Tag that cannot convert to Integer throws here,
        ' before anything is written.
        Dim optionID As Integer = CType(DirectCast(sender, Windows.Forms.Button).Tag, Integer)
        ' Declared without a value and set once from column 0 of the price query. Every add call
        ' below then reuses it unchanged. The rejection path returns before any cart call, so a
        ' rejected option's price is read but never written anywhere.
        Dim optionPrice As Decimal
        ' This runs before any check, so the alignment is also changed on the two early-exit
        ' paths, the modifier rejection and a cancelled override prompt. Those paths leave the
        ' icon itself in place. The alignment is set again after the icon is cleared further down.
        DirectCast(sender, Windows.Forms.Button).ImageAlign = ContentAlignment.TopLeft

        ' Any non-empty modifierType counts as itemized. The abbreviation itself is resolved to a
        ' modifier id below.
        Dim itemized As Boolean = If(modifierType = "", False, True)
        ' This is the selection when no modifier is active: the base option_price and a literal
        ' null. It keeps the two-column shape that the reads of column 0 and column 1 further down
        ' expect.
        Dim queryString As String = "option_price, null"

        ' Only this block reads menu_modifiers. With an empty modifierType the lookup is skipped
        ' and queryString keeps its default, so the price query reads option_price and a null
        ' second column.
        If itemized Then
            ' Single quotes are doubled, so an abbreviation such as a'b stays one string literal:
            ' 'a''b'.
            SQL = "SELECT modifier_id FROM menu_modifiers WHERE modifier_abb = '" & modifierType.Replace("'", "''") & "'"

            ' The second argument is a column index, as in every Query call in this method. Column
            ' 0 is modifier_id here. The value only feeds the Select Case below, which turns it
            ' into a pair of column names.
            Dim foundType As Integer = Query.SelectInteger(SQL, 0)
            ' Modifier ids 1 to 12 map to the matching modN price column and hasModN flag in
            ' menu_options. Any other id matches no case, so the option is priced and checked as
            ' if no modifier were chosen. modifierType is still passed unchanged to the cart calls
            ' below.
            Select Case foundType
                ' Worked example: a modifier whose id is 3 sets queryString to mod3, hasMod3. For
                ' option 42 the price query then becomes SELECT mod3, hasMod3 FROM menu_options
                ' WHERE option_id = '42'. Each case changes only the number in both names, so the
                ' price and its flag come from the same modifier.
                Case 1
                    ' The price column comes first and the flag second. The reads below take the
                    ' price from index 0 and compare index 1 to N, so reversing the pair would
                    ' read the price from the flag column.
                    queryString = "mod1, hasMod1"
                Case 2
                    queryString = "mod2, hasMod2"
                Case 3
                    queryString = "mod3, hasMod3"
                Case 4
                    queryString = "mod4, hasMod4"
                Case 5
                    queryString = "mod5, hasMod5"
                Case 6
                    queryString = "mod6, hasMod6"
                Case 7
                    queryString = "mod7, hasMod7"
                Case 8
                    queryString = "mod8, hasMod8"
                Case 9
                    queryString = "mod9, hasMod9"
                Case 10
                    queryString = "mod10, hasMod10"
                Case 11
                    queryString = "mod11, hasMod11"
                ' Twelve is the highest id handled. A modifier id above 12 falls through to the
                ' unmodified default, so supporting one would need its own case that names its
                ' price and flag columns.
                Case 12
                    queryString = "mod12, hasMod12"
            End Select
        End If

        ' With a modifier, column 0 is the price for that modifier and column 1 is its hasMod
        ' flag. Without one, column 0 is option_price.
        SQL = "SELECT " & queryString & " FROM menu_options WHERE option_id = '" & optionID & "'"

        ' This single price is passed to every add call below. With multiples, each added step
        ' carries the same amount. Example: a modifier price of 1.50 and a step from count 0 to
        ' count 3 gives three calls at 1.50 each.
        optionPrice = Query.SelectDecimal(SQL, 0)

        ' An N flag means the option cannot be used with the chosen modifier. The tap is rejected
        ' here, before the override prompt and before any change to pending_options or the button
        ' icon.
        If Query.SelectString(SQL, 1) = "N" Then
            ' On this path the message is the only feedback. No pending_options row has been
            ' written yet, so there is nothing to undo.
            Using dialog As New frmDialog("This option can not be used with this modifier.")
                ' ShowDialog is modal, so the handler waits here until the message is closed. The
                ' Using block then disposes the dialog.
                dialog.ShowDialog()
            End Using
            ' Both modifier fields are cleared, so the next option tap is unmodified. On this path
            ' the cart grid is not redrawn, and CheckEnableSets does not run.
            modifierPizza = ""
            ' Neither field is local to this method, and the cart calls further down pass both of
            ' them. Clearing both here keeps the rejected modifier from carrying over into the
            ' next option tap.
            modifierType = ""
            ' Every modifier button is set back to the gray style, to show that no modifier is
            ' selected any more.
            For Each optionBtn As Button In btnModList
                ' On these buttons Tag holds a style name, not an option id as on the option
                ' buttons. The style is set first and then the theme is applied to the same
                ' button, so the repaint uses the gray style.
                optionBtn.Tag = "btnColorGray"
                My.Forms.frmLogin.applyButtonTheme(optionBtn)
            Next
            ' Leaving here skips the icon clearing, every cart call, ShowItems and
            ' CheckEnableSets. The only visible change from this tap is the alignment set at the
            ' top and the gray modifier buttons.
            Exit Sub
        End If

        'We need to check if the item has already been printed
        SQL = "SELECT remove, printed FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        ' Column 0 is the remove flag of this ordered item. VB's And evaluates both sides, so the
        ' setting is read even when the flag is not Y. When the flag is Y and the setting is Y,
        ' the password dialog must return OK before the option can change.
        If Query.SelectString(SQL, 0) = "Y" And Query.GetSetting("override_remove_item", "settings_pos", False, "") = "Y" Then
            'We have a manager override required to remove items
            Using auth As New frmPassword("This item requires a manager override to edit.", 0, "Main", "remove_item", True, "")
                ' The password form gets references to this form and to the login form before it
                ' is shown, so both are set by the time ShowDialog runs.
                auth.formMain = Me
                auth.formLogin = formLogin
                ' Any result other than OK leaves the item, its options and the button icon
                ' exactly as they were.
                If Not auth.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Exit Sub inside a Using block still disposes the password form on the way
                    ' out.
                    Exit Sub
                End If
            End Using
        ElseIf Query.SelectString(SQL, 0) = "Y" And Query.GetSetting("override_remove_item", "settings_pos", False, "") = "S" Then
            'We have a server override required to remove items
            Using auth As New frmPassword("This item requires a manager override to edit.", 0, "Main", "remove_item", True, "")
                ' This branch passes exactly the same message and arguments to frmPassword as the
                ' Y branch, so the prompt looks the same. Only the setting value S selects it.
                ' Because the first condition was false, the ElseIf evaluates both Query calls
                ' again.
                auth.formMain = Me
                auth.formLogin = formLogin
                If Not auth.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' A cancelled prompt returns before the icon is touched, the same as in the Y
                    ' branch.
                    Exit Sub
                End If
            End Using
        End If

        ' The icon is cleared before the branches, so each path only has to set the icon for its
        ' new state. A path that sets none leaves the button blank. This happens after the
        ' override prompt, so a cancelled prompt keeps the old icon.
        Dim oldImage As Image = DirectCast(sender, Windows.Forms.Button).Image
        ' The current icon is kept in a local so that it can be released after the button has let
        ' go of it.
        DirectCast(sender, Windows.Forms.Button).Image = Nothing
        ' Disposing the previous icon frees its GDI+ image. For images loaded with Image.FromFile
        ' it also releases the lock that method keeps on the file. The button was detached on the
        ' line above, so it never paints a disposed image.
        If oldImage IsNot Nothing Then oldImage.Dispose()
        ' The alignment is set again after the icon is cleared, so whichever icon a branch below
        ' loads is drawn in the top-left corner.
        DirectCast(sender, Windows.Forms.Button).ImageAlign = ContentAlignment.TopLeft
        ' optionSet is used only to find the multiples flag of the set this option belongs to.
        Dim optionSet As Integer
        ' The option set's multiples flag chooses the mode. Y steps the option up through its
        ' allowed counts. Any other value, including an empty one, runs the plain toggle in the
        ' Else branch, which makes one AddOptions call per tap.
        SQL = "SELECT optionset_id FROM menu_options WHERE option_id = " & optionID
        ' This is the first of two lookups in a row: the option's set here, then that set's
        ' multiples flag.
        optionSet = Query.SelectInteger(SQL, 0)
        ' The flag belongs to the whole option set, so every option in the same set either steps
        ' or toggles.
        SQL = "SELECT multiples FROM menu_optionsets WHERE optionset_id = " & optionSet
        ' The flag is read once per tap. Changing it in menu_optionsets switches the mode on the
        ' next tap without touching rows already in pending_options.
        Dim optionSetMult As String = Query.SelectString(SQL, 0)
        If optionSetMult = "Y" Then
            ' allowN = Y means a count of N is allowed for this option. The ten flags are read in
            ' SELECT order, from column 0 to column 9, into one to ten.
            SQL = "SELECT allow1, allow2, allow3, allow4, allow5, allow6, allow7, allow8, allow9, allow10 FROM menu_options WHERE option_id = " & DirectCast(sender, Windows.Forms.Button).Tag
            ' The ten reads use the same SQL string and differ only in the column index. So one
            ' holds allow1 and ten holds allow10. Each variable is only compared to Y, so any
            ' other value counts as not allowed.
            Dim one As String = Query.SelectString(SQL, 0)
            Dim two As String = Query.SelectString(SQL, 1)
            Dim three As String = Query.SelectString(SQL, 2)
            Dim four As String = Query.SelectString(SQL, 3)
            Dim five As String = Query.SelectString(SQL, 4)
            Dim six As String = Query.SelectString(SQL, 5)
            Dim seven As String = Query.SelectString(SQL, 6)
            Dim eight As String = Query.SelectString(SQL, 7)
            Dim nine As String = Query.SelectString(SQL, 8)
            ' All ten flags are read before the current count is known, because each case below
            ' needs a different subset of them.
            Dim ten As String = Query.SelectString(SQL, 9)

            ' The sum covers every pending_options row for this option on this item, not only the
            ' last one added. A count outside 0 to 10 matches no case. Then nothing is added or
            ' deleted, and the button is left with no icon because the image was cleared above.
            SQL = "SELECT SUM(qty_mod) FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & DirectCast(sender, Windows.Forms.Button).Tag
            ' The summed qty_mod is the option's current count on this item, and it picks the case
            ' below. Each case moves to the smallest allowed count above the current one. It makes
            ' one AddOptionsMultiple call per step of the gap and shows the icon for the new
            ' count. Example: allow1 and allow3 are Y and the rest N. At count 0 a tap makes one
            ' call and shows the check icon. At count 1 it makes two calls and shows iconOption3.
            ' At count 3 there is no higher allowed count, so every row is deleted and the button
            ' goes back to Unchecked. The next tap starts again from 0.
            Select Case Query.SelectInteger(SQL, 0)
                ' Case 0 is the untouched state. The first allowed count is added in full. A count
                ' of one shows the plain check icon rather than a numbered one. If no allow flag
                ' is Y, nothing is added and the tag keeps its old value.
                Case 0
                    ' The ElseIf chain runs from low to high, so the smallest allowed count wins.
                    ' In every branch the number of calls must equal the target count minus the
                    ' current count, and the icon must name the target. Otherwise the button shows
                    ' a count that pending_options does not hold.
                    If one = "Y" Then
                        ' Every call passes the same order, option, price, item, modifier and
                        ' terminal. Between the branches, only the number of calls changes.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        ' Image.FromFile keeps the file open as long as the Image lives. The
                        ' dispose at the top of the next tap on this button releases it. themePath
                        ' is joined directly to icons/, so it must already end with a path
                        ' separator.
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOptionCheck.png")
                        ' The multiples path chooses its case from the summed qty_mod, not from
                        ' this tag. It still writes the tag, so the toggle branch, the only part
                        ' of this method that reads it, finds the right state.
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf two = "Y" Then
                        ' Target two from zero: two calls, one per unit of count. The icon is the
                        ' numbered iconOption2, because only a count of one uses the check icon.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption2.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf three = "Y" Then
                        ' Target three from zero: three identical calls. Example: with a modifier
                        ' price of 0.75, each of the three calls carries 0.75.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption3.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf four = "Y" Then
                        ' Reached only when allow1, allow2 and allow3 are all something other than
                        ' Y. The count jumps from 0 straight to 4.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption4.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf five = "Y" Then
                        ' Five calls for a target of five, and the icon file name carries the same
                        ' number.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption5.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf six = "Y" Then
                        ' Six calls for a target of six. Counting the calls is the only check that
                        ' the icon and the summed qty_mod agree after the tap.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption6.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf seven = "Y" Then
                        ' The calls run in sequence. If one of them throws, the calls before it
                        ' have already run and the icon line below is not reached, so the button
                        ' stays blank from the clearing above.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption7.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf eight = "Y" Then
                        ' Reached only when allow1 through allow7 are all something other than Y.
                        ' Eight calls take the count from 0 to 8.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption8.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf nine = "Y" Then
                        ' Nine calls. The next tap on this button reads a sum of 9 and goes to
                        ' Case 9, which looks only at allow10.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption9.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf ten = "Y" Then
                        ' The last branch of the chain, reached when allow10 is the only Y flag.
                        ' Ten calls take the count from 0 to 10 in one tap. The next tap hits Case
                        ' 10 and deletes every row.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        ' Each icon name carries the count itself, from iconOption2 to
                        ' iconOption10. Each branch's file name must therefore match the number of
                        ' calls above it.
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption10.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    End If

                ' From a count of one the next step must be at least two, so allow1 is not checked
                ' again. When no higher count is allowed, the option is removed outright rather
                ' than stepped down.
                Case 1
                    ' Worked example at count 1 with allow2 = Y: one call raises the sum to 2, and
                    ' the icon becomes iconOption2.
                    If two = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption2.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf three = "Y" Then
                        ' A count that is not allowed is skipped. From 1, with allow2 not Y and
                        ' allow3 = Y, two calls bring the sum to 3 in one tap.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption3.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf four = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption4.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf five = "Y" Then
                        ' Four calls: five minus one.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption5.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf six = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption6.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf seven = "Y" Then
                        ' Six calls take the count from 1 to 7.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption7.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf eight = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption8.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf nine = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption9.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf ten = "Y" Then
                        ' From one to ten is a gap of nine, so this branch makes nine calls. The
                        ' matching branch in Case 0 makes ten.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption10.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    Else
                        'DELETE WHAT WE HAVE
                        SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & DirectCast(sender, Windows.Forms.Button).Tag
                        ' The DELETE matches only unique_id and optionID. It removes every row of
                        ' this option on this item, whatever modifier was passed when each row was
                        ' added.
                        Query.NonQuery(SQL)
                        ' Clearing the icon and marking the button Unchecked keeps it in step with
                        ' the zero count that the delete just left. The next tap then starts from
                        ' Case 0.
                        DirectCast(sender, Windows.Forms.Button).Image = Nothing
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Unchecked"
                    End If
                ' Cases 2 to 9 repeat the same pattern, each starting its chain one count higher.
                ' Each one deletes all rows when no higher count is allowed.
                Case 2
                    ' Case 2 checks allow3 first and needs one call to get there. Example: at
                    ' count 2 with allow3 not Y and allow4 = Y, the next branch makes two calls
                    ' and reaches 4.
                    If three = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption3.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf four = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption4.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    ElseIf five = "Y" Then
                        ' Three calls: five minus two.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)

                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption5.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    ElseIf six = "Y" Then
                        ' Four calls take the count from 2 to 6.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)

                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption6.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    ElseIf seven = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)

                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption7.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    ElseIf eight = "Y" Then
                        ' Six calls take the count from 2 to 8.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)

                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption8.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    ElseIf nine = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)

                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption9.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    ElseIf ten = "Y" Then
                        ' The largest step from 2: eight calls to reach 10.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)

                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption10.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    Else
                        'DELETE WHAT WE HAVE
                        SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & DirectCast(sender, Windows.Forms.Button).Tag
                        ' Reached when none of allow3 through allow10 is Y.
                        Query.NonQuery(SQL)
                        DirectCast(sender, Windows.Forms.Button).Image = Nothing
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Unchecked"
                    End If
                ' Reached at a summed count of exactly three, for instance after a Case 0 tap
                ' where allow3 was the first Y flag.
                Case 3
                    ' Example: allow3 and allow5 are Y and the rest are not. At 3, allow4 is not
                    ' Y, so the five branch below makes two calls and shows iconOption5.
                    If four = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption4.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf five = "Y" Then
                        ' Two calls: five minus three.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption5.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf six = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption6.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf seven = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption7.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf eight = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption8.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf nine = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption9.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf ten = "Y" Then
                        ' Seven calls take the count from 3 to 10.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption10.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    Else
                        'DELETE WHAT WE HAVE
                        SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & DirectCast(sender, Windows.Forms.Button).Tag
                        ' Reached when none of allow4 through allow10 is Y. With only allow1 and
                        ' allow3 set, the third tap of the class-level example lands here.
                        Query.NonQuery(SQL)
                        DirectCast(sender, Windows.Forms.Button).Image = Nothing
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Unchecked"
                    End If
                ' Case 4 looks at five through ten. In each branch the number of calls equals the
                ' target minus 4, so six takes two calls and ten takes six.
                Case 4
                    If five = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption5.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf six = "Y" Then
                        ' Two calls take the count from 4 to 6.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption6.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf seven = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption7.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf eight = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption8.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf nine = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption9.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf ten = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption10.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    Else
                        'DELETE WHAT WE HAVE
                        SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & DirectCast(sender, Windows.Forms.Button).Tag
                        ' Reached when none of allow5 through allow10 is Y.
                        Query.NonQuery(SQL)
                        DirectCast(sender, Windows.Forms.Button).Image = Nothing
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Unchecked"
                    End If
                ' Case 5 looks at six through ten. Reaching ten takes five calls.
                Case 5
                    If six = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption6.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    ElseIf seven = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption7.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    ElseIf eight = "Y" Then
                        ' Three calls: eight minus five.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption8.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    ElseIf nine = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption9.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    ElseIf ten = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption10.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    Else
                        'DELETE WHAT WE HAVE
                        SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & DirectCast(sender, Windows.Forms.Button).Tag
                        ' Reached when none of allow6 through allow10 is Y.
                        Query.NonQuery(SQL)
                        DirectCast(sender, Windows.Forms.Button).Image = Nothing
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Unchecked"
                    End If
                ' Case 6 looks at seven through ten, with gaps of one to four calls.
                Case 6
                    If seven = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption7.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf eight = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption8.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf nine = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption9.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf ten = "Y" Then
                        ' Four calls take the count from 6 to 10.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption10.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    Else
                        'DELETE WHAT WE HAVE
                        SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & DirectCast(sender, Windows.Forms.Button).Tag
                        ' Reached when none of allow7 through allow10 is Y.
                        Query.NonQuery(SQL)
                        DirectCast(sender, Windows.Forms.Button).Image = Nothing
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Unchecked"
                    End If
                ' Case 7: only eight, nine and ten remain.
                Case 7
                    If eight = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption8.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf nine = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption9.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf ten = "Y" Then
                        ' Three calls take the count from 7 to 10.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption10.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    Else
                        'DELETE WHAT WE HAVE
                        SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & DirectCast(sender, Windows.Forms.Button).Tag
                        ' Reached when none of allow8, allow9 or allow10 is Y.
                        Query.NonQuery(SQL)
                        DirectCast(sender, Windows.Forms.Button).Image = Nothing
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Unchecked"
                    End If
                ' Case 8: only nine and ten remain.
                Case 8
                    If nine = "Y" Then
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption9.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"

                    ElseIf ten = "Y" Then
                        ' Two calls take the count from 8 to 10.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption10.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    Else
                        'DELETE WHAT WE HAVE
                        SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & DirectCast(sender, Windows.Forms.Button).Tag
                        ' Reached when neither allow9 nor allow10 is Y.
                        Query.NonQuery(SQL)
                        DirectCast(sender, Windows.Forms.Button).Image = Nothing
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Unchecked"
                    End If
                ' From nine only ten is left. Without allow10, the option wraps to zero.
                Case 9
                    If ten = "Y" Then
                        ' One call moves the count from nine to ten.
                        Cart.AddOptionsMultiple(orderID, DirectCast(sender, Windows.Forms.Button).Tag, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
                        DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOption10.png")
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
                    Else
                        'DELETE WHAT WE HAVE
                        SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & DirectCast(sender, Windows.Forms.Button).Tag
                        ' With allow10 not Y, a count of nine has nowhere higher to go, so the
                        ' next tap starts again from Case 0.
                        Query.NonQuery(SQL)
                        DirectCast(sender, Windows.Forms.Button).Image = Nothing
                        DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Unchecked"
                    End If
                ' Ten is the highest count the allow flags offer, so a tap at 10 always wraps to
                ' zero by deleting every row of this option on this item.
                Case 10
                    'DELETE WHAT WE HAVE
                    SQL = "DELETE FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID = " & DirectCast(sender, Windows.Forms.Button).Tag
                    ' This DELETE needs no allow check, because no flag above allow10 is read.
                    Query.NonQuery(SQL)
                    DirectCast(sender, Windows.Forms.Button).Image = Nothing
                    ' With the tag Unchecked and no icon, the button looks the same as one that
                    ' was never tapped.
                    DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Unchecked"
            End Select
        Else
            'ACTION FOR NON-COMBINATION OPTION
            Cart.AddOptions(orderID, optionID, optionPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)

            ' Precondition: every option button has a BackgroundImage, and its Tag carries Checked
            ' or Unchecked. A button without a BackgroundImage throws a NullReferenceException
            ' here and in every branch above that sets the tag.
            If DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked" Then
                ' With a modifier active, a checked button keeps its Checked tag, so only a tap
                ' without a modifier turns it back to Unchecked. Because the icon was cleared
                ' before the branches, a checked button tapped with a modifier ends up Checked
                ' with no icon.
                If modifierType = "" Then
                    ' AddOptions has already run with the same arguments before this test, on an
                    ' unchecking tap as well as a checking one. This branch only changes how the
                    ' button looks.
                    DirectCast(sender, Windows.Forms.Button).Image = Nothing
                    ' The Else branch below tests for anything other than Checked. Setting
                    ' Unchecked sends the next tap on this button down that path, so it shows the
                    ' check icon again.
                    DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Unchecked"
                End If

            Else
                ' An unchecked button becomes checked on every tap, with or without a modifier.
                DirectCast(sender, Windows.Forms.Button).Image = Image.FromFile(My.Forms.frmLogin.Theme.themePath & "icons/iconOptionCheck.png")
                ' Only this branch and the count-one branch of Case 0 load iconOptionCheck. A
                ' toggle option never shows a numbered icon.
                DirectCast(sender, Windows.Forms.Button).BackgroundImage.Tag = "Checked"
            End If
        End If
        'shows cart
        ShowItems(dgvCart, orderID, False, False)
        ' A modifier applies to a single option tap, so modifierType is cleared here.
        ' modifierPizza is not cleared on this path, unlike the rejection path above, which clears
        ' both.
        modifierType = ""

        ' The modifier buttons go back to gray to match the cleared modifierType.
        For Each optionBtn As Button In btnModList
            ' This loop runs on every path that reaches the end, whether the option was added,
            ' stepped, deleted, or the multiples count matched no case.
            optionBtn.Tag = "btnColorGray"
            ' The theme is applied right after the style name is set, one button at a time, as in
            ' the rejection path.
            My.Forms.frmLogin.applyButtonTheme(optionBtn)
        Next
        ' CheckEnableSets runs last, after the cart grid has been redrawn and the modifier
        ' cleared, so it runs against the state this tap left. It does not run on either early
        ' exit above.
        CheckEnableSets()
    End Sub

#End Region

End Class
