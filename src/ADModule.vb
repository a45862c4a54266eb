Imports MySqlConnector

Public Module ADModule
    ' Session values. The program that loads the form sets them; ADViewLog reads them.
    Public sComponentPath As String
    Public sMenudesc As String
    Public sCompName As String
    Public sUserId As String
    Public sAccess As String
    Public sBranCode As String
    Public dsnCompType As String
    Public dsnCompStr As String
    ' The range starts at today: a DateTimePicker refuses Date's default value. Show writes it back.
    Public mdatefm As Date = Today
    Public mdateto As Date = Today

    Public Function GetADUsers(ByVal sUser As String) As DataTable
        ' The users whose id contains sUser; "" gives all of them.
        Dim dt As New DataTable
        Using da As New MySqlDataAdapter("select userid from users where userid like @userid order by userid", dsnCompStr)
            da.SelectCommand.Parameters.AddWithValue("@userid", "%" & sUser & "%")
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Public Function GetDataSeq(ByVal sDsnType As String, ByVal sDsnStr As String, ByVal sQuery As String) As DataTable
        ' The rows of sQuery on the database that sDsnStr names, after a serial number SNO (1 to n
        ' in row order). sDsnType names the kind of database; MYSQL is the only kind served.
        Dim dt As New DataTable
        dt.Columns.Add("SNO", GetType(Integer))
        Using da As New MySqlDataAdapter(sQuery, sDsnStr)
            da.Fill(dt)
        End Using
        For i As Integer = 0 To dt.Rows.Count - 1
            dt.Rows(i)("SNO") = i + 1
        Next
        Return dt
    End Function
End Module
