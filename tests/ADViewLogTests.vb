''' <summary>
''' Drives a live ADViewLog form against the seeded database. Each test calls Seed and OpenForm,
''' then sets the form's controls, clicks its buttons and reads back the title, user list, date
''' pickers, grid, count label and HTML output. The Show helper is the shared query path: it sets
''' the checked types, the user and the account code, clicks the show button and pumps messages with
''' Settle before it reads the DocNumber column. Tests that need keystrokes or a second window run
''' their steps from a WinForms Timer, so those steps happen inside a running message loop.
''' </summary>
Public Class ADViewLogTests
    <Fact>
    Public Sub OpensWithTitleUsersAndRange()
        Seed()
        Using form As ADVIEWLOG.ADViewLog = OpenForm()
            Assert.Equal("Audit @ Acme (admin) Ver. 1.0.0.0", form.Text)
            ' The users were inserted as carol, alice, bob, so this order shows that the list is
            ' sorted by id.
            Assert.Equal({"alice", "bob", "carol"}, form.userlist.Items.Cast(Of DataRowView).Select(Function(r) r("userid").ToString()))
            Assert.Equal(#3/1/2026#, form.datefm.Value.Date)
            Assert.Equal(#3/31/2026#, form.dateto.Value.Date)
            ' Preview stays off until a Show has returned rows.
            Assert.False(form.cmdhtmlprvw.Enabled)
        End Using
    End Sub

    ' Runs Show with the given types checked, user selected (Nothing for none) and GL code, and
    ' returns the voucher numbers in the grid.
    Private Function Show(ByVal form As ADVIEWLOG.ADViewLog, ByVal types() As String, Optional ByVal user As String = Nothing, Optional ByVal code As String = "") As Integer()
        For i As Integer = 0 To form.trantype.Items.Count - 1
            ' Every item is set, checked or unchecked, so no choice from an earlier call carries
            ' over.
            form.trantype.SetItemChecked(i, types.Contains(form.trantype.Items(i).ToString()))
        Next
        form.SeleUser.Checked = user IsNot Nothing
        If user IsNot Nothing Then form.userlist.SelectedValue = user
        form.acctcode.Text = code
        form.cmdShowReport.PerformClick()
        ' Settle pumps the messages left by the click before the grid is read.
        Settle()
        Return form.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("DocNumber").Value)).ToArray()
    End Function

    <Fact>
    Public Sub ShowFillsGridCountsAndRemembersRange()
        Seed()
        Using form As ADVIEWLOG.ADViewLog = OpenForm()
            ' The module values are spoiled after the pickers were loaded, so the last date
            ' asserts show that Show reads the pickers and writes them back.
            mdatefm = #1/1/2000#
            mdateto = #1/1/2000#
            ' The expected order follows the entry stamps: 2 on 10 Feb, 3 on 1 Mar, 1 on 5 Mar, 6
            ' on 20 Mar. Voucher 2 qualifies through its March update.
            Assert.Equal({2, 3, 1, 6}, Show(form, {}))
            Assert.Equal("SNO", form.DataGridView1.Columns(0).Name)
            Assert.Equal({1, 2, 3, 4}, form.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells(0).Value)))
            Assert.Equal("4", form.tcount.Text)
            Assert.Equal(#3/1/2026#, mdatefm.Date)
            Assert.Equal(#3/31/2026#, mdateto.Date)
            Assert.True(form.cmdhtmlprvw.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ShowFiltersByTypeUserCodeBranchAndRange()
        Seed()
        Using form As ADVIEWLOG.ADViewLog = OpenForm()
            ' No type: any stamp in range; JV 4 was entered the day before, JV 5 is branch 02.
            Assert.Equal({2, 3, 1, 6}, Show(form, {}))
            ' ADD keys on the entry stamp, so voucher 2, entered on 10 Feb, drops out.
            Assert.Equal({3, 1, 6}, Show(form, {"ADD"}))
            ' All checked types must match. Only voucher 3 has both its entry (1 Mar) and its
            ' update (31 Mar 23:59) in range, which also shows that the to-date covers its whole
            ' day.
            Assert.Equal({3}, Show(form, {"ADD", "EDIT"}))
            ' alice entered 1, updated 2 and cancelled 3. Her voucher 4 is out of range and
            ' voucher 5 is in branch 02.
            Assert.Equal({2, 3, 1}, Show(form, {}, "alice"))
            Assert.Equal({3}, Show(form, {"ADD"}, "bob"))
            ' Code 100 catches accounts 1001 and 1002 but not 2001 or 3001.
            Assert.Equal({3, 1}, Show(form, {}, Nothing, "100"))
            ' A blank code is no filter.
            Assert.Equal({2, 3, 1, 6}, Show(form, {}, Nothing, "  "))
            ' A quote and a backslash in the code give no rows rather than an error.
            Assert.Empty(Show(form, {}, Nothing, "O'Neil\x"))
            form.datefm.Value = #1/1/2025#
            form.dateto.Value = #1/31/2025#
            Assert.Empty(Show(form, {}))
            Assert.Equal("0", form.tcount.Text)
            ' An empty result turns preview off again.
            Assert.False(form.cmdhtmlprvw.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub HtmlPreviewOpensWithTheResult()
        Seed()
        Using form As ADVIEWLOG.ADViewLog = OpenForm()
            Show(form, {})
            Dim opened As Boolean = False
            ' The timer ticks while the click runs. It records any open ShowHTMLRpt and closes it,
            ' so the click can return.
            Using timer As New Timer With {.Interval = 200}
                AddHandler timer.Tick, Sub()
                                           For Each dialog As Form In Application.OpenForms.OfType(Of ADVIEWLOG.ShowHTMLRpt).ToArray()
                                               opened = True
                                               dialog.Close()
                                           Next
                                       End Sub
                timer.Start()
                form.cmdhtmlprvw.PerformClick()
            End Using
            Assert.True(opened)

            ' A copy with an extra column and markup in Narration tests what the report prints and
            ' what it escapes.
            Dim table As DataTable = CType(form.DataGridView1.DataSource, DataView).Table.Copy()
            table.Columns.Add("Secret").DefaultValue = "hidden"
            table.Rows(0)("Secret") = "hidden"
            table.Rows(0)("Narration") = "<b>A & B</b>"
            ' The pickers move off the shown range, yet the period heading still reads March, the
            ' range of the last Show.
            form.datefm.Value = #1/1/2025#
            form.dateto.Value = #1/31/2025#
            ' ConvertToHtmlFile is private, so it is called by reflection with the table, and it
            ' returns the page as a string.
            Dim html As String = GetType(ADVIEWLOG.ADViewLog).GetMethod("ConvertToHtmlFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {table})
            Assert.Contains("<h1>Acme<", html)
            ' The heading is User Audit Log even though sMenudesc is Audit.
            Assert.Contains("<h3>User Audit Log<", html)
            Assert.Contains("For the Period : 01-Mar-2026 - 31-Mar-2026<", html)
            Assert.Contains("<td align='center' valign='top' style='border: solid 1px blue;'>SNO</td>", html)
            Assert.Contains("<tr align='left' valign='top'><td align='right' valign='top' style='border: solid 1px blue;'>1</td>", html)
            ' Text cells align left and numbers right; the amount 100.5 prints with two decimals.
            Assert.Contains("<td align='left' valign='top' style='border: solid 1px blue;'>Line</td><td align='right' valign='top' style='border: solid 1px blue;'>100.50</td>", html)
            Assert.Contains(">&lt;b&gt;A &amp; B&lt;/b&gt;<", html)
            Assert.DoesNotContain("<b>", html)
            ' The added Secret column is printed neither as a header nor as values.
            Assert.DoesNotContain("Secret", html)
            Assert.DoesNotContain("hidden", html)
        End Using
    End Sub

    <Fact>
    Public Sub SelectUserEnablesUserList()
        Seed()
        Using form As ADVIEWLOG.ADViewLog = OpenForm()
            form.SeleUser.Checked = True
            Assert.True(form.userlist.Enabled)
            form.SeleUser.Checked = False
            Assert.False(form.userlist.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EnterMovesLikeTab()
        Seed()
        Using form As ADVIEWLOG.ADViewLog = OpenForm()
            ' The user list is enabled only while SeleUser is checked, so it must be on to take
            ' focus.
            form.SeleUser.Checked = True
            ' Keys go through ProcessCmdKey only in a real message loop, so the steps run from a timer.
            Dim boxes() As Control = {form.acctcode, form.userlist, form.datefm, form.dateto}
            Dim focused As New List(Of Control)
            Dim left As New List(Of Control)
            Dim i As Integer = 0
            ' Each tick first checks that the last Enter moved focus off the previous box, then
            ' focuses the next box and sends Enter. After the last box it closes the form, which
            ' ends Application.Run.
            Using timer As New Timer With {.Interval = 300}
                AddHandler timer.Tick, Sub()
                                           If i > 0 AndAlso form.ActiveControl IsNot boxes(i - 1) Then left.Add(boxes(i - 1))
                                           If i = boxes.Length Then
                                               form.Close()
                                               Return
                                           End If
                                           boxes(i).Focus()
                                           If form.ActiveControl Is boxes(i) Then focused.Add(boxes(i))
                                           SendKeys.Send("{ENTER}")
                                           i += 1
                                       End Sub
                timer.Start()
                Application.Run(form)
            End Using
            ' Each box took focus, and each gave it up on Enter.
            Assert.Equal(boxes, focused)
            Assert.Equal(boxes, left)
        End Using
    End Sub

    <Fact>
    Public Sub CloseClosesTheForm()
        Seed()
        ' Not wrapped in Using: the close button disposes the form, as the assertion checks.
        Dim form As ADVIEWLOG.ADViewLog = OpenForm()
        form.cmdExt.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub
End Class
