' Lets the user link menu options to option sets through the menu_option2optionset table. On load,
' the combo box gets an "All Groups" entry (id 0) followed by every option set, and the option
' list gets options, filtered by set once one is chosen. Picking an option rebuilds two checked
' lists, one for sets of type 'O' and one for sets of type 'S' or 'W', and checks each set that
' already has a link row for that option. A user's check or uncheck then inserts or deletes that
' row. The shared okToInsert flag is cleared while lists are rebuilt so that checks set by code
' are not written back.
Imports System.Data.SqlClient

Public Class frmMenu_Set2Option

    'GET CONNECTION STRING FROM MAIN
    Dim SQL As String
    ''' <summary>
    ''' Read once when the form is built and shared by every connection opened here and by the Query
    ''' helper.
    ''' </summary>
    Dim myConnString As String = MELRATRA.Security.returnConnStr("")

    Dim myConn As New SqlConnection(myConnString)
    ''' <summary>
    ''' These fields are shared by all the populate methods, and each method reassigns them before
    ''' use.
    ''' </summary>
    Dim myCommand As SqlCommand
    Dim myReader As SqlDataReader

    Dim Query As New MELRATRA.Query(myConnString)

    ''' <summary>
    ''' Gate for CheckChange. ItemCheck also fires for SetItemChecked calls made by code, so without
    ''' clearing this flag a rebuild would re-insert every existing link.
    ''' </summary>
    Dim okToInsert As Boolean = True

    Public Sub New()
        InitializeComponent()
        ' Background and theme come from the login form and are applied before Load runs.
        My.Forms.frmLogin.setFormBackground(Me, False)
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub frmMenu_Optionssets_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        okToInsert = False
        PopulateCategory()
        ' 0 means no set filter, which matches the "All Groups" entry.
        PopulateItems(0)
        okToInsert = True
    End Sub

    Private Sub PopulateCategory()
        Dim newCat As Category
        cmbSets.Items.Clear()

        'ADD ALL
        newCat = New Category(0, "All Groups")
        cmbSets.Items.Add(newCat)

        SQL = "SELECT optionset_id, optionset_name FROM menu_optionsets ORDER BY optionset_name"

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            Do While (myReader.Read() = True)
                newCat = New Category(CInt(myReader.GetValue(0)), myReader.GetString(1))
                cmbSets.Items.Add(newCat)
            Loop
            myReader.Close()
            myConn.Close()
            myConn.Dispose()

        Catch ex As SqlException
            Dim oForm As New frmDialog("An error has occured with the database connection." + vbCrLf + _
            "Error: " + ex.Message)
            oForm.Show()
            myConn.Dispose()
        End Try

        ' SelectionChangeCommitted is raised only by user action, so this does not call
        ' PopulateItems. Load calls it itself.
        cmbSets.SelectedIndex = 0

    End Sub

    Private Sub PopulateItems(ByVal catID As Integer)
        Dim newCat As Category
        Dim category As String = ""

        lbxOptions.Items.Clear()

        ' Filter clause and parameter are added under the same test so the text and the parameters
        ' match. For example, catID 5 gives "WHERE option_id <> 0 AND optionset_id = @catID" with
        ' @catID bound to 5.
        If catID <> 0 Then
            category = "AND optionset_id = @catID"
        End If

        SQL = "SELECT option_id, option_name FROM menu_options WHERE option_id <> 0 " + category + " ORDER BY option_name"

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            If catID <> 0 Then
                myCommand.Parameters.AddWithValue("@catID", catID)
            End If
            myReader = myCommand.ExecuteReader()

            Do While (myReader.Read() = True)
                newCat = New Category(CInt(myReader.GetValue(0)), myReader.GetString(1))
                lbxOptions.Items.Add(newCat)
            Loop
            myReader.Close()
            myConn.Close()
            myConn.Dispose()

        Catch ex As SqlException
            Dim oForm As New frmDialog("An error has occured with the database connection." + vbCrLf + _
            "Error: " + ex.Message)
            oForm.Show()
            myConn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' itemID is the selected option's id. It is used only to decide which of the 'O'-type sets
    ''' start checked.
    ''' </summary>
    Private Sub PopulateOptionsets(ByVal itemID As Integer)
        Dim newCat As Category

        lbxOptionsets.Items.Clear()

        SQL = "SELECT optionset_id, optionset_name FROM menu_optionsets WHERE type = 'O' ORDER BY optionset_name"

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            Do While (myReader.Read() = True)
                newCat = New Category(CInt(myReader.GetValue(0)), myReader.GetString(1))
                lbxOptionsets.Items.Add(newCat)

                'DETERMINE IF OPTIONSET MATCHES ITEM
                SQL = "SELECT optionset_id FROM menu_option2optionset WHERE optionset_id = '" & myReader.GetValue(0) & "' AND option_id = '" & itemID & "'"
                If Query.SelectInteger(SQL, 0) <> 0 Then
                    ' Items.Count - 1 is the index of the set that was just added.
                    lbxOptionsets.SetItemChecked(lbxOptionsets.Items.Count - 1, True)
                End If

            Loop
            myReader.Close()
            myConn.Close()
            myConn.Dispose()

        Catch ex As SqlException
            Dim oForm As New frmDialog("An error has occured with the database connection." + vbCrLf + _
            "Error: " + ex.Message)
            oForm.Show()
            myConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as PopulateOptionsets, but this fills the second checked list with sets of type
    ''' 'S' or 'W'.
    ''' </summary>
    Private Sub PopulateTypesets(ByVal itemID As Integer)
        Dim newCat As Category

        lbxTypesets.Items.Clear()

        SQL = "SELECT optionset_id, optionset_name FROM menu_optionsets WHERE type = 'S' OR type = 'W' ORDER BY optionset_name"

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            Do While (myReader.Read() = True)
                newCat = New Category(CInt(myReader.GetValue(0)), myReader.GetString(1))
                lbxTypesets.Items.Add(newCat)

                'DETERMINE IF OPTIONSET MATCHES ITEM
                SQL = "SELECT optionset_id FROM menu_option2optionset WHERE optionset_id = '" & myReader.GetValue(0) & "' AND option_id = '" & itemID & "'"
                If Query.SelectInteger(SQL, 0) <> 0 Then
                    lbxTypesets.SetItemChecked(lbxTypesets.Items.Count - 1, True)
                End If

            Loop
            myReader.Close()
            myConn.Close()
            myConn.Dispose()

        Catch ex As SqlException
            Dim oForm As New frmDialog("An error has occured with the database connection." + vbCrLf + _
            "Error: " + ex.Message)
            oForm.Show()
            myConn.Dispose()
        End Try
    End Sub

    Private Sub SelectionChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSets.SelectionChangeCommitted
        ' A set id of 0 lists all options.
        PopulateItems(CInt(CType(cmbSets.SelectedItem, Category)._CatID)) 'GET INT FROM CATEGORY OBJECT
    End Sub

    Private Sub SelectionChangeItems(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxOptions.SelectedIndexChanged
        okToInsert = False

        ' SelectedIndex is -1 when nothing is selected. In that case both checked lists keep their
        ' current contents.
        If lbxOptions.SelectedIndex >= 0 Then
            PopulateOptionsets(CInt(CType(lbxOptions.SelectedItem, Category)._CatID)) 'GET OPTION ID
            PopulateTypesets(CInt(CType(lbxOptions.SelectedItem, Category)._CatID)) 'GET OPTION ID
        End If

        okToInsert = True

    End Sub

    ''' <summary>
    ''' One handler serves both checked lists. The sender tells which list changed and e.Index gives
    ''' the set's position in it. ItemCheck fires before the state changes, so e.NewValue is the new
    ''' state. Indeterminate is ignored.
    ''' </summary>
    Private Sub CheckChange(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lbxOptionsets.ItemCheck, lbxTypesets.ItemCheck

        If okToInsert AndAlso lbxOptions.SelectedItem IsNot Nothing Then
            Select Case e.NewValue
                Case CheckState.Checked
                    'SELECT TRUE
                    SQL = "INSERT INTO menu_option2optionset (optionset_id, option_id) VALUES ('" & CType(CType(sender, ListBox).Items(e.Index), Category)._CatID & "','" & CType(lbxOptions.SelectedItem, Category)._CatID & "')"
                    Query.NonQuery(SQL)

                Case CheckState.Unchecked
                    'SELECT FALSE
                    SQL = "DELETE FROM menu_option2optionset WHERE optionset_id = '" & CType(CType(sender, ListBox).Items(e.Index), Category)._CatID & "' AND option_id = '" & CType(lbxOptions.SelectedItem, Category)._CatID & "'"
                    Query.NonQuery(SQL)
            End Select
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
