' Adds menu options to the current order from the restaurant screen, with an optional modifier.
' ClickMod toggles the shared modifierType to the clicked modifier button's text and highlights
' that button orange. ClickIngredient then reads that selection to choose which price columns to
' query, adds the option to the cart, redraws the cart grid and toggles the button's check icon.
' It then clears the selection, so a chosen modifier applies to only the next ingredient click.
Option Explicit On
Imports MELRATRA

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    '/////////////////////////// RESTAURANT ////////////////////////////

#Region "Modifiers"
    Private Sub ClickIngredient(sender As Object, e As System.EventArgs)
        ' The ingredient button's Tag holds the option_id that is used for pricing and for the
        ' cart entry.
        Dim itemOptionID As Integer = CType(sender, System.Windows.Forms.Button).Tag
        'Price of item by option
        Dim itemPrice As Decimal
        'Column name for specific option
        Dim column_name As String = "option_price"
        If modifierType <> "" Then
            SQL = "SELECT modifier_id FROM menu_modifiers WHERE modifier_abb = '" & Replace(modifierType, "'", "''") & "'"
            ' The modifier's id picks a numbered column pair; for example, id 3 selects "mod3,
            ' hasMod3". Any result outside 1 to 12 leaves the plain option_price column.
            Select Case Query.SelectInteger(SQL, 0)
                Case 1
                    column_name = "mod1, hasMod1"
                Case 2
                    column_name = "mod2, hasMod2"
                Case 3
                    column_name = "mod3, hasMod3"
                Case 4
                    column_name = "mod4, hasMod4"
                Case 5
                    column_name = "mod5, hasMod5"
                Case 6
                    column_name = "mod6, hasMod6"
                Case 7
                    column_name = "mod7, hasMod7"
                Case 8
                    column_name = "mod8, hasMod8"
                Case 9
                    column_name = "mod9, hasMod9"
                Case 10
                    column_name = "mod10, hasMod10"
                Case 11
                    column_name = "mod11, hasMod11"
                Case 12
                    column_name = "mod12, hasMod12"
            End Select
        End If
        ' This runs after the lookup, so "NO" is never itself looked up. It is what the cart
        ' records when no modifier was chosen.
        If modifierType = "" Then modifierType = "NO"
        SQL = "SELECT " & column_name & " FROM menu_options WHERE option_id = '" & CStr(itemOptionID) & "'"
        itemPrice = Query.SelectDecimal(SQL, 0)
        Cart.AddOptions(CInt(orderID), itemOptionID, itemPrice, uniqueID, modifierType, modifierPizza, My.Settings.terminal, 0)
        ShowItems(dgvCart, orderID, False, False)
        ' The background image's Tag tracks the checked state. A checked button loses its check
        ' only on a plain click, while a modified click keeps it checked.
        If CType(sender, System.Windows.Forms.Button).BackgroundImage.Tag = "Checked" Then
            If modifierType = "NO" Then
                Dim oldImage As Image = CType(sender, System.Windows.Forms.Button).Image
                CType(sender, System.Windows.Forms.Button).Image = Nothing
                ' An image loaded with Image.FromFile holds its file until it is disposed.
                If oldImage IsNot Nothing Then oldImage.Dispose()
                CType(sender, System.Windows.Forms.Button).BackgroundImage.Tag = "Unchecked"
            End If
        Else
            CType(sender, System.Windows.Forms.Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOptionCheck.png")
            CType(sender, System.Windows.Forms.Button).BackgroundImage.Tag = "Checked"
        End If
        ' Grey all modifier buttons and reset the selection after each ingredient click.
        modifierType = ""
        For Each btnMod As System.Windows.Forms.Button In btnModList
            btnMod.Tag = "btnColorGray"
            frmLogin.applyButtonTheme(btnMod)
        Next
    End Sub
    Private Sub ClickMod(sender As Object, e As System.EventArgs) Handles btnMod1.Click, btnMod2.Click, btnMod3.Click, btnMod4.Click, btnMod5.Click, btnMod6.Click _
        , btnMod7.Click, btnMod8.Click, btnMod9.Click, btnMod10.Click, btnMod11.Click, btnMod12.Click
        'Resets color
        For Each btnMod As System.Windows.Forms.Button In btnModList
            btnMod.Tag = "btnColorGray"
        Next
        ' Clicking the already selected modifier again clears the selection.
        If modifierType <> CType(sender, System.Windows.Forms.Button).Text Then
            'Only highlights it
            CType(sender, System.Windows.Forms.Button).Tag = "btnColorOrange"
            modifierType = CType(sender, System.Windows.Forms.Button).Text
        Else
            CType(sender, System.Windows.Forms.Button).Tag = "btnColorGray"
            modifierType = ""
        End If
        ' The theme is applied only after every Tag is set, so each button shows its final colour.
        For Each btnMod As System.Windows.Forms.Button In btnModList
            frmLogin.applyButtonTheme(btnMod)
        Next
    End Sub
#End Region

End Class
