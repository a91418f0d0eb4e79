''' <summary>
''' Edits twelve fixed menu modifier rows (ids 1 to 12) and one print-priority setting through a
''' grid of numbered text boxes. On load, each row's name, abbreviation and print priority are read
''' into txtNameN, txtAbbN and txtPrintN, and the setting into txtNoModPrint. Button1 writes every
''' box back with one UPDATE per row, then one for the setting, and closes the form. Button2 closes
''' without writing. Every statement goes through the shared SQL field and the Query object built
''' from myConnString when the form is constructed.
''' </summary>
Public Class frmMenu_Modifiers

    ' *****************************************************************
    ' OnLoad
    ' *****************************************************************
    Private Sub frmMenu_Modifiers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The loop counter picks the set of boxes by its number suffix. Adding a thirteenth
        ' modifier needs both a new Case here and a new UPDATE in Button1_Click.
        For i = 1 To 12
            ' The id is written into a quoted literal, so i = 3 gives WHERE modifier_id = '3'.
            SQL = "SELECT modifier_name, modifier_abb, print_priority FROM menu_modifiers WHERE modifier_id = '" & i & "'"

            Select Case i
                Case 1
                    ' The second argument is a column index into the select list: 0 is
                    ' modifier_name, 1 is modifier_abb and 2 is print_priority. Each box's value
                    ' comes from its own SelectString call on the same SQL text.
                    txtAbb1.Text = Query.SelectString(SQL, 1)
                    txtName1.Text = Query.SelectString(SQL, 0)
                    txtPrint1.Text = Query.SelectString(SQL, 2)
                Case 2
                    txtAbb2.Text = Query.SelectString(SQL, 1)
                    txtName2.Text = Query.SelectString(SQL, 0)
                    txtPrint2.Text = Query.SelectString(SQL, 2)
                Case 3
                    txtAbb3.Text = Query.SelectString(SQL, 1)
                    txtName3.Text = Query.SelectString(SQL, 0)
                    txtPrint3.Text = Query.SelectString(SQL, 2)
                Case 4
                    txtAbb4.Text = Query.SelectString(SQL, 1)
                    txtName4.Text = Query.SelectString(SQL, 0)
                    txtPrint4.Text = Query.SelectString(SQL, 2)
                Case 5
                    txtAbb5.Text = Query.SelectString(SQL, 1)
                    txtName5.Text = Query.SelectString(SQL, 0)
                    txtPrint5.Text = Query.SelectString(SQL, 2)
                Case 6
                    txtAbb6.Text = Query.SelectString(SQL, 1)
                    txtName6.Text = Query.SelectString(SQL, 0)
                    txtPrint6.Text = Query.SelectString(SQL, 2)
                Case 7
                    txtAbb7.Text = Query.SelectString(SQL, 1)
                    txtName7.Text = Query.SelectString(SQL, 0)
                    txtPrint7.Text = Query.SelectString(SQL, 2)
                Case 8
                    txtAbb8.Text = Query.SelectString(SQL, 1)
                    txtName8.Text = Query.SelectString(SQL, 0)
                    txtPrint8.Text = Query.SelectString(SQL, 2)
                Case 9
                    txtAbb9.Text = Query.SelectString(SQL, 1)
                    txtName9.Text = Query.SelectString(SQL, 0)
                    txtPrint9.Text = Query.SelectString(SQL, 2)
                Case 10
                    txtAbb10.Text = Query.SelectString(SQL, 1)
                    txtName10.Text = Query.SelectString(SQL, 0)
                    txtPrint10.Text = Query.SelectString(SQL, 2)
                Case 11
                    txtAbb11.Text = Query.SelectString(SQL, 1)
                    txtName11.Text = Query.SelectString(SQL, 0)
                    txtPrint11.Text = Query.SelectString(SQL, 2)
                Case 12
                    txtAbb12.Text = Query.SelectString(SQL, 1)
                    txtName12.Text = Query.SelectString(SQL, 0)
                    txtPrint12.Text = Query.SelectString(SQL, 2)
            End Select
        Next

        ' Button1_Click writes this value back to settings_pos.no_mod_print_priority.
        txtNoModPrint.Text = Query.GetSettingNum("no_mod_print_priority", "settings_pos")
    End Sub

    ' *****************************************************************
    ' Buttons
    ' *****************************************************************
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Every box is passed through SqlQuote before being concatenated, including the print
        ' priority, which is stored as a quoted literal like the text fields. The WHERE ids match
        ' the suffixes the Load handler used.
        SQL = "UPDATE menu_modifiers SET modifier_name = '" & SqlQuote(txtName1.Text) & "', modifier_abb = '" & _
            SqlQuote(txtAbb1.Text) & "', print_priority = '" & SqlQuote(txtPrint1.Text) & "' WHERE modifier_id = '1'"
        Query.NonQuery(SQL)

        SQL = "UPDATE menu_modifiers SET modifier_name = '" & SqlQuote(txtName2.Text) & "', modifier_abb = '" & _
            SqlQuote(txtAbb2.Text) & "', print_priority = '" & SqlQuote(txtPrint2.Text) & "' WHERE modifier_id = '2'"
        Query.NonQuery(SQL)

        SQL = "UPDATE menu_modifiers SET modifier_name = '" & SqlQuote(txtName3.Text) & "', modifier_abb = '" & _
            SqlQuote(txtAbb3.Text) & "', print_priority = '" & SqlQuote(txtPrint3.Text) & "' WHERE modifier_id = '3'"
        Query.NonQuery(SQL)

        SQL = "UPDATE menu_modifiers SET modifier_name = '" & SqlQuote(txtName4.Text) & "', modifier_abb = '" & _
            SqlQuote(txtAbb4.Text) & "', print_priority = '" & SqlQuote(txtPrint4.Text) & "' WHERE modifier_id = '4'"
        Query.NonQuery(SQL)

        SQL = "UPDATE menu_modifiers SET modifier_name = '" & SqlQuote(txtName5.Text) & "', modifier_abb = '" & _
            SqlQuote(txtAbb5.Text) & "', print_priority = '" & SqlQuote(txtPrint5.Text) & "' WHERE modifier_id = '5'"
        Query.NonQuery(SQL)

        SQL = "UPDATE menu_modifiers SET modifier_name = '" & SqlQuote(txtName6.Text) & "', modifier_abb = '" & _
            SqlQuote(txtAbb6.Text) & "', print_priority = '" & SqlQuote(txtPrint6.Text) & "' WHERE modifier_id = '6'"
        Query.NonQuery(SQL)

        SQL = "UPDATE menu_modifiers SET modifier_name = '" & SqlQuote(txtName7.Text) & "', modifier_abb = '" & _
            SqlQuote(txtAbb7.Text) & "', print_priority = '" & SqlQuote(txtPrint7.Text) & "' WHERE modifier_id = '7'"
        Query.NonQuery(SQL)

        SQL = "UPDATE menu_modifiers SET modifier_name = '" & SqlQuote(txtName8.Text) & "', modifier_abb = '" & _
            SqlQuote(txtAbb8.Text) & "', print_priority = '" & SqlQuote(txtPrint8.Text) & "' WHERE modifier_id = '8'"
        Query.NonQuery(SQL)

        SQL = "UPDATE menu_modifiers SET modifier_name = '" & SqlQuote(txtName9.Text) & "', modifier_abb = '" & _
            SqlQuote(txtAbb9.Text) & "', print_priority = '" & SqlQuote(txtPrint9.Text) & "' WHERE modifier_id = '9'"
        Query.NonQuery(SQL)

        SQL = "UPDATE menu_modifiers SET modifier_name = '" & SqlQuote(txtName10.Text) & "', modifier_abb = '" & _
            SqlQuote(txtAbb10.Text) & "', print_priority = '" & SqlQuote(txtPrint10.Text) & "' WHERE modifier_id = '10'"
        Query.NonQuery(SQL)

        SQL = "UPDATE menu_modifiers SET modifier_name = '" & SqlQuote(txtName11.Text) & "', modifier_abb = '" & _
            SqlQuote(txtAbb11.Text) & "', print_priority = '" & SqlQuote(txtPrint11.Text) & "' WHERE modifier_id = '11'"
        Query.NonQuery(SQL)

        SQL = "UPDATE menu_modifiers SET modifier_name = '" & SqlQuote(txtName12.Text) & "', modifier_abb = '" & _
            SqlQuote(txtAbb12.Text) & "', print_priority = '" & SqlQuote(txtPrint12.Text) & "' WHERE modifier_id = '12'"
        Query.NonQuery(SQL)

        ' With no WHERE clause, this sets the column on every row of settings_pos.
        SQL = "UPDATE settings_pos SET no_mod_print_priority = '" & SqlQuote(txtNoModPrint.Text) & "'"
        Query.NonQuery(SQL)

        ' The form closes only after all thirteen statements have been sent.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Nothing has been written to the database while the boxes were edited, so closing here leaves
    ''' the stored values unchanged.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Doubles each apostrophe so the value stays inside its single-quoted SQL literal. For
    ''' example, Chef's becomes Chef''s.
    ''' </summary>
    Private Function SqlQuote(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Dim myConnString As String = MELRATRA.Security.returnConnStr("")

    ''' <summary>
    ''' Scratch text that is overwritten before each query. It holds only the most recent statement.
    ''' </summary>
    Dim SQL As String
    Dim Query As New MELRATRA.Query(myConnString)
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Runs after InitializeComponent so that the controls exist when applyTheme walks
        ' Me.Controls.
        frmLogin.setFormBackground(Me, False)
        frmLogin.applyTheme(Me.Controls)

    End Sub

End Class
