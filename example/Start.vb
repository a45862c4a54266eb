' Stands in for the accounting program's menu: sets the session values that ADViewLog reads, from
' environment settings, and runs the form.
Module Start
    Private Function Setting(ByVal name As String, ByVal fallback As String) As String
        Dim value As String = Environment.GetEnvironmentVariable(name)
        Return If(String.IsNullOrEmpty(value), fallback, value)
    End Function

    <STAThread()> _
    Sub Main()
        dsnCompType = "MYSQL"
        dsnCompStr = Environment.GetEnvironmentVariable("ADVIEWLOG_DSN")
        sComponentPath = Path.GetDirectoryName(GetType(ADVIEWLOG.ADViewLog).Assembly.Location)
        sCompName = Setting("ADVIEWLOG_COMPANY", "Company")
        sUserId = Setting("ADVIEWLOG_USER", "admin")
        sBranCode = Setting("ADVIEWLOG_BRANCH", "01")
        sMenudesc = Setting("ADVIEWLOG_MENU", "User Audit Log")
        sAccess = Setting("ADVIEWLOG_ACCESS", "1111")
        Application.Run(New ADVIEWLOG.ADViewLog)
    End Sub
End Module
