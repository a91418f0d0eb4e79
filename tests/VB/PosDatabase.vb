''' <summary>
''' A MiraZo database on the SQL Server stand-in, made from MiraZo's own schema script, with
''' HKCU\SOFTWARE\MELRATRA pointing at it as frmConnection leaves it. Tests that use it share the
''' registry key, so they belong to the collection named after it.
''' </summary>
Public Module PosDatabase
    Public Const Script As String = "007_MiraZo/src/Resources/Scripts/txtScript.sql"

    Public Function Create(ByVal database As String, Optional ByVal terminal As String = "0001") As String
        Dim cs As String = SqlStandIn.CreateDatabase(database, Script)
        Dim reader As New MELRATRA.RegistryReader()
        reader.SetValue("server", SqlStandIn.ServerName)
        reader.SetValue("database", database)
        reader.SetValue("uid", "sa")
        reader.SetValue("pwd", "standin")
        reader.SetValue("terminal", terminal)
        Return cs
    End Function
End Module
