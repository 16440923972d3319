Imports Microsoft.Win32

Public Class DatabaseTests

    <Fact>
    Public Sub ExecRSAndExecQueryReadAndWriteThroughTheDsn()
        ' ExecRS returns False and leaves rs Nothing when the query yields no rows.
        UseDatabase()
        Dim rs As ADODB.Recordset = Nothing
        Assert.False(ExecRS("select setting_value from tbCCSsetting where setting_name = 'no such setting'", rs))
        Assert.Null(rs)
        ' With rows it returns True, and the first row's fields can be read by index or by name.
        Assert.True(ExecRS("select setting_value, setting_name from tbCCSsetting where setting_name = 'DatabaseUpdated'", rs))
        Assert.Equal("1", rs.Fields(0).Value)
        Assert.Equal("DatabaseUpdated", rs("setting_name").Value)
        ' The doubled quote and the trailing backslash come back unchanged.
        Assert.True(ExecQuery("insert into BlockNo (nBlock, BlockDesc, sGroupMobile) values (97, N'Test''s wing', 'W\')", ""))
        Assert.Equal("Test's wing", Scalar("select BlockDesc from BlockNo where nBlock = 97"))
        Assert.Equal("W\", Scalar("select sGroupMobile from BlockNo where nBlock = 97"))
        Assert.True(ExecQuery("delete from BlockNo where nBlock = 97", ""))
        ' Bad SQL makes both calls return False instead of throwing.
        Assert.False(ExecRS("select nosuchcolumn from tbCCSsetting", rs))
        Assert.False(ExecQuery("update nosuchtable set a = 1", ""))
    End Sub

    <Fact>
    Public Sub ConnectDBNeedsTheDsnThatFirstRunWrites()
        ' With the DSN key removed, ConnectDB fails. The False argument stops DeleteSubKeyTree
        ' from throwing if the key is already gone. Finally drops the connection so UseDatabase
        ' rebuilds it for later tests.
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\WOW6432Node\ODBC\ODBC.INI\CallCenter", False)
        Try
            Assert.False(ConnectDB())
        Finally
            g_Connection = Nothing
            UseDatabase()
        End Try
        Assert.Equal(ADODB.ObjectStateEnum.adStateOpen, g_Connection.State)
    End Sub

    <Fact>
    Public Sub TSqlFormsTheCodeUsesRun()
        UseDatabase()
        ' Checks the T-SQL forms the code relies on: TOP, three-part and bracketed names, and LEN,
        ' which ignores trailing spaces (2 for 'ab  ').
        Assert.Equal("DatabaseUpdated", Scalar("select TOP 1 setting_name from dbo.tbCCSsetting where setting_name like 'Database%' order by setting_name"))
        Assert.NotNull(Scalar("select top 1 a.sUserId from CallCenter.dbo.tbSecurityUser a inner join [dbo].[tbSecurityUserGroup] b on 1 = 1"))
        Assert.True(ExecQuery("Insert into tbPM (JobCode, IntervalType, Interval) values ('ZZ9', 1, 'Interval 3')", ""))
        Assert.Equal("Interval 3", Scalar("select Interval from tbPM where JobCode = 'ZZ9'"))
        ExecQuery("delete from tbPM where JobCode = 'ZZ9'", "")
        ' An update that matches no rows still counts as success.
        Assert.True(ExecQuery("update tbSecurityUser set sUserName = sUserName where 1 = 0", ""))
        Assert.Equal(2L, CLng(Scalar("select LEN('ab  ')")))
    End Sub

    <Fact>
    Public Sub ExecQueryGCMWritesAPushRow()
        sServerIP = "127.0.0.1"
        ' A tick-based message id is unique per run. The row is read back by it on a separate
        ' MySQL connection.
        Dim id As String = "T" & Now.Ticks
        Assert.True(ExecQueryGCM("Insert into gcm_message (user,type,jobid,messageid,message,includePhoto) VALUES ('91234567','New',' ','" & id & "',N'Room 101','0')"))
        Dim c As New MySql.Data.MySqlClient.MySqlConnection("server=127.0.0.1;uid=root;pwd=YOUR_GCM_PASSWORD;Database=gcm")
        c.Open()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("select message from gcm_message where messageid = @id", c)
        cmd.Parameters.AddWithValue("@id", id)
        Assert.Equal("Room 101", cmd.ExecuteScalar())
        c.Close()
    End Sub
End Class
