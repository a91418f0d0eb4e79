''' <summary>
''' Shows a menu item's name, price and notes, and fills the flwIngredients flow panel with one flat
''' button per inventory ingredient the item uses. The constructor loads the header labels and then
''' runs three populate passes. The first covers the item's own ingredients and those of its 'I'
''' option sets, the second each 'S' option set, and the third each 'W' option set. Each option-set
''' pass adds a header button followed by hidden ingredient rows that share its integer Tag, and the
''' header's click handler shows or hides the rows in its own list that carry that Tag. The passes
''' share the fields mSQL, mConn, mCommand and mReader, so they run one after another, never nested.
''' </summary>
Public Class frmItemInfo
#Region "Variables"
    ''' <summary>
    ''' Set once by the constructor and concatenated into every item-level query below.
    ''' </summary>
    Private mItemID As Integer
    ''' <summary>
    ''' A field initializer, so this object exists before the constructor body issues its first
    ''' lookup through it.
    ''' </summary>
    Private mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    ''' <summary>
    ''' Reused by every method and overwritten by the per-row lookups inside the loops, so when an
    ''' outer Catch logs it the text may be the last inner lookup rather than the outer query.
    ''' </summary>
    Private mSQL As String
    Private mConn As SqlClient.SqlConnection
    Private mCommand As SqlClient.SqlCommand
    Private mReader As SqlClient.SqlDataReader
    Public formMain As frmMain
    ''' <summary>
    ''' Hidden rows from PopulateTypes. They are kept apart from btnListQty because PopulateTypes
    ''' and PopulateTypesQty both start their Tag counter at 0, so without separate lists ClickType
    ''' and ClickTypeQty would toggle each other's rows.
    ''' </summary>
    Private btnList As New List(Of Button)
    Private btnListQty As New List(Of Button)
#End Region
#Region "New"
    ''' <summary>
    ''' Controls appear in the flow panel in the order they are added, so the populate calls at the
    ''' end fix the panel's order: plain ingredients first, then 'S' sets, then 'W' sets.
    ''' </summary>
    Public Sub New(ByVal itemID As Integer)
        InitializeComponent()
        frmLogin.setFormBackground(Me, False)
        frmLogin.applyTheme(Me.Controls)
        mItemID = itemID
        mSQL = "SELECT item_name, item_price, notes, item_desc FROM menu_items WHERE item_id = " & mItemID
        ' Each lookup below runs the same SELECT again and passes a different column index: 0 for
        ' the name, 1 for the price, 3 and 2 for the notes text.
        lblName.Text = mQuery.SelectString(mSQL, 0)
        ' The "c" format gives a currency string for the current culture, for example 4.5 becomes
        ' "$4.50" under en-US.
        lblPrice.Text = Format(mQuery.SelectDecimal(mSQL, 1), "c")
        ' item_desc (column 3) comes first, then a space, then notes (column 2).
        txtNotes.Text = mQuery.SelectString(mSQL, 3) & " " & mQuery.SelectString(mSQL, 2)
        PopulateIngredients()
        PopulateTypes()
        PopulateTypesQty()
    End Sub
#End Region
#Region "Buttons"
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Unlike Button1, this close leaves formMain.showInfo unchanged.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
#End Region
#Region "Populate"
    ''' <summary>
    ''' Adds rows in two passes. The first reads ingredients linked to the item directly. The second
    ''' reads ingredients of the options in the item's 'I' option sets. Both sets of rows stay
    ''' visible and get no click handler.
    ''' </summary>
    Public Sub PopulateIngredients()
        mSQL = "SELECT inventory_item, amount, unit_id FROM inventory_item2item WHERE item_id = " & mItemID
        mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
        Try
            'populate start here
            mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            ' The reader stays open across the whole loop while each row triggers extra lookups
            ' through mQuery.
            mReader = mCommand.ExecuteReader()
            Dim tempBtn As Button
            While mReader.Read
                'this is the ingredients by item
                tempBtn = New Button
                With tempBtn
                    .Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
                    .FlatAppearance.BorderSize = 0
                    .FlatStyle = FlatStyle.Flat
                    .Size = New Size(506, 35)
                    .BackgroundImageLayout = ImageLayout.None
                    .TextAlign = ContentAlignment.MiddleLeft
                    ' Overwriting mSQL does not affect the open reader, whose command already
                    ' holds its text.
                    mSQL = "SELECT item_name, unit_type FROM inventory_items WHERE item_id = " & mReader.GetValue(0)
                    Dim iName As String = mQuery.SelectString(mSQL, 0)
                    Dim unitType As String = mQuery.SelectString(mSQL, 1)
                    Dim unitTable As String
                    ' unit_type picks the table that holds the unit abbreviation: L for liquid
                    ' volume, Q for quantity, D for dry volume.
                    If unitType = "L" Then   'liquid
                        unitTable = "inventory_units_vol_liquid"
                    ElseIf unitType = "Q" Then
                        unitTable = "inventory_units_qty"
                    ElseIf unitType = "D" Then
                        unitTable = "inventory_units_vol_dry"
                    End If
                    ' Column 2 of the ingredient row is the unit_id looked up in the chosen table.
                    Dim strSQL As String = "SELECT abbr FROM " & unitTable & " WHERE unit_id = " & mReader.GetValue(2)
                    Dim uName As String = mQuery.SelectString(strSQL, 0)
                    ' Four-space indent, then amount, abbreviation and name. For example, amount
                    ' 2, abbr "oz" and name "Syrup" give "    2 oz Syrup".
                    .Text = "    " & mReader.GetValue(1) & " " & uName & " " & iName
                End With
                flwIngredients.Controls.Add(tempBtn)
            End While
            ' Cleanup happens here only on success; the Catch below logs and disposes the
            ' connection instead.
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ' Logs the exception together with whatever query text mSQL holds at that moment.
            ErrorLog.AppEventLog(ex, mSQL)
            mConn.Dispose()
        End Try

        ' The nested subqueries walk from the item to its linked option sets, keep only type 'I',
        ' then take those sets' options and their ingredient rows.
        mSQL = "SELECT inventory_item, amount, unit_id FROM inventory_item2option WHERE option_id IN " & _
                "(SELECT option_id FROM menu_options WHERE optionset_id IN " & _
                "(SELECT optionset_id FROM menu_optionsets WHERE type = 'I' AND optionset_id IN " & _
                "(SELECT optionset_id FROM menu_item2optionset WHERE item_id = " & mItemID & ")))"
        mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
        Try
            'populate start here
            mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            Dim tempBtn As Button
            While mReader.Read
                tempBtn = New Button
                With tempBtn
                    .Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
                    .FlatAppearance.BorderSize = 0
                    .FlatStyle = FlatStyle.Flat
                    .Size = New Size(506, 35)
                    .BackgroundImageLayout = ImageLayout.None
                    .TextAlign = ContentAlignment.MiddleLeft
                    mSQL = "SELECT item_name, unit_type FROM inventory_items WHERE item_id = " & mReader.GetValue(0)
                    Dim iName As String = mQuery.SelectString(mSQL, 0)
                    Dim unitType As String = mQuery.SelectString(mSQL, 1)
                    Dim unitTable As String
                    If unitType = "L" Then   'liquid
                        unitTable = "inventory_units_vol_liquid"
                    ElseIf unitType = "Q" Then
                        unitTable = "inventory_units_qty"
                    ElseIf unitType = "D" Then
                        unitTable = "inventory_units_vol_dry"
                    End If
                    mSQL = "SELECT abbr FROM " & unitTable & " WHERE unit_id = " & mReader.GetValue(2)
                    Dim uName As String = mQuery.SelectString(mSQL, 0)
                    ' GetDecimal needs the amount column to be a decimal. Any other type throws
                    ' here, the Catch logs it, and the remaining rows of this pass are skipped.
                    .Text = "    " & mReader.GetDecimal(1) & " " & uName & " " & iName
                End With
                flwIngredients.Controls.Add(tempBtn)
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, mSQL)
            mConn.Dispose()
        End Try


    End Sub
#End Region
#Region "Click Type"
    ''' <summary>
    ''' The header's expanded state is stored on its BackgroundImage.Tag, 0 for collapsed and 1 for
    ''' expanded. The comparison with 0 relies on late binding, since Tag is an Object.
    ''' </summary>
    Public Sub ClickType(ByVal sender As Object, ByVal e As EventArgs)
        Dim tempBtn As Button
        If CType(sender, Button).BackgroundImage.Tag = 0 Then
            ' Each My.Resources image access returns a new image object, so the state Tag must be
            ' written after the swap, onto the new image.
            CType(sender, Button).BackgroundImage = My.Resources.recipe_minus
            CType(sender, Button).BackgroundImage.Tag = 1
            For Each tempBtn In btnList
                With tempBtn
                    ' Matches rows by the header's Tag. For example, header Tag 1 shows every row
                    ' added while the populate counter was 1.
                    If .Tag = CType(sender, Button).Tag Then
                        .Visible = True
                    End If
                End With
            Next
        Else
            CType(sender, Button).BackgroundImage = My.Resources.recipe_plus
            CType(sender, Button).BackgroundImage.Tag = 0
            For Each tempBtn In btnList
                With tempBtn
                    If .Tag = CType(sender, Button).Tag Then
                        .Visible = False
                    End If
                End With
            Next
        End If
    End Sub
#End Region
#Region "Populate Type"
    ''' <summary>
    ''' For each 'S' option set linked to the item, adds a "(Choice of 1)" header and then hidden
    ''' rows for the ingredients of every option in that set.
    ''' </summary>
    Public Sub PopulateTypes()
        Dim count As Integer = 0
        mSQL = "SELECT optionset_name, optionset_id FROM menu_optionsets WHERE type = 'S' AND optionset_id IN (SELECT optionset_id FROM menu_item2optionset WHERE item_id = " & mItemID & ")"
        mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
        Try
            'populate item types start here
            mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            Dim tempBtn As Button
            ' The sub-query below uses its own connection, mConnSub, because a SqlConnection
            ' cannot run a second command while this reader is still open on mConn.
            While mReader.Read
                tempBtn = New Button
                With tempBtn
                    .Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
                    .FlatAppearance.BorderSize = 0
                    .FlatStyle = FlatStyle.Flat
                    .Size = New Size(506, 35)
                    .TextAlign = ContentAlignment.MiddleLeft
                    .Text = "        " & mReader.GetString(0) & vbNewLine & "        (Choice of 1)"
                    ' The header and the rows added after it share count, which only increments
                    ' once that set's rows are done: the first set is 0, the second 1, and so on.
                    .Tag = count
                    .BackgroundImage = My.Resources.recipe_plus
                    .BackgroundImageLayout = ImageLayout.None
                    ' The starting state 0 matches the plus image, so the first click expands.
                    .BackgroundImage.Tag = 0
                End With
                ' Every header gets the same handler; ClickType tells headers apart only by their
                ' Tag.
                AddHandler tempBtn.Click, AddressOf ClickType
                flwIngredients.Controls.Add(tempBtn)
                'sub
                Dim mConnSub As New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
                ' Reads the ingredients of all options in this set, not one chosen option.
                Dim mSQL_Sub As String = "SELECT inventory_item, amount, unit_id FROM inventory_item2option WHERE option_id IN (SELECT option_id FROM menu_options WHERE optionset_id = " & mReader.GetValue(1) & ")"
                Try
                    mConnSub.Open()
                    Dim mCommandSub As New SqlClient.SqlCommand(mSQL_Sub, mConnSub)
                    Dim mReaderSub As SqlClient.SqlDataReader = mCommandSub.ExecuteReader()
                    Dim tempBtnSub As Button
                    While mReaderSub.Read
                        tempBtnSub = New Button
                        With tempBtnSub
                            .Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
                            .FlatAppearance.BorderSize = 0
                            .FlatStyle = FlatStyle.Flat
                            .Size = New Size(506, 35)
                            .TextAlign = ContentAlignment.MiddleLeft
                            ' Hidden until the header is clicked; they are added right after their
                            ' header so they open beneath it.
                            .Visible = False
                            .Tag = count
                            mSQL = "SELECT item_name, unit_type FROM inventory_items WHERE item_id = " & mReaderSub.GetValue(0)
                            Dim iName As String = mQuery.SelectString(mSQL, 0)
                            Dim unitType As String = mQuery.SelectString(mSQL, 1)
                            Dim unitTable As String
                            If unitType = "L" Then   'liquid
                                unitTable = "inventory_units_vol_liquid"
                            ElseIf unitType = "Q" Then
                                unitTable = "inventory_units_qty"
                            ElseIf unitType = "D" Then
                                unitTable = "inventory_units_vol_dry"
                            End If
                            mSQL = "SELECT abbr FROM " & unitTable & " WHERE unit_id = " & mReaderSub.GetValue(2)
                            Dim uName As String = mQuery.SelectString(mSQL, 0)
                            .Text = "        " & mReaderSub.GetDecimal(1) & " " & uName & " " & iName
                        End With
                        ' Listing the row here is what lets ClickType find it; panel membership
                        ' alone is not enough.
                        btnList.Add(tempBtnSub)
                        flwIngredients.Controls.Add(tempBtnSub)
                    End While
                    mReaderSub.Close()
                    mCommandSub.Dispose()
                    mConnSub.Close()
                    mConnSub.Dispose()
                Catch ex As Exception
                    ' A failure in one set logs and drops that set's remaining rows, but the outer
                    ' loop moves on and count still increments, so later tags stay aligned with
                    ' their headers.
                    ErrorLog.AppEventLog(ex, mSQL_Sub)
                    mConnSub.Dispose()
                End Try
                count += 1
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ' A failure in the outer query or loop ends this pass; headers already added stay in
            ' the panel.
            ErrorLog.AppEventLog(ex, mSQL)
            mConn.Dispose()
        End Try
    End Sub
#End Region
#Region "Click Type Qty"
    ''' <summary>
    ''' Same toggle as ClickType, but over btnListQty, so only rows from PopulateTypesQty react.
    ''' </summary>
    Public Sub ClickTypeQty(ByVal sender As Object, ByVal e As EventArgs)
        Dim tempBtn As Button
        If CType(sender, Button).BackgroundImage.Tag = 0 Then
            CType(sender, Button).BackgroundImage = My.Resources.recipe_minus
            CType(sender, Button).BackgroundImage.Tag = 1
            For Each tempBtn In btnListQty
                With tempBtn
                    If .Tag = CType(sender, Button).Tag Then
                        .Visible = True
                    End If
                End With
            Next
        Else
            CType(sender, Button).BackgroundImage = My.Resources.recipe_plus
            CType(sender, Button).BackgroundImage.Tag = 0
            For Each tempBtn In btnListQty
                With tempBtn
                    If .Tag = CType(sender, Button).Tag Then
                        .Visible = False
                    End If
                End With
            Next
        End If
    End Sub
#End Region
#Region "PopulateTypesQty"
    ''' <summary>
    ''' Same layout as PopulateTypes for 'W' option sets, also reading the set's quantity column for
    ''' the header text.
    ''' </summary>
    Public Sub PopulateTypesQty()
        Dim count As Integer = 0
        mSQL = "SELECT optionset_name, optionset_id, quantity FROM menu_optionsets WHERE type = 'W' AND optionset_id IN (SELECT optionset_id FROM menu_item2optionset WHERE item_id = " & mItemID & ")"
        mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
        Try
            'populate item types start here
            mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            Dim tempBtn As Button
            While mReader.Read
                tempBtn = New Button
                With tempBtn
                    .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                    .FlatAppearance.BorderSize = 0
                    .FlatStyle = FlatStyle.Flat
                    .Size = New Size(506, 35)
                    .TextAlign = ContentAlignment.MiddleLeft
                    ' For example, name "Sides" and quantity 2 give "        Sides" followed by a
                    ' second line "(Choice of Type for 2)". That second line has no indent, unlike
                    ' PopulateTypes.
                    .Text = "        " & mReader.GetString(0) & vbNewLine & "(Choice of Type for " & mReader.GetValue(2) & ")"
                    ' count restarts at 0 here, so these tags repeat values used by PopulateTypes;
                    ' btnListQty keeps the two groups apart.
                    .Tag = count
                    .BackgroundImage = My.Resources.recipe_plus
                    .BackgroundImageLayout = ImageLayout.None
                    .BackgroundImage.Tag = 0
                End With
                AddHandler tempBtn.Click, AddressOf ClickTypeQty
                flwIngredients.Controls.Add(tempBtn)
                'sub
                Dim mConnSub As New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
                Dim mSQL_Sub As String = "SELECT inventory_item, amount, unit_id FROM inventory_item2option WHERE option_id IN (SELECT option_id FROM menu_options WHERE optionset_id = " & mReader.GetValue(1) & ")"
                Try
                    mConnSub.Open()
                    Dim mCommandSub As New SqlClient.SqlCommand(mSQL_Sub, mConnSub)
                    Dim mReaderSub As SqlClient.SqlDataReader = mCommandSub.ExecuteReader()
                    Dim tempBtnSub As Button
                    While mReaderSub.Read
                        tempBtnSub = New Button
                        With tempBtnSub
                            .Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
                            .FlatAppearance.BorderSize = 0
                            .FlatStyle = FlatStyle.Flat
                            .Size = New Size(506, 35)
                            .TextAlign = ContentAlignment.MiddleLeft
                            .Visible = False
                            .Tag = count
                            mSQL = "SELECT item_name, unit_type FROM inventory_items WHERE item_id = " & mReaderSub.GetValue(0)
                            Dim iName As String = mQuery.SelectString(mSQL, 0)
                            Dim unitType As String = mQuery.SelectString(mSQL, 1)
                            Dim unitTable As String
                            If unitType = "L" Then   'liquid
                                unitTable = "inventory_units_vol_liquid"
                            ElseIf unitType = "Q" Then
                                unitTable = "inventory_units_qty"
                            ElseIf unitType = "D" Then
                                unitTable = "inventory_units_vol_dry"
                            End If
                            mSQL = "SELECT abbr FROM " & unitTable & " WHERE unit_id = " & mReaderSub.GetValue(2)
                            Dim uName As String = mQuery.SelectString(mSQL, 0)
                            .Text = "        " & mReaderSub.GetDecimal(1) & " " & uName & " " & iName
                        End With
                        ' Only this list is scanned by ClickTypeQty.
                        btnListQty.Add(tempBtnSub)
                        flwIngredients.Controls.Add(tempBtnSub)
                    End While
                    mReaderSub.Close()
                    mCommandSub.Dispose()
                    mConnSub.Close()
                    mConnSub.Dispose()
                Catch ex As Exception
                    ErrorLog.AppEventLog(ex, mSQL_Sub)
                    mConnSub.Dispose()
                End Try
                count += 1
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, mSQL)
            mConn.Dispose()
        End Try
    End Sub

#End Region
#Region "MoveScrollPanel"
    ''' <summary>
    ''' Above 10, subtracts 10 twice, with the second step clamped at 0: 35 goes to 25 then 15, and
    ''' 15 goes to 5 then 0. At 10 or below it jumps straight to 0.
    ''' </summary>
    Private Sub Button215_Click(sender As Object, e As EventArgs) Handles Button215.Click
        If flwIngredients.VerticalScroll.Value > 10 Then
            flwIngredients.VerticalScroll.Value = flwIngredients.VerticalScroll.Value - 10
            flwIngredients.VerticalScroll.Value = Math.Max(0, flwIngredients.VerticalScroll.Value - 10)
        Else
            flwIngredients.VerticalScroll.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Each press scrolls down two steps of 10 pixels, up to the maximum. Example: 30 becomes 50.
    ''' </summary>
    Private Sub Button204_Click(sender As Object, e As EventArgs) Handles Button204.Click
        flwIngredients.VerticalScroll.Value = Math.Min(flwIngredients.VerticalScroll.Maximum, flwIngredients.VerticalScroll.Value + 10)
        flwIngredients.VerticalScroll.Value = Math.Min(flwIngredients.VerticalScroll.Maximum, flwIngredients.VerticalScroll.Value + 10)
    End Sub
#End Region

    ''' <summary>
    ''' formMain is a public field this class never assigns, so the caller must set it before this
    ''' click or the next line throws NullReferenceException.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Clears the main form's showInfo flag before closing with OK, which Button6 does not do.
        formMain.showInfo = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
