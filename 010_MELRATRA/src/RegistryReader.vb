' Reads and writes named values under HKEY_CURRENT_USER\SOFTWARE\MELRATRA, and either method
' creates that subkey if it does not exist. Both open the parent key for writing, log and swallow
' exceptions, and close both keys in Finally.
Imports Microsoft.Win32

Public Class RegistryReader
  Dim key As String = "SOFTWARE"
  Dim subKey As String = "MELRATRA"

  ''' <summary>
  ''' Opens HKCU\SOFTWARE for writing and creates the MELRATRA subkey on first use. Returns Nothing
  ''' when the value is missing or on any logged exception.
  ''' </summary>
  Function ReadValue(ByVal value As String)
    Dim softwareKey As RegistryKey = Registry.CurrentUser.OpenSubKey(key, True)
    Dim retValue As String
    Dim myKey As RegistryKey = Nothing
    Try
      myKey = softwareKey.OpenSubKey(subKey, True)
      If IsNothing(myKey) Then
        myKey = softwareKey.CreateSubKey(subKey)
      End If
      retValue = myKey.GetValue(value)
    Catch ex As Exception
      ErrorLog.AppEventLog(ex, "")
    Finally
      If myKey IsNot Nothing Then myKey.Close()
      If softwareKey IsNot Nothing Then softwareKey.Close()
    End Try
    Return retValue
  End Function

  ''' <summary>
  ''' Stores content as a string value, replacing any existing value with that name. A failure is
  ''' only logged, so the caller cannot tell whether the write happened.
  ''' </summary>
  Sub SetValue(ByVal value As String, content As String)
    Dim softwareKey As RegistryKey = Registry.CurrentUser.OpenSubKey(key, True)
    Dim myKey As RegistryKey = Nothing

    Try
      myKey = softwareKey.OpenSubKey(subKey, True)

      If IsNothing(myKey) Then
        myKey = softwareKey.CreateSubKey(subKey)
      End If
      myKey.SetValue(value, content)
    Catch ex As Exception
      ErrorLog.AppEventLog(ex, "")
    Finally
      If myKey IsNot Nothing Then myKey.Close()
      If softwareKey IsNot Nothing Then softwareKey.Close()
    End Try

  End Sub

End Class
