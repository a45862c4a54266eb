Public Class ADViewLogTests
    <Fact>
    Public Sub OpensWithTitleUsersAndRange()
        Seed()
        Using form As ADVIEWLOG.ADViewLog = OpenForm()
            Assert.Equal("Audit @ Acme (admin) Ver. 1.0.0.0", form.Text)
            Assert.Equal({"alice", "bob", "carol"}, form.userlist.Items.Cast(Of DataRowView).Select(Function(r) r("userid").ToString()))
            Assert.Equal(#3/1/2026#, form.datefm.Value.Date)
            Assert.Equal(#3/31/2026#, form.dateto.Value.Date)
            Assert.False(form.cmdhtmlprvw.Enabled)
        End Using
    End Sub
End Class
