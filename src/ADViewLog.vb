' Shows an audit log of ledger documents for the current branch. On load the form fills the user
' list and restores the period kept in mdatefm and mdateto. Show Report builds a SQL query from
' the checked transaction types, the period, the optional user and the account code text, and
' binds the result to the grid. The result table is kept in dtTable, and the HTML preview is built
' from it. The preview button is enabled only after a query returns rows.
Imports System.IO
Imports System.Text

Public Class ADViewLog
    Private misErrors As Integer
    Private mQuery As String
    Private mErrMessage As String
    Private AlowAdd As Boolean
    Private AlowEdt As Boolean
    Private AlowDel As Boolean
    Private AlowPrnt As Boolean
    ''' <summary>
    ''' Holds the result of the last Show Report query and is Nothing before the first one. The
    ''' preview button stays disabled until this table has rows, so the HTML export never reads it
    ''' empty-handed.
    ''' </summary>
    Dim dtTable As DataTable

    ''' <summary>
    ''' Turns Enter into Tab when focus is in a TextBox, ComboBox or DateTimePicker, so Enter moves
    ''' to the next field. Any other control, including the grid and buttons, gets the normal Enter
    ''' handling from the base class.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case CType(msg.WParam.ToInt32(), Keys)
            Case Keys.Enter
                Select Case (Me.ActiveControl.GetType().Name.Trim().ToUpper)
                    Case "TextBox".ToUpper
                        System.Windows.Forms.SendKeys.Send("{tab}")
                        Return True
                    Case "ComboBox".ToUpper
                        System.Windows.Forms.SendKeys.Send("{tab}")
                        Return True
                    Case "DateTimePicker".ToUpper
                        System.Windows.Forms.SendKeys.Send("{tab}")
                        Return True

                End Select
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub ADViewLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Version As String = ""
        Dim Filename As String = Me.GetType.Assembly.GetName.Name
        Filename &= ".dll"
        ' If the assembly's DLL is not found under sComponentPath, Version stays empty and the
        ' title ends with "Ver. ".
        If File.Exists(sComponentPath & "\" & Filename) Then
            Dim VersionInfo As Object = FileVersionInfo.GetVersionInfo(sComponentPath & "\" & Filename)
            Version = VersionInfo.FileVersion.ToString
        End If
        Me.Text = sMenudesc & " @ " & sCompName & " (" & sUserId & ") Ver. " & Version
        ' Each of the first four characters of sAccess is one permission flag. For example, "1010"
        ' allows add and delete but not edit or print.
        AlowAdd = (Mid(sAccess, 1, 1) = "1")
        AlowEdt = (Mid(sAccess, 2, 1) = "1")
        AlowDel = (Mid(sAccess, 3, 1) = "1")
        AlowPrnt = (Mid(sAccess, 4, 1) = "1")
        datefm.Value = mdatefm
        dateto.Value = mdateto
        ' The preview stays off until a query has filled dtTable with rows.
        cmdhtmlprvw.Enabled = False

        BindUsers()

    End Sub

    Private Sub BindUsers()
        Dim dt As DataTable = ADModule.GetADUsers("")
        ' The user id is both the text shown and the value read later through SelectedValue for
        ' the user filter.
        userlist.DisplayMember = "userid"
        userlist.ValueMember = "userid"
        userlist.DataSource = dt.DefaultView
        ' The first user is selected only when the list has entries. An empty list would fail on
        ' SelectedIndex = 0.
        If userlist.Items.Count <> 0 Then
            userlist.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes before text goes inside a quoted SQL literal. For
    ''' example, O'Neil becomes O''Neil and a\b becomes a\\b. A Nothing value becomes an empty
    ''' string.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(Replace(Convert.ToString(value), "\", "\\"), "'", "''")
    End Function

    Private Sub cmdShowReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdShowReport.Click
        ' The button is disabled first, so if the query below throws, the preview cannot show a
        ' stale table.
        cmdhtmlprvw.Enabled = False

        mdatefm = datefm.Value
        mdateto = dateto.Value
        misErrors = 0
        If misErrors > 0 Then
            Exit Sub
        End If
        Dim myTranTypes As String = ""
        Dim tranitem As Object
        Dim atranitem As String
        ' Maps each checked item to a quoted letter with commas between them. For example,
        ' checking Add and Cancel gives 'A','C'. Items with other text are ignored.
        For Each tranitem In Me.trantype.CheckedItems
            atranitem = UCase(tranitem.ToString())
            Select Case atranitem
                Case UCase("ADD")
                    If Len(Trim(myTranTypes)) Then myTranTypes &= ","
                    myTranTypes &= "'A'"
                Case UCase("EDIT")
                    If Len(Trim(myTranTypes)) Then myTranTypes &= ","
                    myTranTypes &= "'E'"
                Case UCase("CANCEL")
                    If Len(Trim(myTranTypes)) Then myTranTypes &= ","
                    myTranTypes &= "'C'"
            End Select
        Next
        mQuery = "select a.vochdate as DocDate,a.vochtype as VType,a.vochno as DocNumber,"
        mQuery &= "a.entruser as EnteredBy,a.entrdttm as EnteredDate,a.updtuser as UpdateBy,a.updtdttm as UpdateDate,a.cancuser as CancelledBy,a.cancdttm as CancelledDate,"
        mQuery &= "b.tranno as LineN,b.acctcode as Code,c.acctdesc as Description,b.remarks as Narration,b.amount as Amount,b.drcrtype as DrCr "
        mQuery &= "from glmast a "
        mQuery &= "left join gltran b on b.vochtype=a.vochtype and b.vochno=a.vochno "
        mQuery &= "left join glaccts c on c.acctcode=b.acctcode and c.brancode=a.brancode "
        mQuery &= "where "
        ' Every query is limited to the current branch, whatever else is chosen.
        mQuery &= "a.brancode='" & sBranCode & "' "
        ' Keeps only documents with a line whose account code contains the typed text anywhere.
        If Len(Trim(acctcode.Text)) Then
            mQuery &= "and b.acctcode like '%" & SqlText(acctcode.Text) & "%' "
        End If
        ' When one or more types are checked, each checked type adds its own AND condition. With
        ' Add and Edit both checked, a document must be entered in the period and also updated in
        ' the period.
        If Len(Trim(myTranTypes)) Then
            If myTranTypes.Contains("A") Then
                ' Compares the first eight characters of the stored timestamp as text against
                ' yyyyMMdd strings. Text order matches date order in that form, and both ends of
                ' the range are inclusive.
                mQuery &= "and left(a.entrdttm,8) between '" & Format(mdatefm, "yyyyMMdd") & "' and '" & Format(mdateto, "yyyyMMdd") & "' "
                ' With a user selected, the entry must also be by that user. The same pattern
                ' repeats for update and cancel below.
                If SeleUser.Checked Then
                    mQuery &= "and (a.entruser is not null and a.entruser='" & SqlText(userlist.SelectedValue) & "') "
                End If
            End If
            If myTranTypes.Contains("E") Then
                mQuery &= "and left(a.updtdttm,8) between '" & Format(mdatefm, "yyyyMMdd") & "' and '" & Format(mdateto, "yyyyMMdd") & "' "
                If SeleUser.Checked Then
                    mQuery &= "and (a.updtuser is not null and a.updtuser='" & SqlText(userlist.SelectedValue) & "') "
                End If
            End If
            If myTranTypes.Contains("C") Then
                mQuery &= "and left(a.cancdttm,8) between '" & Format(mdatefm, "yyyyMMdd") & "' and '" & Format(mdateto, "yyyyMMdd") & "' "
                If SeleUser.Checked Then
                    mQuery &= "and (a.cancuser is not null and a.cancuser='" & SqlText(userlist.SelectedValue) & "') "
                End If
            End If
        Else
            ' With no type checked, a document matches if any of its entry, update or cancel
            ' stamps falls in the period. Each of those stamps carries its own optional user test.
            mQuery &= "and ("
            mQuery &= "("
            mQuery &= "left(a.entrdttm,8) between '" & Format(mdatefm, "yyyyMMdd") & "' and '" & Format(mdateto, "yyyyMMdd") & "' "
            If SeleUser.Checked Then
                mQuery &= "and (a.entruser is not null and a.entruser='" & SqlText(userlist.SelectedValue) & "') "
            End If
            mQuery &= ") "
            mQuery &= "OR "
            mQuery &= "("
            mQuery &= "left(a.updtdttm,8) between '" & Format(mdatefm, "yyyyMMdd") & "' and '" & Format(mdateto, "yyyyMMdd") & "' "
            If SeleUser.Checked Then
                mQuery &= "and (a.updtuser is not null and a.updtuser='" & SqlText(userlist.SelectedValue) & "') "
            End If
            mQuery &= ") "
            mQuery &= "OR "
            mQuery &= "("
            mQuery &= "left(a.cancdttm,8) between '" & Format(mdatefm, "yyyyMMdd") & "' and '" & Format(mdateto, "yyyyMMdd") & "' "
            If SeleUser.Checked Then
                mQuery &= "and (a.cancuser is not null and a.cancuser='" & SqlText(userlist.SelectedValue) & "') "
            End If
            mQuery &= ") "
            mQuery &= ") "
        End If
        ' Sorting by document and then line number keeps each document's lines together and in
        ' order in the grid and the HTML.
        mQuery &= "order by a.vochdate,a.vochtype,a.vochno,b.tranno "

        dtTable = GetDataSeq(dsnCompType, dsnCompStr, mQuery)
        With Me.DataGridView1.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(DataGridView1.Font, FontStyle.Bold)
            .Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With Me.DataGridView1
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        Me.DataGridView1.DataSource = dtTable.DefaultView
        ' AllowUserToAddRows is False, so the grid has no blank new row, and this count equals the
        ' number of result rows.
        tcount.Text = DataGridView1.Rows.Count
        cmdhtmlprvw.Enabled = DataGridView1.Rows.Count > 0

    End Sub
    Private Sub ADViewLog_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Restores the default cursor when the form is disposed.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub

    Private Sub SeleUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleUser.CheckedChanged
        If SeleUser.Checked Then
            userlist.Enabled = True
            userlist.Focus()
        Else
            userlist.Enabled = False
        End If
    End Sub

    Private Sub cmdhtmlprvw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdhtmlprvw.Click
        Me.Cursor = Cursors.Default
        ' Uses the table from the last Show Report, not the grid's current view, so any sorting
        ' done in the grid is not carried over.
        Dim strBody As String = ConvertToHtmlFile(dtTable)

        Me.Cursor = Cursors.Default
        Dim prvw As New ShowHTMLRpt
        With prvw
            .WebBrowser1.DocumentText = strBody
            .ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' once the user closes the preview.
            .Dispose()
        End With
    End Sub
    Private Function ConvertToHtmlFile(ByVal myTable As DataTable) As String

        ' StringBuilder object to write datatable as html file.
        Dim sb As New StringBuilder

        ' Write the html code to StringBuilder object.
        sb.Append("<html xmlns='http://www.w3.org/1999/xhtml'>")
        sb.Append("<head>")
        sb.Append("<title>")
        sb.Append("</title>")
        sb.Append("<style>")
        sb.Append("p.ex1 {")
        sb.Append("padding-bottom: 25px;")
        sb.Append("}")
        sb.Append("</style>")
        sb.Append("</head>")
        sb.Append("<body>")
        sb.Append("<br />")
        sb.Append("<center><h1>" & sCompName & "</center></h1>")
        sb.Append("<center><h3>User Audit Log</center></h3>")
        ' The heading uses the period saved by the last Show Report, which is the period of the
        ' data in dtTable.
        sb.Append("<center><h3>For the Period : " & Format(mdatefm, "dd-MMM-yyyy") & " - " & Format(mdateto, "dd-MMM-yyyy") & "</center></h3>")
        sb.Append("<br />")
        sb.Append("<p class='ex1'>")
        sb.Append("<table width='100%' align='center' border='1px' cellpadding='5' cellspacing='0' ")
        sb.Append("style='border: solid 1px Silver; font-size: x-small;'>")
        Rem collist can be modified to hide or show the db fields
        ' A column appears only if its upper-cased name is found in this list. Header and body use
        ' the same test, so cells stay under their headings.
        Dim collist As String = "ROWID,SNO,DOCDATE,VTYPE,DOCNUMBER,ENTEREDBY,ENTEREDDATE,UPDATEBY,UPDATEDATE,CANCELLEDBY,CANCELLEDDATE,LINEN,CODE,DESCRIPTION,NARRATION,AMOUNT,DRCR"
        ' Columns named here are right-aligned, and all other shown columns are left-aligned.
        Dim colalign As String = "ROWID,SNO,LINEN,AMOUNT"

        sb.Append("<tr align='center' valign='top'>")

        ' Table header.
        For i As Integer = 0 To myTable.Columns.Count - 1
            ' The test searches the whole comma-separated text, so a column name that is only part
            ' of an entry, such as DATE inside DOCDATE, would also be shown.
            If collist.Contains(myTable.Columns(i).ColumnName.ToUpper) Then
                sb.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
                sb.Append(myTable.Columns(i).ColumnName)
                sb.Append("</td>")
            End If
        Next

        sb.Append("</tr>")

        ' Table body.
        For i As Integer = 0 To myTable.Rows.Count - 1
            sb.Append("<tr align='left' valign='top'>")
            For j As Integer = 0 To myTable.Columns.Count - 1
                If collist.Contains(myTable.Columns(j).ColumnName.ToUpper) Then
                    If colalign.Contains(myTable.Columns(j).ColumnName.ToUpper) Then
                        sb.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
                        ' Cell values are HTML-encoded, so characters such as < and & in
                        ' narrations show as text instead of breaking the table.
                        sb.Append(System.Net.WebUtility.HtmlEncode(myTable.Rows(i)(j).ToString()))
                        sb.Append("</td>")
                    Else
                        sb.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                        sb.Append(System.Net.WebUtility.HtmlEncode(myTable.Rows(i)(j).ToString()))
                        sb.Append("</td>")
                    End If
                End If
            Next
            sb.Append("</tr>")
        Next

        sb.Append("</table>")
        sb.Append("</p>")
        sb.Append("</body>")
        sb.Append("</html>")

        Return sb.ToString()
    End Function

End Class
