' Does the loading program's part for the tests: seeds the database named by ADVIEWLOG_DSN, sets the
' session values and shows a new ADViewLog.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module FormSession
    Public Sub Exec(ByVal sql As String, ByVal ParamArray values() As Object)
        Using cn As New MySqlConnection(Environment.GetEnvironmentVariable("ADVIEWLOG_DSN"))
            cn.Open()
            Dim cmd As New MySqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' Users alice, bob and carol; in branch 01 for March 2026 vouchers JV 1 to 6, one line each.
    Public Sub Seed()
        ' Every table is emptied so each test starts from the same rows; the names come only from
        ' this fixed list.
        For Each table As String In {"users", "glmast", "gltran", "glaccts"}
            Exec("delete from " & table)
        Next
        ' Inserted out of sorted order so tests can see the form sort the list.
        For Each user As String In {"carol", "alice", "bob"}
            Exec("insert into users (userid) values (@p0)", user)
        Next
        ' Stamps are yyyyMMddHHmmss strings, and Nothing leaves the update or cancel columns null.
        ' Voucher 4 is entered the day before March and voucher 5 is in branch 02, so neither
        ' should show for branch 01 in March.
        Voucher("01", 1, "1001", "alice", "20260305101500", Nothing, Nothing, Nothing, Nothing)
        Voucher("01", 2, "2001", "bob", "20260210090000", "alice", "20260310110000", Nothing, Nothing)
        Voucher("01", 3, "1002", "bob", "20260301080000", "bob", "20260331235900", "alice", "20260315120000")
        Voucher("01", 4, "1003", "alice", "20260228235900", Nothing, Nothing, Nothing, Nothing)
        Voucher("02", 5, "1001", "alice", "20260306101500", Nothing, Nothing, Nothing, Nothing)
        Voucher("01", 6, "3001", "carol", "20260320101500", Nothing, Nothing, Nothing, Nothing)
        ' Only account 1001 gets a name, Rent, and only in branch 01.
        Exec("insert into glaccts (brancode, acctcode, acctdesc) values ('01', '1001', 'Rent')")
    End Sub

    ''' <summary>
    ''' The voucher date is the date part of the entry stamp; for example, 20260305101500 gives 5
    ''' Mar 2026.
    ''' </summary>
    Private Sub Voucher(ByVal branch As String, ByVal number As Integer, ByVal code As String, ByVal entruser As String, ByVal entrdttm As String, ByVal updtuser As String, ByVal updtdttm As String, ByVal cancuser As String, ByVal cancdttm As String)
        Exec("insert into glmast (brancode, vochtype, vochno, vochdate, entruser, entrdttm, updtuser, updtdttm, cancuser, cancdttm) " &
             "values (@p0, 'JV', @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
             branch, number, DateTime.ParseExact(Left(entrdttm, 8), "yyyyMMdd", Nothing), entruser, entrdttm, updtuser, updtdttm, cancuser, cancdttm)
        ' Each voucher gets one debit line on the given account, with remark Line and amount
        ' 100.5.
        Exec("insert into gltran (vochtype, vochno, tranno, acctcode, remarks, amount, drcrtype) values ('JV', @p0, 1, @p1, 'Line', 100.5, 'D')", number, code)
    End Sub

    ''' <summary>
    ''' Sets the session values as the loading program would, with the range March 2026, before the
    ''' form is built, because the form shows them once it opens.
    ''' </summary>
    Public Function OpenForm() As ADVIEWLOG.ADViewLog
        dsnCompType = "MYSQL"
        dsnCompStr = Environment.GetEnvironmentVariable("ADVIEWLOG_DSN")
        sComponentPath = Path.GetDirectoryName(GetType(ADVIEWLOG.ADViewLog).Assembly.Location)
        sCompName = "Acme"
        sUserId = "admin"
        sBranCode = "01"
        sMenudesc = "Audit"
        sAccess = "1111"
        mdatefm = #3/1/2026#
        mdateto = #3/31/2026#
        Dim form As New ADVIEWLOG.ADViewLog
        form.Show()
        Settle()
        Return form
    End Function

    Public Sub Settle()
        ' Twenty rounds of pumping with 10 ms sleeps, roughly 200 ms, let queued events run.
        For i As Integer = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub
End Module
