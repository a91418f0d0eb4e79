Imports MiraZo

''' <summary>
''' Drives MiraZo's forms as a user does: shows a form modally and, from a timer, runs one step per
''' tick (a click or a keyed value on whichever form is open), closing and recording every frmDialog
''' the steps open on the way.
''' </summary>
Public Module FormDriver
    Public ReadOnly Messages As New List(Of String)

    Public Function Drive(ByVal f As Form, ParamArray steps() As Action) As DialogResult
        Dim i As Integer = 0, idle As Integer = 0, retries As Integer = 0
        Dim t As New Timer With {.Interval = 60}
        AddHandler t.Tick, Sub()
                               If CloseDialogs() Then Return
                               If i >= steps.Length Then
                                   ' Steps done and a form still waits 5 s: close the newest, so a run never hangs.
                                   idle += 1
                                   If idle Mod 80 = 0 Then
                                       Dim last As Form = Application.OpenForms.Cast(Of Form)().Last()
                                       Messages.Add("! left open: " & last.Name)
                                       last.Close()
                                   End If
                               Else
                                   Dim s As Action = steps(i)
                                   i += 1
                                   Dim mine As Integer = i
                                   f.BeginInvoke(New Action(Sub()
                                                                Try
                                                                    s()
                                                                    retries = 0
                                                                Catch ex As InvalidOperationException When i = mine AndAlso retries < 80 AndAlso ex.TargetSite.DeclaringType Is GetType(Linq.Enumerable)
                                                                    ' The step's form is not open yet (its opener still runs): the same step is tried again on the next tick.
                                                                    i -= 1
                                                                    retries += 1
                                                                Catch ex As Exception
                                                                    Messages.Add("! " & ex.Message)
                                                                End Try
                                                            End Sub))
                               End If
                           End Sub
        AddHandler f.Shown, Sub() t.Start()
        Try
            Return f.ShowDialog()
        Finally
            t.Dispose()
            f.Dispose()
            CloseDialogs()
        End Try
    End Function

    Private Function CloseDialogs() As Boolean
        Dim d As frmDialog = Application.OpenForms.OfType(Of frmDialog)().FirstOrDefault()
        If d Is Nothing Then Return False
        Messages.Add(d.Controls.Find("lblMessage", True)(0).Text)
        d.Close()
        Return True
    End Function

    ''' <summary>Clicks the named button on the newest open form of type T.</summary>
    Public Function Press(Of T As Form)(ByVal name As String) As Action
        Return Sub() CType(Find(Of T)(name), Button).PerformClick()
    End Function

    ''' <summary>Clicks the named button on the newest open form of type T even where its panel is hidden, as its Click event.</summary>
    Public Function Tap(Of T As Form)(ByVal name As String) As Action
        Return Sub() GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Find(Of T)(name), {EventArgs.Empty})
    End Function

    ''' <summary>Types text into the named control on the newest open form of type T.</summary>
    Public Function Key(Of T As Form)(ByVal name As String, ByVal text As String) As Action
        Return Sub() Find(Of T)(name).Text = text
    End Function

    ''' <summary>Picks the item at index in the named list or combo box on the newest open form of type T.</summary>
    Public Function Pick(Of T As Form)(ByVal name As String, ByVal index As Integer) As Action
        Return Sub() CType(Find(Of T)(name), ListControl).SelectedIndex = index
    End Function

    ''' <summary>Closes the newest open form of type T, as its window's close box does.</summary>
    Public Function CloseForm(Of T As Form)() As Action
        Return Sub() Application.OpenForms.OfType(Of T)().Last().Close()
    End Function

    ''' <summary>The frmLogin instance MiraZo's forms reach as My.Forms.frmLogin.</summary>
    Public Function Login() As frmLogin
        Dim forms As Object = GetType(frmLogin).Assembly.GetType("MiraZo.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty("frmLogin").GetValue(forms), frmLogin)
    End Function

    ''' <summary>Disposes the default frmLogin instance (if any), so the next use builds one from the
    ''' registry as it is then.</summary>
    Public Sub ResetLogin()
        Dim forms As Object = GetType(frmLogin).Assembly.GetType("MiraZo.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        forms.GetType().GetProperty("frmLogin").SetValue(forms, Nothing)
    End Sub

    Public Function Find(Of T As Form)(ByVal name As String) As Control
        Return Application.OpenForms.OfType(Of T)().Last().Controls.Find(name, True)(0)
    End Function
End Module
