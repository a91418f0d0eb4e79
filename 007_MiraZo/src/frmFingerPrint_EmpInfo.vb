' Edits one employee's name, address and phone record and manages the fingerprint enrollments
' stored for that employee. On load, a nonzero employee ID fills the text boxes from the employees
' table, with the server decrypting the name, address-line and phone columns, and then fills the
' grid through PopulatePrints. SaveEmployee inserts a row when the ID is zero and keeps the new
' identity in mEmployeeID, so both the enroll button and the close button save first and later
' queries target that row. The grid gets a leading checkbox column that cell clicks toggle, and
' the remove button deletes each checked print by its hidden finger_id before reloading the grid.
Imports System.Data.SqlClient

Public Class frmFingerPrint_EmpInfo
    ''' <summary>
    ''' Zero means no employees row exists yet; SaveEmployee replaces it with the identity of the
    ''' inserted row, and every later query filters on it.
    ''' </summary>
    Private mEmployeeID As Integer
    Public bytes As Byte() = Nothing

    ''' <summary>
    ''' Scratch text shared by every method here; each one overwrites it just before running its own
    ''' query.
    ''' </summary>
    Private SQL As String
    Private mConn As SqlConnection
    Private mCommand As SqlCommand
    ''' <summary>
    ''' All reads, writes and string escaping in this form go through this single query object.
    ''' </summary>
    Private mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    ''' <summary>
    ''' These two references are not used here except to be handed on to the enroll dialog in
    ''' Button1_Click.
    ''' </summary>
    Public formMain As frmMain
    Public formLogin As frmLogin

    ''' <summary>
    ''' Pass 0 to start a new employee; any other value loads that employee's row in the Load
    ''' handler.
    ''' </summary>
    Sub New(ByVal employeeID As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Theming runs after InitializeComponent because it needs the designer-created controls to
        ' exist.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

        ' Add any initialization after the InitializeComponent() call.
        mEmployeeID = employeeID
    End Sub

    ''' <summary>
    ''' The setter takes an untyped value and casts it to Byte(), so a value of any other type
    ''' throws at the cast.
    ''' </summary>
    Public WriteOnly Property _bytes()
        Set(ByVal value)
            Me.bytes = CType(value, Byte())
        End Set
    End Property


    ''' <summary>
    ''' A first name is required before enrolling. SaveEmployee must run before the enroll dialog
    ''' opens, so that a new employee has a real nonzero ID to pass along. The grid is reloaded only
    ''' when the dialog returns OK.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If txtInfoFName.Text = "" Then
            Using frm = New frmDialog("Please enter employee information.")
                frm.ShowDialog()
            End Using
            Return
        End If
        SaveEmployee()
        Using frmFinger As frmFinger_Enroll = New frmFinger_Enroll(mEmployeeID)
            frmFinger.formMain = Me.formMain
            frmFinger.formLogin = Me.formLogin
            If frmFinger.ShowDialog = Windows.Forms.DialogResult.OK Then
                PopulatePrints()
            End If
        End Using
    End Sub

    Private Sub frmFingerPrint_EmpInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If mEmployeeID <> 0 Then
            ' The eight selected columns fix the ordinals used below: 0 fname, 1 lname, 2
            ' address1, 3 address2, 4 city, 5 state, 6 zipcode, 7 phone.
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)),CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city, state, zipcode, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM employees WHERE employee_id = " & mEmployeeID
            txtInfoFName.Text = mQuery.SelectString(SQL, 0)
            txtInfoLName.Text = mQuery.SelectString(SQL, 1)
            txtInfoAdd1.Text = mQuery.SelectString(SQL, 2)
            txtInfoAdd2.Text = mQuery.SelectString(SQL, 3)
            txtInfoCity.Text = mQuery.SelectString(SQL, 4)
            txtInfoZipcode.Text = mQuery.SelectString(SQL, 6)
            txtInfoPhone.Text = mQuery.SelectString(SQL, 7)

            ' Each two-letter code maps to a fixed combo index, so this list must follow the order
            ' of cmbInfoState's items. For example, "TX" selects index 43. An unmatched or empty
            ' code leaves the selection unchanged.
            Dim state As String = mQuery.SelectString(SQL, 5)
            Select Case state
                Case "AL" : cmbInfoState.SelectedIndex = 0
                Case "AK" : cmbInfoState.SelectedIndex = 1
                Case "AR" : cmbInfoState.SelectedIndex = 2
                Case "AZ" : cmbInfoState.SelectedIndex = 3
                Case "CA" : cmbInfoState.SelectedIndex = 4
                Case "CO" : cmbInfoState.SelectedIndex = 5
                Case "CT" : cmbInfoState.SelectedIndex = 6
                Case "DE" : cmbInfoState.SelectedIndex = 7
                Case "DC" : cmbInfoState.SelectedIndex = 8
                Case "FL" : cmbInfoState.SelectedIndex = 9
                Case "GA" : cmbInfoState.SelectedIndex = 10
                Case "HI" : cmbInfoState.SelectedIndex = 11
                Case "IA" : cmbInfoState.SelectedIndex = 12
                Case "ID" : cmbInfoState.SelectedIndex = 13
                Case "IL" : cmbInfoState.SelectedIndex = 14
                Case "IN" : cmbInfoState.SelectedIndex = 15
                Case "KS" : cmbInfoState.SelectedIndex = 16
                Case "KY" : cmbInfoState.SelectedIndex = 17
                Case "LA" : cmbInfoState.SelectedIndex = 18
                Case "MA" : cmbInfoState.SelectedIndex = 19
                Case "MD" : cmbInfoState.SelectedIndex = 20
                Case "ME" : cmbInfoState.SelectedIndex = 21
                Case "MI" : cmbInfoState.SelectedIndex = 22
                Case "MN" : cmbInfoState.SelectedIndex = 23
                Case "MO" : cmbInfoState.SelectedIndex = 24
                Case "MS" : cmbInfoState.SelectedIndex = 25
                Case "MT" : cmbInfoState.SelectedIndex = 26
                Case "NC" : cmbInfoState.SelectedIndex = 27
                Case "ND" : cmbInfoState.SelectedIndex = 28
                Case "NE" : cmbInfoState.SelectedIndex = 29
                Case "NH" : cmbInfoState.SelectedIndex = 30
                Case "NJ" : cmbInfoState.SelectedIndex = 31
                Case "NM" : cmbInfoState.SelectedIndex = 32
                Case "NV" : cmbInfoState.SelectedIndex = 33
                Case "NY" : cmbInfoState.SelectedIndex = 34
                Case "OH" : cmbInfoState.SelectedIndex = 35
                Case "OK" : cmbInfoState.SelectedIndex = 36
                Case "OR" : cmbInfoState.SelectedIndex = 37
                Case "PA" : cmbInfoState.SelectedIndex = 38
                Case "RI" : cmbInfoState.SelectedIndex = 39
                Case "SC" : cmbInfoState.SelectedIndex = 40
                Case "SD" : cmbInfoState.SelectedIndex = 41
                Case "TN" : cmbInfoState.SelectedIndex = 42
                Case "TX" : cmbInfoState.SelectedIndex = 43
                Case "UT" : cmbInfoState.SelectedIndex = 44
                Case "VT" : cmbInfoState.SelectedIndex = 45
                Case "VA" : cmbInfoState.SelectedIndex = 46
                Case "WA" : cmbInfoState.SelectedIndex = 47
                Case "WV" : cmbInfoState.SelectedIndex = 48
                Case "WI" : cmbInfoState.SelectedIndex = 49
                Case "WY" : cmbInfoState.SelectedIndex = 50
            End Select

            ' Prints are listed only for an existing employee; a new one has none until it is
            ' saved and enrolled.
            PopulatePrints()
        End If

    End Sub

    ''' <summary>
    ''' Binds the employee's prints and then puts an unbound checkbox column first, shifting the
    ''' bound columns to 1 Date Added, 2 Added By and 3 finger_id. Other handlers read cells by
    ''' these positions.
    ''' </summary>
    Public Sub PopulatePrints()
        SQL = "SELECT date AS 'Date Added', manager_id AS 'Added By', finger_id FROM employees_finger WHERE employee_id = " & mEmployeeID
        Dim dt As New DataTable
        dgvFingers.RowTemplate.Height = 40
        dt = mQuery.SelectAll(SQL)
        dgvFingers.DataSource = dt

        ' On a reload the checkbox column is already at index 0, so this header check stops a
        ' second one from being inserted.
        If dgvFingers.Columns(0).HeaderText <> "Del" Then
            Dim Checked As New DataGridViewCheckBoxColumn(False)
            Checked.HeaderText = "Del"
            ' The check values are the strings "0" and "1", while CellClick writes the integers 1
            ' and 0. The comparisons in CellClick and Button4_Click rely on loose conversion
            ' between the two.
            Checked.FalseValue = "0"
            Checked.TrueValue = "1"
            dgvFingers.Columns.Insert(0, Checked)
        End If

        dgvFingers.Columns(0).Width = 40
        dgvFingers.Columns(1).Width = 338
        dgvFingers.Columns(2).Width = 339
        ' finger_id stays hidden but is still read by Button4_Click to build each delete.
        dgvFingers.Columns(3).Visible = False

    End Sub

    ''' <summary>
    ''' The Added By cell holds a manager_id, so a name lookup runs for each formatted cell. The
    ''' Date Added value is treated as a digit string laid out YYYYMMDDhhmm. Mid is 1-based, so
    ''' characters 5-6, 7-8 and 1-4 give month/day/year, followed by 9-10:11-12 for hour and minute.
    ''' </summary>
    Private Sub dgvFingers_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvFingers.CellFormatting
        If dgvFingers.Columns(e.ColumnIndex).Name = "Added By" Then
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & dgvFingers.Rows(e.RowIndex).Cells(2).Value
            e.Value = mQuery.SelectString(SQL, 0)
        ElseIf dgvFingers.Columns(e.ColumnIndex).Name = "Date Added" Then
            e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4) & " " & Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)
        End If
    End Sub

    ''' <summary>
    ''' Header clicks arrive with row index -1 and are ignored. A click on any cell of a row flips
    ''' its checkbox. An unset cell compares as not equal to 1, so the first click sets it to 1.
    ''' </summary>
    Private Sub dgvFingers_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFingers.CellClick
        If e.RowIndex < 0 Then
            Return
        End If
        If dgvFingers.Rows(e.RowIndex).Cells(0).Value <> 1 Then
            dgvFingers.Rows(e.RowIndex).Cells(0).Value = 1
        Else
            dgvFingers.Rows(e.RowIndex).Cells(0).Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Saves only when a first name is present, but it always closes with OK, even when nothing was
    ''' saved.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If txtInfoFName.Text <> "" Then
            SaveEmployee()
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any dialog result other than Yes cancels. Otherwise every row whose checkbox equals 1 is
    ''' deleted by the finger_id in its hidden column 3, and the grid is then rebuilt.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Using frmConfirm As New frmConfirm("Are you sure you wish to remove the checked finger prints?", False, "", "")
            If frmConfirm.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                Return
            End If
        End Using
        For Each row As DataGridViewRow In dgvFingers.Rows
            If row.Cells(0).Value = 1 Then
                SQL = "DELETE FROM employees_finger WHERE finger_id = " & row.Cells(3).Value
                mQuery.NonQuery(SQL)
            End If
        Next
        PopulatePrints()
    End Sub

    ''' <summary>
    ''' Text values are escaped and single-quoted. fname, lname, address1, address2 and phone are
    ''' encrypted on the server, while city, state and zipcode are stored as plain text. The Load
    ''' query decrypts exactly those five columns, so the two must stay in step.
    ''' </summary>
    Public Sub SaveEmployee()
        If mEmployeeID = 0 Then
            SQL = "INSERT INTO employees (fname, lname, address1, address2, city, state, zipcode, phone) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQuery.EscapeString(txtInfoFName.Text) & "'),ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQuery.EscapeString(txtInfoLName.Text) & "'),ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQuery.EscapeString(txtInfoAdd1.Text) & "'),ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQuery.EscapeString(txtInfoAdd2.Text) & "'),'" & mQuery.EscapeString(txtInfoCity.Text) & "','" & mQuery.EscapeString(cmbInfoState.Text) & "','" & mQuery.EscapeString(txtInfoZipcode.Text) & "',ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQuery.EscapeString(txtInfoPhone.Text) & "'))"
            mQuery.NonQuery(SQL)
            ' The identity read here becomes mEmployeeID, so any later SaveEmployee call updates
            ' this row instead of inserting another.
            SQL = "SELECT @@IDENTITY"
            mEmployeeID = mQuery.SelectInteger(SQL, 0)

        Else
            SQL = "UPDATE employees SET fname = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQuery.EscapeString(txtInfoFName.Text) & "'), lname = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQuery.EscapeString(txtInfoLName.Text) & "'), address1 = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQuery.EscapeString(txtInfoAdd1.Text) & "'), address2 = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQuery.EscapeString(txtInfoAdd2.Text) & "'), city = '" & mQuery.EscapeString(txtInfoCity.Text) & "', state = '" & mQuery.EscapeString(cmbInfoState.Text) & "', zipcode = '" & mQuery.EscapeString(txtInfoZipcode.Text) & "', phone = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQuery.EscapeString(txtInfoPhone.Text) & "') WHERE employee_id = " & mEmployeeID
            mQuery.NonQuery(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Scrolls the grid up one row and stops at the top, where the first displayed index is 0.
    ''' </summary>
    Private Sub Button215_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button215.Click
        Dim first As Integer = dgvFingers.FirstDisplayedScrollingRowIndex
        If first > 0 Then
            dgvFingers.FirstDisplayedScrollingRowIndex = first - 1
        End If
    End Sub

    ''' <summary>
    ''' FirstDisplayedScrollingRowIndex is -1 when no row is shown, so the lower bound guards an
    ''' empty grid. The upper bound stops scrolling past the last row.
    ''' </summary>
    Private Sub Button204_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button204.Click
        Dim first As Integer = dgvFingers.FirstDisplayedScrollingRowIndex
        If first >= 0 AndAlso first < dgvFingers.Rows.Count - 1 Then
            dgvFingers.FirstDisplayedScrollingRowIndex = first + 1
        End If
    End Sub

End Class
