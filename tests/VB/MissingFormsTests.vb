Imports Xunit
Imports MiraZo

' MiraZo's small dialogs, driven as their callers drive them: the test shows the form modally and
' clicks its buttons from a timer, closing (and recording) any message box a click opens.
<Collection("HKCU\SOFTWARE\MELRATRA")>
Public Class MissingFormsTests
    Private ReadOnly messages As New List(Of String)

    Private Shared Sub Click(ByVal f As Form, ByVal name As String)
        CType(f.Controls.Find(name, True)(0), Button).PerformClick()
    End Sub

    Private Function Drive(ByVal f As Form, ParamArray buttons() As String) As DialogResult
        Dim i As Integer = 0
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each d As frmDialog In Application.OpenForms.OfType(Of frmDialog)().ToList()
                                   messages.Add(d.Controls.Find("lblMessage", True)(0).Text)
                                   d.Close()
                                   Return
                               Next
                               If i < buttons.Length Then
                                   Dim name As String = buttons(i)
                                   i += 1
                                   f.BeginInvoke(New Action(Sub() Click(f, name)))
                               End If
                           End Sub
        AddHandler f.Shown, Sub() t.Start()
        Using f
            Dim result As DialogResult = f.ShowDialog()
            t.Dispose()
            Return result
        End Using
    End Function

    <Fact>
    Public Sub NumPadReturnsWhatWasKeyedAsMoney()
        Dim box As New TextBox With {.Text = "7"}
        Assert.Equal(DialogResult.OK, Drive(New frmNumPad("Enter Amount", True, False) With {.textBox = box}, "btn1", "btn2", "btnDot", "btn5", "btnOK"))
        Assert.Equal("12.50", box.Text)
        Assert.Equal(DialogResult.Cancel, Drive(New frmNumPad("", False, False) With {.textBox = box}, "btn9", "btnCancel"))
        Assert.Equal("12.50", box.Text)
    End Sub

    <Fact>
    Public Sub ChangeShowsTheAmountDue()
        Using f As New frmChange(12.5D)
            Assert.Equal(Format(12.5D, "c"), f.Controls.Find("lblChange", True)(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub InOrOutAnswersWithTheChoice()
        Assert.Equal(DialogResult.Yes, Drive(New frmInOrOut(Nothing), "btnIn"))
        Assert.Equal(DialogResult.Abort, Drive(New frmInOrOut(Nothing), "btnMgrIn"))
        Assert.Equal(DialogResult.Retry, Drive(New frmInOrOut(Nothing), "btnCancel"))
    End Sub

    <Fact>
    Public Sub ConfirmNamesItsChoices()
        Dim f As New frmConfirm("For Here or To Go?", False, "For Here", "To Go")
        Assert.Equal("For Here", f.Controls.Find("btnYes", True)(0).Text)
        Assert.Equal(DialogResult.No, Drive(f, "btnNo"))
    End Sub

    <Fact>
    Public Sub PasswordAcceptsAPrivilegedEmployeeAndRefusesOthers()
        Dim cs As String = SqlStandIn.CreateDatabase("mirazo_forms_tests")
        Dim q As New MELRATRA.Query(cs)
        For Each sql As String In {
            "CREATE TABLE employees (employee_id int, active varchar(1))",
            "CREATE TABLE employees_passwords (employee_id int, password varbinary(max))",
            "CREATE TABLE employees_privaledges (employee_id int, comps varchar(1))",
            "INSERT INTO employees VALUES (7, 'Y')", "INSERT INTO employees VALUES (8, 'Y')",
            "INSERT INTO employees_passwords VALUES (7, ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', '4321'))",
            "INSERT INTO employees_passwords VALUES (8, ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', '5555'))",
            "INSERT INTO employees_privaledges VALUES (7, 'Y')", "INSERT INTO employees_privaledges VALUES (8, 'N')"}
            Assert.True(q.NonQuery(sql), sql)
        Next
        Dim reader As New MELRATRA.RegistryReader()
        reader.SetValue("server", SqlStandIn.ServerName)
        reader.SetValue("database", "mirazo_forms_tests")
        reader.SetValue("uid", "sa")
        reader.SetValue("pwd", "standin")

        Assert.Equal(DialogResult.OK, Drive(New frmPassword("Comp Items?", 0, "Main", "comps", True, ""), "btn4", "btn3", "btn2", "btn1", "btnOK"))
        Assert.Empty(messages)
        Assert.Equal(DialogResult.Cancel, Drive(New frmPassword("Comp Items?", 0, "Main", "comps", True, ""),
                                                "btn5", "btn5", "btn5", "btn5", "btnOK", "btn9", "btnOK", "btnCancel"))
        Assert.Equal({"You do not have permission to do this.", "You have entered an invalid password.  Please Try Again."}, messages.ToArray())
    End Sub
End Class
