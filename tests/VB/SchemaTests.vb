Imports Xunit

' MiraZo's schema script (frmConnection's txtScript) on the SQL Server stand-in, run the way
' frmConnection runs it: the whole text as one batch through MELRATRA.Query.NonQuery.
Public Class SchemaTests
    <Fact>
    Public Sub CreateScriptRunsAsOneBatchAndSeedsOneSettingsRow()
        Dim cs As String = SqlStandIn.CreateDatabase("mirazo_schema")
        Dim q As New MELRATRA.Query(cs)
        Assert.True(q.NonQuery(IO.File.ReadAllText(IO.Path.Combine(SqlStandIn.RepoRoot(), PosDatabase.Script))))
        Assert.Equal(1, q.SelectInteger("SELECT COUNT(*) FROM settings_pos", 0))
        ' What frmSplash's upgrade adds is left to it: its probes find these missing.
        Assert.Equal(0, q.SelectInteger("SELECT COUNT(*) FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'settings_pos' AND COLUMN_NAME = 'db_version'", 0))
        Assert.Equal("N", q.SelectString("SELECT override_void FROM settings_pos", 0))
    End Sub
End Class
