' Loads ten rows of menu_price_levels into ten fixed groups of controls when the form opens, and
' writes all ten back when Button1 is clicked. Row N (level_id N) belongs to txtNameN, txtAbbN,
' txtPriceN and cmbTypeN, and that shared number is the only link between a row and its controls.
' Both handlers use the same Query object and the shared SQL field. Button2 closes without
' writing, so edits are stored only through Button1.
Imports MELRATRA
Public Class frmMenu_PriceLevels
    ''' <summary>
    ''' Field initializers run before the body of New, so the connection string and the Query object
    ''' built from it already exist when Load fires.
    ''' </summary>
    Dim myConnString As String = CStr(MELRATRA.Security.returnConnStr(""))
    ''' <summary>
    ''' Holds only the statement being run; each handler assigns it before every use, so nothing
    ''' carries over between handlers.
    ''' </summary>
    Dim SQL As String
    Dim Query As New MELRATRA.Query(myConnString)

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because the form and its controls, which are passed here
        ' and on the next line, are created there.
        frmLogin.setFormBackground(Me, False)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    ''' <summary>
    ''' Handles MyBase.Load ties this to this form's Load event whatever its name. For each id from
    ''' 1 to 10 it issues the same SELECT four times, once per column index, and fills that id's
    ''' controls.
    ''' </summary>
    Private Sub frmMenu_Modifiers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For i = 1 To 10
            ' The id goes into the statement as quoted text, so i = 3 gives WHERE level_id = '3'.
            SQL = "SELECT level_name, pretext, auto_pricing, pricing_type FROM menu_price_levels WHERE level_id = '" & i & "'"
            Select Case i
                Case 1
                    ' Column indices follow the SELECT list (0 level_name, 1 pretext, 2
                    ' auto_pricing, 3 pricing_type), which is why index 1 fills the Abb box and
                    ' index 0 the Name box.
                    txtAbb1.Text = Query.SelectString(SQL, 1)
                    txtName1.Text = Query.SelectString(SQL, 0)
                    txtPrice1.Text = Query.SelectString(SQL, 2)
                    ' Only an exact "P" picks the first combo entry; any other returned value
                    ' picks the second. Because saving maps the second entry to "T", a stored
                    ' value such as "X" loads as entry 1 and is written back as "T".
                    If Query.SelectString(SQL, 3) = "P" Then
                        cmbType1.SelectedIndex = 0
                    Else
                        cmbType1.SelectedIndex = 1
                    End If
                Case 2
                    txtAbb2.Text = Query.SelectString(SQL, 1)
                    txtName2.Text = Query.SelectString(SQL, 0)
                    txtPrice2.Text = Query.SelectString(SQL, 2)
                    If Query.SelectString(SQL, 3) = "P" Then
                        cmbType2.SelectedIndex = 0
                    Else
                        cmbType2.SelectedIndex = 1
                    End If
                Case 3
                    txtAbb3.Text = Query.SelectString(SQL, 1)
                    txtName3.Text = Query.SelectString(SQL, 0)
                    txtPrice3.Text = Query.SelectString(SQL, 2)
                    If Query.SelectString(SQL, 3) = "P" Then
                        cmbType3.SelectedIndex = 0
                    Else
                        cmbType3.SelectedIndex = 1
                    End If
                Case 4
                    txtAbb4.Text = Query.SelectString(SQL, 1)
                    txtName4.Text = Query.SelectString(SQL, 0)
                    txtPrice4.Text = Query.SelectString(SQL, 2)
                    If Query.SelectString(SQL, 3) = "P" Then
                        cmbType4.SelectedIndex = 0
                    Else
                        cmbType4.SelectedIndex = 1
                    End If
                Case 5
                    txtAbb5.Text = Query.SelectString(SQL, 1)
                    txtName5.Text = Query.SelectString(SQL, 0)
                    txtPrice5.Text = Query.SelectString(SQL, 2)
                    If Query.SelectString(SQL, 3) = "P" Then
                        cmbType5.SelectedIndex = 0
                    Else
                        cmbType5.SelectedIndex = 1
                    End If
                Case 6
                    txtAbb6.Text = Query.SelectString(SQL, 1)
                    txtName6.Text = Query.SelectString(SQL, 0)
                    txtPrice6.Text = Query.SelectString(SQL, 2)
                    If Query.SelectString(SQL, 3) = "P" Then
                        cmbType6.SelectedIndex = 0
                    Else
                        cmbType6.SelectedIndex = 1
                    End If
                Case 7
                    txtAbb7.Text = Query.SelectString(SQL, 1)
                    txtName7.Text = Query.SelectString(SQL, 0)
                    txtPrice7.Text = Query.SelectString(SQL, 2)
                    If Query.SelectString(SQL, 3) = "P" Then
                        cmbType7.SelectedIndex = 0
                    Else
                        cmbType7.SelectedIndex = 1
                    End If
                Case 8
                    txtAbb8.Text = Query.SelectString(SQL, 1)
                    txtName8.Text = Query.SelectString(SQL, 0)
                    txtPrice8.Text = Query.SelectString(SQL, 2)
                    If Query.SelectString(SQL, 3) = "P" Then
                        cmbType8.SelectedIndex = 0
                    Else
                        cmbType8.SelectedIndex = 1
                    End If
                Case 9
                    txtAbb9.Text = Query.SelectString(SQL, 1)
                    txtName9.Text = Query.SelectString(SQL, 0)
                    txtPrice9.Text = Query.SelectString(SQL, 2)
                    If Query.SelectString(SQL, 3) = "P" Then
                        cmbType9.SelectedIndex = 0
                    Else
                        cmbType9.SelectedIndex = 1
                    End If
                Case 10
                    txtAbb10.Text = Query.SelectString(SQL, 1)
                    txtName10.Text = Query.SelectString(SQL, 0)
                    txtPrice10.Text = Query.SelectString(SQL, 2)
                    If Query.SelectString(SQL, 3) = "P" Then
                        cmbType10.SelectedIndex = 0
                    Else
                        cmbType10.SelectedIndex = 1
                    End If
            End Select
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' This starting "T" is never written as it stands, since each block below sets pricingType
        ' in both branches before its UPDATE.
        Dim pricingType As String = "T"

        ' Entry 0 maps to "P" and anything else to "T", so a combo with no selection
        ' (SelectedIndex -1) also saves "T".
        If cmbType1.SelectedIndex = 0 Then
            pricingType = "P"
        Else
            pricingType = "T"
        End If

        ' Doubling single quotes keeps each literal closed, so Chef's is sent as Chef''s.
        ' auto_pricing is sent as quoted text exactly as typed. An UPDATE whose level_id has no
        ' row changes nothing and adds no row.
        SQL = "UPDATE menu_price_levels SET level_name = '" & txtName1.Text.Replace("'", "''") & "', pretext = '" & txtAbb1.Text.Replace("'", "''") & "', auto_pricing = '" & txtPrice1.Text.Replace("'", "''") & "', pricing_type = '" & pricingType & "' WHERE level_id = '1'"
        ' The ten updates run one at a time in id order, so when id 10 is written ids 1 to 9 are
        ' already stored.
        Query.NonQuery(SQL)

        If cmbType2.SelectedIndex = 0 Then
            pricingType = "P"
        Else
            pricingType = "T"
        End If

        SQL = "UPDATE menu_price_levels SET level_name = '" & txtName2.Text.Replace("'", "''") & "', pretext = '" & txtAbb2.Text.Replace("'", "''") & "', auto_pricing = '" & txtPrice2.Text.Replace("'", "''") & "', pricing_type = '" & pricingType & "' WHERE level_id = '2'"
        Query.NonQuery(SQL)

        If cmbType3.SelectedIndex = 0 Then
            pricingType = "P"
        Else
            pricingType = "T"
        End If

        SQL = "UPDATE menu_price_levels SET level_name = '" & txtName3.Text.Replace("'", "''") & "', pretext = '" & txtAbb3.Text.Replace("'", "''") & "', auto_pricing = '" & txtPrice3.Text.Replace("'", "''") & "', pricing_type = '" & pricingType & "' WHERE level_id = '3'"
        Query.NonQuery(SQL)

        If cmbType4.SelectedIndex = 0 Then
            pricingType = "P"
        Else
            pricingType = "T"
        End If

        SQL = "UPDATE menu_price_levels SET level_name = '" & txtName4.Text.Replace("'", "''") & "', pretext = '" & txtAbb4.Text.Replace("'", "''") & "', auto_pricing = '" & txtPrice4.Text.Replace("'", "''") & "', pricing_type = '" & pricingType & "' WHERE level_id = '4'"
        Query.NonQuery(SQL)

        If cmbType5.SelectedIndex = 0 Then
            pricingType = "P"
        Else
            pricingType = "T"
        End If

        SQL = "UPDATE menu_price_levels SET level_name = '" & txtName5.Text.Replace("'", "''") & "', pretext = '" & txtAbb5.Text.Replace("'", "''") & "', auto_pricing = '" & txtPrice5.Text.Replace("'", "''") & "', pricing_type = '" & pricingType & "' WHERE level_id = '5'"
        Query.NonQuery(SQL)

        If cmbType6.SelectedIndex = 0 Then
            pricingType = "P"
        Else
            pricingType = "T"
        End If

        SQL = "UPDATE menu_price_levels SET level_name = '" & txtName6.Text.Replace("'", "''") & "', pretext = '" & txtAbb6.Text.Replace("'", "''") & "', auto_pricing = '" & txtPrice6.Text.Replace("'", "''") & "', pricing_type = '" & pricingType & "' WHERE level_id = '6'"
        Query.NonQuery(SQL)

        If cmbType7.SelectedIndex = 0 Then
            pricingType = "P"
        Else
            pricingType = "T"
        End If

        SQL = "UPDATE menu_price_levels SET level_name = '" & txtName7.Text.Replace("'", "''") & "', pretext = '" & txtAbb7.Text.Replace("'", "''") & "', auto_pricing = '" & txtPrice7.Text.Replace("'", "''") & "', pricing_type = '" & pricingType & "' WHERE level_id = '7'"
        Query.NonQuery(SQL)

        If cmbType8.SelectedIndex = 0 Then
            pricingType = "P"
        Else
            pricingType = "T"
        End If

        SQL = "UPDATE menu_price_levels SET level_name = '" & txtName8.Text.Replace("'", "''") & "', pretext = '" & txtAbb8.Text.Replace("'", "''") & "', auto_pricing = '" & txtPrice8.Text.Replace("'", "''") & "', pricing_type = '" & pricingType & "' WHERE level_id = '8'"
        Query.NonQuery(SQL)

        If cmbType9.SelectedIndex = 0 Then
            pricingType = "P"
        Else
            pricingType = "T"
        End If

        SQL = "UPDATE menu_price_levels SET level_name = '" & txtName9.Text.Replace("'", "''") & "', pretext = '" & txtAbb9.Text.Replace("'", "''") & "', auto_pricing = '" & txtPrice9.Text.Replace("'", "''") & "', pricing_type = '" & pricingType & "' WHERE level_id = '9'"
        Query.NonQuery(SQL)

        If cmbType10.SelectedIndex = 0 Then
            pricingType = "P"
        Else
            pricingType = "T"
        End If

        ' Same pattern as the blocks above; only the control number and the quoted id change.
        SQL = "UPDATE menu_price_levels SET level_name = '" & txtName10.Text.Replace("'", "''") & "', pretext = '" & txtAbb10.Text.Replace("'", "''") & "', auto_pricing = '" & txtPrice10.Text.Replace("'", "''") & "', pricing_type = '" & pricingType & "' WHERE level_id = '10'"
        Query.NonQuery(SQL)

        ' Reached only after all ten NonQuery calls have returned.
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Closes without writing anything, so edits in the boxes are dropped and the next opening
        ' reloads from the table.
        Me.Close()
    End Sub
End Class
