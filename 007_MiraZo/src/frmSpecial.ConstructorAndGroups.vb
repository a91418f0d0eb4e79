' Sets up a form for filling a special: it builds the cart grid, stores the special and order IDs
' passed in, gathers the designer buttons into indexed lists, labels six modifier buttons from the
' database, then shows the special's groups and loads items for the first one. The constructor
' must store mSpecialID, mOrderID and mSpecialUID and fill btnGroupList before calling
' PopulateGroups, because that method builds its queries from those IDs and writes into the list
' by index. Shared fields such as SQL, groupID, mCommand and mReader carry state between these
' steps.
Imports System.Data.SqlClient
Imports MELRATRA

Partial Public Class frmSpecial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The connection string is read once when the form is created, and the Query, Orders and Cart
    ''' helpers below each receive it.
    ''' </summary>
    Dim mConnString As String = Security.returnConnStr("")
    ''' <summary>
    ''' PopulateGroups assigns a fresh SqlConnection to mConn, so the instance created here is
    ''' replaced on the first call.
    ''' </summary>
    Dim mConn As New SqlConnection(mConnString)
    Dim myConn As New SqlConnection(mConnString)
    Dim mQuery As New Query(mConnString)
    Dim mOrder As New Orders(mConnString)
    Dim mCart As New Cart(mConnString)

    ''' <summary>
    ''' These lists let code reach designer buttons by index: position i holds the button numbered i
    ''' + 1.
    ''' </summary>
    Dim btnMenuList As New List(Of Button)
    Dim btnModList As New List(Of Button)
    Dim btnSizeTypeList As New List(Of Button)
    Dim btnOptionList As New List(Of Button)
    Dim btnGroupList As New List(Of Button)

    Public Sub New(ByVal specialUID As Integer, ByVal specialID As Integer, ByVal orderID As Integer)
        InitializeComponent()

        With dgvCart
            .BorderStyle = BorderStyle.FixedSingle

            ' The column indexes used below follow this add order: 0 id, 1 image, 2 qty, 3 name, 4
            ' price, 5 total, 6 itemID.
            .Columns.Add("id", "Unique ID")
            .Columns.Add("image", "X")
            .Columns.Add("qty", "#")
            .Columns.Add("name", "Item Name")
            .Columns.Add("price", "Price")
            .Columns.Add("total", "Total")
            .Columns.Add("itemID", "Item ID")

            ' Hidden columns still keep their cell values, so the id, image and itemID columns can
            ' be read by code without being shown.
            .Columns(1).Visible = False
            .Columns(2).Width = 10
            .Columns(4).Width = 30
            .Columns(5).Width = 30
            .Columns(0).Visible = False

            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(6).Visible = False

            ' With sorting turned off on these columns, a header click cannot reorder the rows.
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        End With

        ' These must be set before PopulateGroups runs, since its queries are built from all
        ' three.
        mSpecialUID = specialUID
        mSpecialID = specialID
        mOrderID = orderID

        With btnMenuList
            .Add(btnMenu1)
            .Add(btnMenu2)
            .Add(btnMenu3)
            .Add(btnMenu4)
            .Add(btnMenu5)
            .Add(btnMenu6)
            .Add(btnMenu7)
            .Add(btnMenu8)
            .Add(btnMenu9)
            .Add(btnMenu10)
            .Add(btnMenu11)
            .Add(btnMenu12)
            .Add(btnMenu13)
            .Add(btnMenu14)
            .Add(btnMenu15)
            .Add(btnMenu16)
            .Add(btnMenu17)
            .Add(btnMenu18)
            .Add(btnMenu19)
            .Add(btnMenu20)
            .Add(btnMenu21)
            .Add(btnMenu22)
            .Add(btnMenu23)
            .Add(btnMenu24)
            .Add(btnMenu25)
            .Add(btnMenu26)
            .Add(btnMenu27)
            .Add(btnMenu28)
            .Add(btnMenu29)
            .Add(btnMenu30)
            .Add(btnMenu31)
            .Add(btnMenu32)
            .Add(btnMenu33)
            .Add(btnMenu34)
            .Add(btnMenu35)
        End With

        With btnOptionList
            .Add(btnOptions1)
            .Add(btnOptions2)
            .Add(btnOptions3)
            .Add(btnOptions4)
            .Add(btnOptions5)
            .Add(btnOptions6)
            .Add(btnOptions7)
            .Add(btnOptions8)
            .Add(btnOptions9)
            .Add(btnOptions10)
            .Add(btnOptions11)
            .Add(btnOptions12)
            .Add(btnOptions13)
            .Add(btnOptions14)
            .Add(btnOptions15)
            .Add(btnOptions16)
            .Add(btnOptions17)
            .Add(btnOptions18)
            .Add(btnOptions19)
            .Add(btnOptions20)
            .Add(btnOptions21)
            .Add(btnOptions22)
            .Add(btnOptions23)
            .Add(btnOptions24)
            .Add(btnOptions25)
            .Add(btnOptions26)
            .Add(btnOptions27)
            .Add(btnOptions28)
            .Add(btnOptions29)
            .Add(btnOptions30)
            .Add(btnOptions31)
            .Add(btnOptions32)
            .Add(btnOptions33)
            .Add(btnOptions34)
            .Add(btnOptions35)
            .Add(btnOptions36)
        End With

        With btnModList
            .Add(btnMod1)
            .Add(btnMod2)
            .Add(btnMod3)
            .Add(btnMod4)
            .Add(btnMod5)
            .Add(btnMod6)
        End With

        With btnGroupList
            .Add(btnGroup1)
            .Add(btnGroup2)
            .Add(btnGroup3)
            .Add(btnGroup4)
            .Add(btnGroup5)
            .Add(btnGroup6)
        End With

        With btnSizeTypeList
            .Add(btnSizeType1)
            .Add(btnSizeType2)
            .Add(btnSizeType3)
            .Add(btnSizeType4)
            .Add(btnSizeType5)
            .Add(btnSizeType6)
            .Add(btnSizeType7)
            .Add(btnSizeType8)
            .Add(btnSizeType9)
            .Add(btnSizeType10)
        End With

        ' Modifier ids 1 to 6 map to btnMod1 to btnMod6. For example, x = 3 fills btnModList(2):
        ' the name in column 0 becomes the Text and the abbreviation in column 1 becomes the Tag.
        ' The same query runs twice, once for each column.
        Dim x As Integer = 1
        Do While x <= 6
            SQL = "SELECT modifier_name, modifier_abb FROM menu_modifiers WHERE modifier_id = '" & x & "'"
            btnModList(x - 1).Text = mQuery.SelectString(SQL, 0)
            btnModList(x - 1).Tag = mQuery.SelectString(SQL, 1)
            x += 1
        Loop

        Call PopulateGroups()
        ' Takes the lowest group_id, which is the group shown on btnGroup1 because PopulateGroups
        ' uses the same ordering. The button highlighted below therefore matches the group whose
        ' items PopulateItems loads.
        SQL = "SELECT TOP 1 group_id FROM menu_specials_groups WHERE menu_id = " & mSpecialID & " ORDER BY group_id "
        groupID = mQuery.SelectInteger(SQL, 0)

        btnGroup1.BackgroundImage = My.Resources.mod_blu
        btnGroup1.ForeColor = Color.White

        Call PopulateItems()
    End Sub

    Private Sub PopulateGroups()
        Dim numItems As Integer = 0
        Dim i As Integer = 0

        ' TOP 6 limits the rows to the six group buttons, so index i stays within 0 to 5.
        SQL = "SELECT TOP 6 group_id, group_name, num_items FROM menu_specials_groups WHERE menu_id = " & mSpecialID & " ORDER BY group_id"
        Try
            mConn = New SqlConnection(Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlCommand(SQL, mConn)
            mReader = mCommand.ExecuteReader()
            Do While mReader.Read
                ' Counts the items already in this pending order for this special instance that
                ' belong to the current group.
                mSQL = "SELECT COUNT(*) FROM pending_order WHERE id = " & mOrderID & " AND special_id = " & mSpecialUID & " AND itemID IN (SELECT item_id FROM menu_specials_items WHERE group_id = " & mReader.GetValue(0) & ")"
                ' Choices left equals the group's num_items minus the items already picked. For
                ' example, 3 allowed with 1 picked shows "(2 Choices)". When the result is 0, no
                ' count is shown.
                numItems = mReader.GetValue(2) - mQuery.SelectInteger(mSQL, 0)
                Dim displayNumItems As String = ""
                If numItems <> 0 Then displayNumItems = "(" & numItems & " Choices)"

                With btnGroupList(i)
                    .Visible = True
                    ' The group name and the remaining count sit on separate lines, and Tag keeps
                    ' the group_id for later lookups.
                    .Text = mReader.GetString(1) & ControlChars.NewLine & displayNumItems
                    .Tag = mReader.GetValue(0)
                End With
                i += 1
            Loop

            ' These cleanup steps run only when every row is read without error.
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ' The error is logged with the group query text, and any group buttons filled before
            ' the failure stay visible.
            Call ErrorLog.AppEventLog(ex, SQL)
            mConn.Dispose()
        End Try
    End Sub
End Class
