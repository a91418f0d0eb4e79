Imports System.Text
Imports System.Runtime.InteropServices

''' <summary>
''' Loads look settings for a named theme from a theme.ini file under the working directory's themes
''' folder. Each getter reads one section of that file.
''' </summary>
Public Class Theme

    Private themeName As String
    Public themePath As String

    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    Public Sub New(ByVal name As String)
        Me.themeName = name
        ' The trailing separator lets themePath & "theme.ini" form a file path. The folder is
        ' resolved from the current directory when the object is built: name "dark" gives
        ' <cwd>\themes\dark\.
        Me.themePath = IO.Path.Combine(Environment.CurrentDirectory, "themes", Me.themeName) & IO.Path.DirectorySeparatorChar
    End Sub

    ''' <summary>
    ''' A new ReadIni is created on every call, and nothing is cached in this class.
    ''' </summary>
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
        ' Color values are stored without '#', which is added here: "FF0000" becomes "#FF0000".
        Dim returnVal As String = "#" & getSetting("COLORS", setting)

        Return returnVal
    End Function

    Public Function getFont(ByVal setting As String) As String
        Dim returnVal As String = getSetting("FONTS", setting)
        Return returnVal
    End Function

    Public Function getDataGridColors(ByVal setting As String) As String
        ' This reads the same DATAGRIDVIEW section as getDataGridSetting. The only difference is
        ' the '#' prefix.
        Dim returnVal As String = "#" & getSetting("DATAGRIDVIEW", setting)

        Return returnVal
    End Function

    Public Function getDataGridSetting(ByVal setting As String) As String
        Dim returnVal As String = getSetting("DATAGRIDVIEW", setting)

        Return returnVal
    End Function
End Class


''' <summary>
''' Holds both a button's theme name and its value, so one Tag object can serve as the look key and
''' as the data the button stands for.
''' </summary>
Public Class ButtonTag
    Implements IConvertible
    Public tagValue As String
    Public themeValue As String
    ''' <summary>
    ''' Starts False. Nothing in this class changes it.
    ''' </summary>
    Public selected As Boolean = False
    Public bgTagValue As String
    Public bgCustomImage As String

    ''' <summary>
    ''' Only the theme name is required, and the remaining fields default to "".
    ''' </summary>
    Public Sub New(ByVal buttonTheme As String, Optional ByVal buttonValue As String = "", Optional ByVal bgImageTag As String = "", Optional ByVal customImage As String = "")
        Me.themeValue = buttonTheme
        Me.tagValue = buttonValue
        Me.bgTagValue = bgImageTag
        Me.bgCustomImage = customImage
    End Sub

    ''' <summary>
    ''' A direct ToString() gives the theme name. Conversions through IConvertible.ToString(p) give
    ''' tagValue instead.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.themeValue
    End Function

    ' Callers use a button's Tag as its value (CInt(btn.Tag), "..." & btn.Tag): Visual Basic's
    ' late-bound conversions and comparisons reach tagValue through IConvertible
    ' and these operators; a tag also equals the name of its look (btn.Tag = "btnColorRed").
    Private ReadOnly Property Value As IConvertible
        Get
            ' A Nothing tagValue is treated as "". Because String implements IConvertible, each
            ' To* method below reuses string parsing: tagValue "42" gives 42 from ToInt32, and
            ' non-numeric text throws FormatException.
            Return If(tagValue, "")
        End Get
    End Property
    ''' <summary>
    ''' True when tagValue equals b under late-bound Object comparison, or when b is a string equal
    ''' to themeValue. A tag built as ("btnColorRed", "3") therefore equals both "3" and
    ''' "btnColorRed".
    ''' </summary>
    Public Shared Operator =(ByVal a As ButtonTag, ByVal b As Object) As Boolean
        Return CObj(a.tagValue) = b OrElse (TypeOf b Is String AndAlso a.themeValue = CStr(b))
    End Operator
    Public Shared Operator <>(ByVal a As ButtonTag, ByVal b As Object) As Boolean
        ' Defined through =, so <> is always its exact negation.
        Return Not a = b
    End Operator
    ''' <summary>
    ''' These overloads handle the object on the left, as in "3" = tag, by swapping the operands
    ''' into the first pair.
    ''' </summary>
    Public Shared Operator =(ByVal b As Object, ByVal a As ButtonTag) As Boolean
        Return a = b
    End Operator
    Public Shared Operator <>(ByVal b As Object, ByVal a As ButtonTag) As Boolean
        Return Not a = b
    End Operator
    ''' <summary>
    ''' Reporting TypeCode.String tells converters to treat the tag as a string, which is why every
    ''' conversion goes through tagValue.
    ''' </summary>
    Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
        Return TypeCode.String
    End Function
    Public Function ToBoolean(p As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
        Return Value.ToBoolean(p)
    End Function
    Public Function ToByte(p As IFormatProvider) As Byte Implements IConvertible.ToByte
        Return Value.ToByte(p)
    End Function
    Public Function ToChar(p As IFormatProvider) As Char Implements IConvertible.ToChar
        Return Value.ToChar(p)
    End Function
    Public Function ToDateTime(p As IFormatProvider) As Date Implements IConvertible.ToDateTime
        Return Value.ToDateTime(p)
    End Function
    Public Function ToDecimal(p As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
        Return Value.ToDecimal(p)
    End Function
    Public Function ToDouble(p As IFormatProvider) As Double Implements IConvertible.ToDouble
        Return Value.ToDouble(p)
    End Function
    Public Function ToInt16(p As IFormatProvider) As Short Implements IConvertible.ToInt16
        Return Value.ToInt16(p)
    End Function
    Public Function ToInt32(p As IFormatProvider) As Integer Implements IConvertible.ToInt32
        Return Value.ToInt32(p)
    End Function
    Public Function ToInt64(p As IFormatProvider) As Long Implements IConvertible.ToInt64
        Return Value.ToInt64(p)
    End Function
    Public Function ToSByte(p As IFormatProvider) As SByte Implements IConvertible.ToSByte
        Return Value.ToSByte(p)
    End Function
    Public Function ToSingle(p As IFormatProvider) As Single Implements IConvertible.ToSingle
        Return Value.ToSingle(p)
    End Function
    Public Overloads Function ToString(p As IFormatProvider) As String Implements IConvertible.ToString
        Return If(tagValue, "")
    End Function
    ''' <summary>
    ''' The target type is handed to the string's own ToType, so the supported targets are the same
    ''' as for tagValue.
    ''' </summary>
    Public Function ToType(t As Type, p As IFormatProvider) As Object Implements IConvertible.ToType
        Return Value.ToType(t, p)
    End Function
    Public Function ToUInt16(p As IFormatProvider) As UShort Implements IConvertible.ToUInt16
        Return Value.ToUInt16(p)
    End Function
    Public Function ToUInt32(p As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
        Return Value.ToUInt32(p)
    End Function
    Public Function ToUInt64(p As IFormatProvider) As ULong Implements IConvertible.ToUInt64
        Return Value.ToUInt64(p)
    End Function
End Class
