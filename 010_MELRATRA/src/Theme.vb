Imports System.Text
Imports System.Runtime.InteropServices

Public Class Theme

    Private themeName As String
    Public themePath As String

    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    Public Sub New(ByVal name As String)
        Me.themeName = name
        Me.themePath = Environment.CurrentDirectory & "\themes\" & Me.themeName & "\"
    End Sub

    Public Function getSetting(ByVal section As String, ByVal setting As String) As String
        Dim iniFile As New ReadIni(Me.themePath & "theme.ini")
        Dim returnVal As String = iniFile.GetString(section, setting)
        Return returnVal

    End Function

    Public Function getBackground(ByVal setting As String) As String
        Dim returnVal As String = getSetting("BACKGROUNDS", setting)
        Return returnVal
    End Function

    Public Function getButton(ByVal setting As String) As String
        Dim returnVal As String = getSetting("BUTTONS", setting)

        Return returnVal
    End Function

    Public Function getButtonIcon(ByVal setting As String) As String
        Dim returnVal As String = getSetting("BUTTONICON", setting)

        Return returnVal
    End Function

    Public Function getButtonText(ByVal setting As String) As String
        Dim returnVal As String = getSetting("BUTTONTEXT", setting)
        Return returnVal
    End Function

    Public Function getColor(ByVal setting As String) As String
        Dim returnVal As String = "#" & getSetting("COLORS", setting)

        Return returnVal
    End Function

    Public Function getFont(ByVal setting As String) As String
        Dim returnVal As String = getSetting("FONTS", setting)
        Return returnVal
    End Function

    Public Function getDataGridColors(ByVal setting As String) As String
        Dim returnVal As String = "#" & getSetting("DATAGRIDVIEW", setting)

        Return returnVal
    End Function

    Public Function getDataGridSetting(ByVal setting As String) As String
        Dim returnVal As String = getSetting("DATAGRIDVIEW", setting)

        Return returnVal
    End Function
End Class


Public Class ButtonTag
    Public tagValue As String
    Public themeValue As String
    Public selected As Boolean = False
    Public bgTagValue As String
    Public bgCustomImage As String

    Public Sub New(ByVal buttonTheme As String, Optional ByVal buttonValue As String = "", Optional ByVal bgImageTag As String = "", Optional ByVal customImage As String = "")
        Me.themeValue = buttonTheme
        Me.tagValue = buttonValue
        Me.bgTagValue = bgImageTag
        Me.bgCustomImage = customImage
    End Sub

    Public Overrides Function ToString() As String
        Return Me.themeValue
    End Function
End Class
