' Shared helpers for a Windows Forms client: database access, schema upgrades, logging, job-grid
' display, paging and push messages, FTP and HTTP transfer, XML and message building, and mail.
' Most data work goes through the single ADO connection g_Connection, which ConnectDB opens and
' ExecRS, ExecQuery and ExecCmd use. ExecRS and ExecQuery call ConnectDB again when that
' connection is lost. DisplayMessage, TableExists and FindFieldExists instead open their own
' SqlClient connections from myConnString, so logging keeps working while the ADO link is down.
' ConnectDB must run, and myConnString must be set, before the data helpers are used;
' CheckTableExists depends on all of them to add missing tables and columns. Module-level fields
' hold session state that these routines read, such as the user, language, server addresses and
' message templates.
Imports System.Data.SqlClient
Imports System.Net
Imports System.Text.RegularExpressions
Module Common


    ''' <summary>
    ''' Written as the user on every Log row and as the sender in tbGCMMessage; a Nothing value is
    ''' stored as an empty string in both places.
    ''' </summary>
    Public g_UserID As String
    Public g_UserDept As String
    ''' <summary>
    ''' The one ADO connection shared by ExecRS, ExecQuery and ExecCmd. ConnectDB closes and
    ''' replaces it, and ExecRS sets it to Nothing after a failed query so that the next ExecQuery
    ''' reconnects.
    ''' </summary>
    Public g_Connection As ADODB.Connection
    Public strDSN As String
    Public sReportName As String
    Public sPrintJob As String
    Public sJobItemCode As String
    Public sPrintProperty As String
    Public sDMLogID As String
    Public sDMPrintResults As String
    Public cmd As ADODB.Command
    ''' <summary>
    ''' Filled by PortToListViewNew when it formats a job grid. Every row shown adds one to
    ''' iTotalJobs, and rows whose status maps to Completed add one to iCompletedJob. Both go back
    ''' to zero only when a non-empty recordset is loaded.
    ''' </summary>
    Public iTotalJobs As Long
    Public iCompletedJob As Long
    Public GetParameters As List(Of String)
    Public GetJobParameters As List(Of String)
    Public sJobType As String
    Public sJobStatus As String
    Public sCodeSelected As String
    Public sServiceSelected As String
    Public sSettledBy As String
    Public bAdhoc As Boolean
    ''' <summary>
    ''' Base address that HttpPost joins to the script name with a slash.
    ''' </summary>
    Public sServerUrl As String
    Public iSearchItem As Int16
    ''' <summary>
    ''' Host for the MySQL connection in ExecQueryGCM. It is also shown in the status bar text when
    ''' the database link drops.
    ''' </summary>
    Public sServerIP As String
    Public bPrintSlip As Boolean
    Public bExpireLocationByRoom As Boolean
    ''' <summary>
    ''' SqlClient connection string for DisplayMessage, TableExists and FindFieldExists. Unlike
    ''' g_Connection, each of these opens its own connection from it for a single call.
    ''' </summary>
    Public myConnString As String
    Public strShowAddedBy As String
    Public iRefreshTime As Int32
    Public iCurrentTime As Int32
    ''' <summary>
    ''' Framing characters that RemoveStxEtx strips from text.
    ''' </summary>
    Public StartChar As String = Chr(2)
    Public StopChar As String = Chr(3)
    ''' <summary>
    ''' Chooses the branch taken in CheckJobStatus and is compared against the language enum below.
    ''' </summary>
    Public iLanguage As Int32 = 1
    ''' <summary>
    ''' CheckJobStatus has branches for Chinese and ChineseTraditional and treats English and any
    ''' other value alike.
    ''' </summary>
    Public Enum language
        English = 1
        Chinese = 2
        ChineseTraditional = 3
    End Enum
    Public sSearchCode As String = ""
    Public sSearchItem As String = ""
    Public iLanguageCode As Int16 = 0
    Public Structure smtp
        Dim Server As String
        Dim Ssl As Int32
        Dim Tls As Int32
        Dim Port As String
        Dim AuthName As String
        Dim AuthPassword As String
        Dim AdminName As String
        Dim AdminEmail As String
        Dim Subject As String
    End Structure
    Public sLastBrowseFolder As String = ""
    ''' <summary>
    ''' Template that FormatSMS uses for the New source. When it is empty, FormatSMS returns an
    ''' empty string.
    ''' </summary>
    Public sFormatNewMessage As String = ""
    Public bServerConnection As Boolean = False
    ''' <summary>
    ''' 1 :quaromex 0 T1 
    ''' </summary>
    ''' <remarks></remarks>
    Public iVELRANEXServer As Int32 = 1
    Public iEncryptPassword As Int32 = 0
    Public sFTP_Login As String = ""
    Public sFTP_Password As String = ""
    Public sCompanyName As String = "quaroMex System"
    Public bDatabaseUpdated As Boolean = False
    Public sMyIPAddress As String = ""
    Public iGallazoApp As Int32 = 0
    Public iEmail_NewJob As Int32 = 0
    Public iEmail_CompletedJob As Int32 = 0
    Public SMTPvalue As smtp
    ''' <summary>
    ''' When not empty, SendMailByEASendMail adds this address to every message it sends, in all
    ''' three connection modes.
    ''' </summary>
    Public sEmailBcc As String = ""
    Public sBravaZoVersion As String = ""

    ''' <summary>
    ''' Resolves this machine's host name and scans its address list for IPv4 entries. The loop does
    ''' not stop at the first match, so when there are several IPv4 addresses the last one in the
    ''' list is returned. With none, the result is an empty string; a lookup failure also gives an
    ''' empty string and is logged.
    ''' </summary>
    Function GetIPv4Address() As String
        Try
            GetIPv4Address = String.Empty
            Dim strHostName As String = System.Net.Dns.GetHostName()
            Dim iphe As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(strHostName)

            For Each ipheal As System.Net.IPAddress In iphe.AddressList
                If ipheal.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                    GetIPv4Address = ipheal.ToString()
                End If
            Next
        Catch ex As Exception
            GetIPv4Address = String.Empty

            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try

    End Function
    ''' <summary>
    ''' Returns True when the query finds at least one row. FieldName, TableName and Condition go
    ''' into the SQL as written, so Condition must be a complete WHERE expression with its own
    ''' quoting, e.g. sRoomNo='101'. ExecRS reports an empty result as False, so the EOF test here
    ''' only ever sees rows.
    ''' </summary>
    Function RecExist(ByVal FieldName As String, ByVal TableName As String, ByVal Condition As String) As Boolean
        Dim rs As New ADODB.Recordset
        Dim sSQLstring As String
        RecExist = False
        Try

            sSQLstring = "select " & FieldName & " from " & TableName & " where " & Condition


            If ExecRS(sSQLstring, rs) Then
                If Not rs.EOF Then
                    RecExist = True
                    rs.Close()
                End If
                rs = Nothing
            End If
        Catch ex As Exception

            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Function
    ''' <summary>
    ''' Returns the text between the first a and the last b. Example: value "x[1]y]", a "[", b "]"
    ''' gives posA 1, posB 5 and adjustedPosA 2, so the result is Substring(2, 3) = "1]y". A missing
    ''' marker, or b not after a, gives "". An exception, such as from a Nothing argument, returns
    ''' value unchanged.
    ''' </summary>
    Public Function Between(ByVal value As String, ByVal [a] As String, ByVal [b] As String) As String
        Try

            Dim posA = value.IndexOf(a)
            Dim posB = value.LastIndexOf(b)
            If posA = -1 Then
                Return ""
            End If
            If posB = -1 Then
                Return ""
            End If
            Dim adjustedPosA = posA + a.Length
            ' Also covers overlapping markers. With value "ab", a "ab" and b "b", adjustedPosA 2
            ' is past posB 1, so "" comes back instead of a negative length.
            If adjustedPosA >= posB Then
                Return ""
            End If
            Return value.Substring(adjustedPosA, posB - adjustedPosA)
        Catch ex As Exception
            Return value
        End Try
    End Function
    ''' <summary>
    ''' Returns everything after the last occurrence of a. For After("a/b/c", "/"), posA is 3 and
    ''' the substring starts at 4, giving "c". When a is absent, or is the very end of the string,
    ''' the result is "".
    ''' </summary>
    Public Function After(ByVal value As String, ByVal [a] As String) As String
        Try

            Dim posA = value.LastIndexOf(a)
            If posA = -1 Then
                Return ""
            End If
            Dim adjustedPosA = posA + a.Length
            If adjustedPosA >= value.Length Then
                Return ""
            End If
            Return value.Substring(adjustedPosA)
        Catch ex As Exception
            Return value
        End Try
    End Function
    ''' <summary>
    ''' Returns the text before the first occurrence of a, e.g. Before("a/b/c", "/") gives "a". An
    ''' absent marker gives "", and so does a marker at position 0.
    ''' </summary>
    Public Function Before(ByVal value As String, ByVal [a] As String) As String
        Try

            Dim posA = value.IndexOf(a)
            If posA = -1 Then
                Return ""
            End If
            Return value.Substring(0, posA)
        Catch ex As Exception
            Return value
        End Try
    End Function

    ''' <summary>
    ''' Looks up the pager number for a calling number, skipping pager numbers whose last three
    ''' characters are Grp. Only the first matching row is used. No match, or any error, gives an
    ''' empty string.
    ''' </summary>
    Public Function GetPagedName(ByVal sCallingNo As String) As String
        Dim rs As New ADODB.Recordset
        Dim sSQLstring As String = ""
        Try

            sSQLstring = "Select sPagerNo from tbPagingGroup where sCallingNo='" & Replace(sCallingNo, "'", "''") & "' and Right(sPagerNo,3) <>" & "'" & "Grp'"
            If ExecRS(sSQLstring, rs) Then
                ' A NULL sPagerNo cannot be converted to String, so that case lands in the Catch
                ' and also returns "".
                Return rs.Fields(0).Value
            Else
                Return ""

            End If
        Catch ex As Exception
            Return ""

        End Try
    End Function
    ''' <summary>
    ''' Returns the description stored in tbJobDetail for a job type code. Doubling the quotes keeps
    ''' an apostrophe in the code inside the string literal. No row, or an error, gives "".
    ''' </summary>
    Public Function GetJobType(ByVal sJobString As String) As String
        Dim rs As New ADODB.Recordset
        Dim sSQLstring As String = ""
        Try
            sSQLstring = "Select description from tbJobDetail where sJobType =" & "'" & Replace(sJobString, "'", "''") & "'"

            If ExecRS(sSQLstring, rs) Then

                Return rs.Fields(0).Value
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""

        End Try
    End Function
    ''' <summary>
    ''' Maps a numeric status code held as text to its English name. Codes 5 and 6, and any other
    ''' text, come back unchanged. CheckJobStatus covers the same codes plus 8 and spells 7 as
    ''' TimeOut, which is the spelling PortToListViewNew compares against.
    ''' </summary>
    Public Function GetJobStatus(ByVal sJobString As String) As String
        Try
            Select Case sJobString
                Case "0"
                    Return "Completed"
                Case "1"
                    Return "Opened"
                Case "2"
                    Return "Pending"
                Case "3"
                    Return "Cancelled"
                Case "4"
                    Return "Extended"
                Case "7"
                    Return "Time-out"
                Case Else
                    Return sJobString
            End Select
        Catch ex As Exception
            Return sJobString
        End Try
    End Function
    ''' <summary>
    ''' Writes one row to the Log table through a fresh SqlClient connection from myConnString
    ''' rather than g_Connection, so messages are still recorded while the ADO link is down. Type
    ''' Err in any letter case is stored as Err; anything else is stored as Log. Any failure is
    ''' swallowed and 0 is returned, so callers never get an exception from logging.
    ''' </summary>
    Public Function DisplayMessage(ByVal strMsg As String, Optional ByVal Type As String = "") As Integer
        Dim strQuery As String
        Dim sUser As String = ""
        Dim sType As String = ""
        Try
            DisplayMessage = 0
            Dim conn As String = myConnString
            Dim sql_connection As New System.Data.SqlClient.SqlConnection(conn)
            sql_connection.Open()
            Dim mySQLCmd As System.Data.SqlClient.SqlCommand
            mySQLCmd = sql_connection.CreateCommand()
            If Type.ToUpper = "ERR" Then
                sType = "Err"
            Else
                sType = "Log"
            End If


            strQuery = "insert into Log (sType,sUser,sIP,dtDateTime,logtext) VALUES (@sType,@sUser,@sIP,@dtDateTime,@logtext)"
            mySQLCmd.Parameters.AddWithValue("@sType", sType)
            mySQLCmd.Parameters.AddWithValue("@sUser", If(g_UserID, ""))
            mySQLCmd.Parameters.AddWithValue("@sIP", If(sMyIPAddress, ""))
            mySQLCmd.Parameters.AddWithValue("@dtDateTime", Now.ToString("yyyy-MM-dd HH:mm:ss"))
            ' Messages longer than 254 characters are cut to their first 254; a 300-character
            ' message loses its last 46.
            If strMsg.Length > 254 Then
                mySQLCmd.Parameters.AddWithValue("@logtext", strMsg.Substring(0, 254))
            Else
                mySQLCmd.Parameters.AddWithValue("@logtext", strMsg)
            End If
            mySQLCmd.CommandText = strQuery
            mySQLCmd.ExecuteNonQuery()
            mySQLCmd = Nothing
            sql_connection.Close()
            sql_connection.Dispose()
            ' Assigning True to this Integer function stores -1, so success returns -1 and failure
            ' returns 0.
            DisplayMessage = True
        Catch ex As Exception

            DisplayMessage = 0
        End Try
    End Function
    ''' <summary>
    ''' Appends a timestamped line to a text file under the application folder, at
    ''' Log\yyyyMM\Type-yyyyMMdd.log, using PD when Type is empty. The month folder is created on
    ''' first use, and each day starts a new file. Like DisplayMessage, it returns -1 on success and
    ''' 0 on any failure without raising.
    ''' </summary>
    Public Function DisplayMessageLogFile(ByVal strMsg As String, Optional ByVal Type As String = "") As Integer
        Dim filename As String
        Dim logname As String
        DisplayMessageLogFile = 0
        Try
            Dim MonthFolder As String = Date.Now.ToString("yyyyMM")
            logname = Date.Now.ToString("yyyyMMdd")
            Dim myfolder As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory() & "\Log\" & MonthFolder)
            If myfolder.Exists = False Then
                MkDir(AppDomain.CurrentDomain.BaseDirectory() & "\Log\" & MonthFolder)
            End If
            If Type <> "" Then
                filename = AppDomain.CurrentDomain.BaseDirectory() & "\Log\" & MonthFolder & "\" & Type & "-" & logname & ".log"
            Else
                filename = AppDomain.CurrentDomain.BaseDirectory() & "\Log\" & MonthFolder & "\" & "PD" & "-" & logname & ".log"
            End If
            ' AppendText creates the file when it is absent and adds to it otherwise. The writer
            ' is closed right after one line, so the file is not held open between calls.
            Dim writer As IO.StreamWriter = IO.File.AppendText(filename)
            writer.WriteLine(Now.ToString("dd/MM/yyy HH:mm:ss.fff") & " : " & strMsg)

            writer.Close()
            writer.Dispose()
            DisplayMessageLogFile = True
        Catch ex As Exception
            DisplayMessageLogFile = 0
        End Try
    End Function
    Public Function ExecRS(ByRef sSQL As String, ByRef rs As ADODB.Recordset) As Boolean
        'Execute sql that will return recordset. Also checks for sql like delete, update which will not return recordset,
        'and uses the Execute method instead.

        ExecRS = False
        Try

            ' sSQL is ByRef, so the caller's variable changes too. Line breaks are removed, not
            ' replaced with spaces, so SQL split across lines needs a space at each break: "select
            ' a" + vbCrLf + "from b" becomes "select afrom b".
            sSQL = Common.TrimCrLf(sSQL)

            If Trim(sSQL) = "" Then
                Exit Function
            End If


            ' rs is ByRef. A Nothing argument gets a new recordset, and a reused one is closed
            ' first, because an ADO recordset cannot be opened while it is already open.
            If rs Is Nothing Then rs = New ADODB.Recordset
            If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()

            ' The dynamic cursor with optimistic locking lets callers move through rows and update
            ' them on the shared g_Connection.
            rs.Open(sSQL, g_Connection, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

            ' Statements that return no rows leave the recordset closed, so ExecRS stays False for
            ' them. True means the recordset is open, holds at least one row and is positioned on
            ' the first.
            If rs.State = ADODB.ObjectStateEnum.adStateOpen Then

                ExecRS = True
                If rs.EOF Then
                    ExecRS = False
                    ' An open but empty recordset is reported as False, closed and released, so
                    ' every caller treats "no rows" and "failed" the same way.
                    rs.Close()
                    ' The caller's variable becomes Nothing here, which is how FindField tells
                    ' that a table has no rows.
                    rs = Nothing
                End If
            End If


        Catch ex As Exception


            ' Any failure is treated as a lost connection. The recordset and g_Connection are
            ' dropped, and the status bar shows the disconnect. After pumping UI messages and
            ' waiting one second, ConnectDB opens a new connection. The failed query is not
            ' retried, and the caller still gets False.
            rs = Nothing
            ExecRS = False

            frmMain.ToolStripStatusLabel4.Text = "Disconnected from quaroMex VELRANEX Database! At IP :" & sServerIP & " at " & Now
            If Not (g_Connection Is Nothing) Then
                g_Connection = Nothing
            End If
            Application.DoEvents()
            System.Threading.Thread.Sleep(1000)

            If ConnectDB() Then
                DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & "=> ConnectDB reconnected !", "Err")

            End If
        End Try

    End Function

    ''' <summary>
    ''' Replaces g_Connection with a new read-write ADO connection opened through the ODBC provider
    ''' and the CallCenter data source name, closing any existing connection first. Returns True
    ''' only after Open succeeds. If Open fails, g_Connection is left as a new, unopened object.
    ''' </summary>
    Public Function ConnectDB() As Boolean

        ConnectDB = False

        Try
            Dim sConnectString As String

            'Set the OLEDB to Open the Database
            sConnectString = "Provider=MSDASQL;" _
              & "DSN=CallCenter;" _
              & "UID=sa; PWD=YOUR_DB_PASSWORD;"


            If Not (g_Connection Is Nothing) Then
                g_Connection.Close()
                g_Connection = Nothing
            End If
            g_Connection = New ADODB.Connection
            g_Connection.Mode = ADODB.ConnectModeEnum.adModeReadWrite
            g_Connection.Open(sConnectString)
            ConnectDB = True

        Catch ex As Exception
            ' Failures with this error number return False without a log row; all other errors are
            ' logged.
            If Err.Number <> -2147467259 Then

                DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
            End If
        End Try

    End Function
    ''' <summary>
    ''' Brings the schema up to date on each run. Every step first asks whether a table or column
    ''' exists and only then creates or adds it, so the routine can run repeatedly. TableExists
    ''' answers True on errors and FindFieldExists answers False, so a failed lookup skips a CREATE
    ''' TABLE but retries an ADD column. ExecQuery catches its own errors, so one failed statement
    ''' does not stop the later steps.
    ''' </summary>
    Public Sub CheckTableExists()
        Dim sError As String = ""

        Dim sSQLstring As String
        Try


            If FindFieldExists("tbDutyRosterRA", "credit") = False Then
                ' The default "0" is one character, so AddFieldToTable emits DEFAULT ' ' for it,
                ' following its rule for single-character values.
                AddFieldToTable("tbDutyRosterRA", "credit", "[int] NOT NULL", "0")
            End If
            If TableExists("ScheduleReport") = False Then
                sSQLstring = "Create TABLE ScheduleReport ([ID] [int] IDENTITY(1,1) NOT NULL,[Interval] [nchar](20) NULL,[Commence] [datetime] NULL,[NextRun] [datetime] NULL,[LastRun] [datetime] NULL,[Expire] [datetime] NULL,[Users] [nvarchar] (500) NULL,[Email] [nvarchar] (500) NULL,[status] [tinyint] NULL,[reportname] [nchar] (50) NULL,[reportType] [nchar](50) NULL,[SaveFileLocation] [nchar](200) NULL) ON [PRIMARY]"
                ExecQuery(sSQLstring, sError)
            End If
            If TableExists("tbDutyRosterRemark") = False Then
                sSQLstring = "CREATE TABLE [dbo].[tbDutyRosterRemark]([remarkID] [int] IDENTITY(1,1) NOT NULL,[remarkDesc] [nchar](100) NOT NULL) ON [PRIMARY]"
                ExecQuery(sSQLstring, sError)
                ' The two seed rows are inserted only when the table is first created, so later
                ' runs do not duplicate them.
                sSQLstring = "INSERT INTO [dbo].[tbDutyRosterRemark] ([remarkDesc]) VALUES ('---')"
                ExecQuery(sSQLstring, sError)
                sSQLstring = "INSERT INTO [dbo].[tbDutyRosterRemark] ([remarkDesc]) VALUES ('DND')"
                ExecQuery(sSQLstring, sError)

            End If
            If TableExists("tbiosLogin") = False Then
                sSQLstring = "CREATE TABLE [dbo].[tbiosLogin]([id] [Int] IDENTITY(1, 1) Not NULL,[DateTime] [DateTime] NULL,[username] [nchar](50) NULL) ON [PRIMARY]"
                ExecQuery(sSQLstring, sError)
                ' The default constraint fills the datetime column with getdate() on inserts that
                ' leave it out.
                sSQLstring = "ALTER TABLE [dbo].[tbiosLogin] ADD  CONSTRAINT [DF_tbiosLogin_datetime]  DEFAULT (getdate()) FOR [datetime]"
                ExecQuery(sSQLstring, sError)

            End If
            ' Runs on every start with no existence check. The empty default adds no DEFAULT
            ' clause, so the statement only re-applies the column type and null rule.
            AmendFieldToTable("tbSecurityUser", "sUserPassword", "  [nvarchar](50) NULL", "")
            ' Only maidInTime is checked. When it exists, all seven roster columns below are taken
            ' as present and none is added.
            If FindFieldExists("tbDutyRosterReport", "maidInTime") = False Then
                AddFieldToTable("tbDutyRosterReport", "maidInTime", "[datetime] NULL", "")
                AddFieldToTable("tbDutyRosterReport", "maidOutTime", "[datetime] NULL", "")
                AddFieldToTable("tbDutyRosterReport", "supervisorInTime", "[datetime] NULL", "")
                AddFieldToTable("tbDutyRosterReport", "supervisorOutTime", "[datetime] NULL", "")
                AddFieldToTable("tbDutyRosterReport", "priority", "[smallint] NULL", "")
                AddFieldToTable("tbDutyRosterReport", "active", "[tinyint] NULL", "")
                AddFieldToTable("tbDutyRosterReport", "remark", "[nvarchar](255) NULL", "")
            End If
            If TableExists("tbConcierge") = False Then
                sSQLstring = "CREATE TABLE [dbo].[tbConcierge]([ID] [int] IDENTITY(1,1) NOT NULL,[ConciergeGroup] [nvarchar](20) NULL,[category] [nchar](20) NULL,[sJobCode] [nvarchar](5) NULL,[AptCharge] [smallmoney] NULL,[GuestCharge] [smallmoney] NULL,[CurrentStock] [smallint] NULL,[ReserveStock] [smallint] NULL,[Availability] [smallint] NULL) ON [PRIMARY]"
                ExecQuery(sSQLstring, sError)
            End If
            If TableExists("tbConciergeCategory") = False Then
                sSQLstring = "CREATE TABLE [dbo].[tbConciergeCategory]([ID] [Int] IDENTITY(1, 1) Not NULL,[Language] [nchar](10) NULL,[CategoryItem] [nchar](20) NULL,[Description] [nvarchar](255) NULL) ON [PRIMARY]"
                ExecQuery(sSQLstring, sError)
            End If
            If TableExists("tbConciergeJobCode") = False Then
                sSQLstring = "CREATE TABLE [dbo].[tbConciergeJobCode]([id] [int] IDENTITY(1,1) NOT NULL,[sJobCode] [nchar](5) NULL,[Language] [nchar](10) NULL,[Description] [nvarchar](255) NULL) ON [PRIMARY]"
                ExecQuery(sSQLstring, sError)
            End If
            If TableExists("tbConciergeStock") = False Then
                sSQLstring = "CREATE TABLE [dbo].[tbConciergeStock]([ID] [int] IDENTITY(1,1) NOT NULL,[Time] [datetime] NULL,[sRoomNo] [nvarchar](10) NULL,[Itemcode] [nchar](5) NULL,[Quantity] [smallint] NULL,[UnitPrice] [smallmoney] NULL,[TotalPrice] [smallmoney] NULL,[Direction] [nchar](10) NULL,[sUserId] [nvarchar](20) NULL,[sRemark] [nvarchar](100) NULL) ON [PRIMARY]"
                ExecQuery(sSQLstring, sError)
            End If

            ' tbJobMaster and tbJobMasterSchedule get the same three columns, each checked on its
            ' own, so the two tables keep matching layouts.
            If FindFieldExists("tbJobMaster", "transID") = False Then
                AddFieldToTable("tbJobMaster", "transID", "[nvarchar](50) NULL", "")

            End If
            If FindFieldExists("tbJobMaster", "sEmail") = False Then
                AddFieldToTable("tbJobMaster", "sEmail", "[nchar](50) NULL", "")

            End If
            If FindFieldExists("tbJobMaster", "Amt") = False Then
                AddFieldToTable("tbJobMaster", "Amt", "[money] NULL", "")

            End If
            If FindFieldExists("tbJobMasterSchedule", "transID") = False Then
                AddFieldToTable("tbJobMasterSchedule", "transID", "[nvarchar](50) NULL", "")

            End If
            If FindFieldExists("tbJobMasterSchedule", "sEmail") = False Then
                AddFieldToTable("tbJobMasterSchedule", "sEmail", "[nchar](50) NULL", "")

            End If
            If FindFieldExists("tbJobMasterSchedule", "Amt") = False Then
                AddFieldToTable("tbJobMasterSchedule", "Amt", "[money] NULL", "")

            End If


        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try

    End Sub

    ''' <summary>
    ''' Builds ALTER TABLE ... ALTER COLUMN with the given type and appends DEFAULT and the value
    ''' when defaultValue is not blank. ExecQuery's result is not checked, so True only means that
    ''' no exception escaped; ExecQuery itself logs a rejected statement.
    ''' </summary>
    Private Function AmendFieldToTable(ByVal TableName As String, ByVal FieldName As String, ByVal FieldType As String, ByVal defaultValue As String) As Boolean
        Dim sSQL As String
        Dim sError As String = ""
        Try


            AmendFieldToTable = False

            sSQL = "ALTER TABLE " & TableName & " ALTER COLUMN " & FieldName & " " & FieldType

            If Len(Trim(defaultValue)) > 0 Then
                sSQL = sSQL & " DEFAULT " & defaultValue
            End If
            ExecQuery(sSQL, sError)
            AmendFieldToTable = True
        Catch ex As Exception
            AmendFieldToTable = False
        End Try
    End Function
    ''' <summary>
    ''' Counts user tables (type U) named [dbo].[strTableName] in sys.objects over its own SqlClient
    ''' connection. The count, 0 or 1, is converted to Boolean on return. Any error returns True, so
    ''' callers that create missing tables do nothing when the check cannot run.
    ''' </summary>
    Function TableExists(strTableName As String) As Boolean
        Try
            Dim cmd As New SqlCommand
            Dim conn As New SqlConnection
            conn.ConnectionString = myConnString
            cmd.CommandText = _
                  "SELECT COUNT(*) " & _
                  "FROM sys.objects WHERE object_id = " & _
                  "OBJECT_ID(N'[dbo].[' + @TableName + N']')" & _
                  " AND type in (N'U')"
            ' The name is sent as a parameter and joined inside OBJECT_ID on the server, so it
            ' travels as data. A Nothing name is sent as an empty string.
            cmd.Parameters.AddWithValue("@TableName", If(strTableName, ""))
            conn.Open()
            cmd.Connection = conn
            Dim result As Byte = CType(cmd.ExecuteScalar, Byte)
            conn.Close()
            Return result
        Catch ex As Exception


            Return True

        End Try
    End Function
    ''' <summary>
    ''' Tells whether sTable has a column named sField by reading the field list of a TOP 1 query.
    ''' When the table has no rows, ExecRS sets rs to Nothing; that case is logged and answered
    ''' True, because no field list is available. Errors return False.
    ''' </summary>
    Function FindField(ByVal sTable As String, ByVal sField As String) As Boolean
        Dim sSQL As String
        Dim rs As New ADODB.Recordset
        Dim f As ADODB.Field
        Try


            FindField = False

            sSQL = "select TOP 1 * from " & sTable

            ExecRS(sSQL, rs)

            If rs Is Nothing Then
                DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " : no record found in " & sTable, "Err")
                FindField = True
                Exit Function
            End If

            For Each f In rs.Fields
                If f.Name = sField Then
                    FindField = True
                    Exit For
                End If
            Next

            rs = Nothing
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

            FindField = False

        End Try
    End Function
    ''' <summary>
    ''' Looks in sys.columns for the column, joined to sys.tables by object id, with both names
    ''' passed as parameters. Because t.name is tested in the WHERE clause, only columns of a table
    ''' with that name, in any schema, count. Writes a console line either way; a failure is logged
    ''' and returns False.
    ''' </summary>
    Function FindFieldExists(sTable As String, sField As String) As Boolean
        Try
            Dim tableName As String = sTable
            Dim columnName As String = sField
            Dim query As String = "SELECT CASE WHEN EXISTS " &
                                  "(SELECT 1 " &
                                  "FROM sys.columns c " &
                                  "LEFT JOIN sys.tables t " &
                                  "ON c.object_id = t.object_id " &
                                  "WHERE c.name = @ColumnName " &
                                  "AND t.name = @TableName) " &
                                  "THEN 1 ELSE 0 END"

            Using connection As New SqlConnection(myConnString)
                Using command As New SqlCommand(query, connection)
                    command.Parameters.AddWithValue("@TableName", tableName)
                    command.Parameters.AddWithValue("@ColumnName", columnName)


                    connection.Open()
                    Dim result As Integer = CInt(command.ExecuteScalar())

                    If result > 0 Then
                        Console.WriteLine("The field exists in the table.")
                        Return True
                    Else
                        Console.WriteLine("The field does not exist in the table.")
                        Return False
                    End If
                End Using
            End Using
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

            Return False
        End Try
    End Function
    ''' <summary>
    ''' Looks for a row, not a column. It counts rows of TableName whose setting_name equals
    ''' FieldName and returns True when the count is above zero. TableName is inserted as written;
    ''' FieldName is quoted with its apostrophes doubled.
    ''' </summary>
    Function FieldExist(ByVal FieldName As String, ByVal TableName As String) As Boolean
        Dim rs As New ADODB.Recordset
        Dim sSQLstring As String
        FieldExist = False
        Try

            sSQLstring = "select count(*) from " & TableName & " where setting_name =" & "'" & Replace(FieldName, "'", "''") & "'"


            If ExecRS(sSQLstring, rs) Then
                If rs.Fields(0).Value > 0 Then
                    FieldExist = True
                    rs.Close()
                End If
                rs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage("Common-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Function
    ''' <summary>
    ''' True only when the room table has a row whose roomno equals sRoomNo. ExecRS returns False
    ''' when there are no rows, so that case keeps the initial False, and so do errors.
    ''' </summary>
    Function CheckRoomExists(ByVal sRoomNo As String) As Boolean
        Try
            Dim rs As New ADODB.Recordset
            Dim sSQLstring As String

            CheckRoomExists = False

            sSQLstring = "Select roomno from room where roomno ='" & Replace(sRoomNo, "'", "''") & "'"
            If ExecRS(sSQLstring, rs) Then
                If Not rs.EOF Then
                    CheckRoomExists = True
                    Exit Function
                Else
                    CheckRoomExists = False
                    Exit Function
                End If
            End If
        Catch ex As Exception
            CheckRoomExists = False
        End Try
    End Function

    ''' <summary>
    ''' Runs a statement that returns no rows on g_Connection, reconnecting first if the connection
    ''' is Nothing. Returns True when Execute completes. Errors are logged unless they carry the
    ''' error number below. sError is passed ByVal, so clearing it here never changes the caller's
    ''' variable.
    ''' </summary>
    Public Function ExecQuery(ByRef sSQL As String, ByVal sError As String) As Boolean
        ExecQuery = False
        sError = ""
        Try


            ' If reconnecting fails, the Execute below raises an error and the Catch returns
            ' False.
            If g_Connection Is Nothing Then
                If ConnectDB() Then
                    DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & "=> ConnectDB reconnected !", "Err")

                Else
                    DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & "=> ConnectDB Failed : :", "Err")
                    frmMain.ToolStripStatusLabel4.Text = "Disconnected from quaroMex VELRANEX Database! At IP :" & sServerIP & " at " & Now
                End If

            End If
            If g_Connection.State <> ADODB.ObjectStateEnum.adStateOpen Then
                g_Connection.Execute(sSQL)
            Else
                g_Connection.Execute(sSQL)
            End If

            ExecQuery = True
            Exit Function


        Catch ex As Exception

            If Err.Number <> -2147467259 Then
                DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

            End If


        End Try

    End Function


    ''' <summary>Runs sSQL, each ? taking the next value; Nothing when it fails (the error is logged).</summary>
    Public Function ExecCmd(ByVal sSQL As String, ByVal ParamArray values() As Object) As ADODB.Recordset
        Try
            ' Runs on the shared g_Connection with no reconnect step, so a lost connection shows
            ' up as a logged error and a Nothing result.
            Dim c As New ADODB.Command With {.ActiveConnection = g_Connection, .CommandText = sSQL}
            ' The first Execute argument, the affected-row count, is left out, and values is
            ' passed as the parameter array. The number and order of values must therefore match
            ' the ? placeholders in sSQL.
            Return c.Execute(, values)
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs one non-query statement against the gcm MySQL database on sServerIP, opening and
    ''' closing a connection for each call. Returns True on success; any failure is logged and
    ''' returns False. The statement is sent as written, so values must already be escaped, as
    ''' SendCancelCompleteJobCmd does with MySqlHelper.EscapeString.
    ''' </summary>
    Public Function ExecQueryGCM(ByRef sSQL As String) As Boolean
        ExecQueryGCM = False

        Try
            Dim strConnString As String = "server=" & sServerIP & ";uid=root;pwd=YOUR_GCM_PASSWORD;Database=gcm;"
            Dim objConn As New MySql.Data.MySqlClient.MySqlConnection(strConnString)
            objConn.Open()
            Dim objCmd As New MySql.Data.MySqlClient.MySqlCommand(sSQL, objConn)
            objCmd.ExecuteNonQuery()
            objConn.Close()
            ExecQueryGCM = True

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
            ExecQueryGCM = False
        End Try
    End Function

    ''' <summary>
    ''' Copies every row of rs into ListView1 as one item, with a running row number in the first
    ''' column. With bClear the list is emptied and numbering starts at 1; otherwise numbering
    ''' continues after the existing items, so 5 items give 6 for the first new row. bRebuildHeader
    ''' = 1 applies the job-grid layout below; any other value shows each field's text as is.
    ''' Returns -1 when rows were added, and 0 for an empty recordset or an error. After a full
    ''' pass, rs sits at EOF and is still open.
    ''' </summary>
    Public Function PortToListViewNew(ByVal ListView1 As System.Windows.Forms.ListView, ByVal rs As ADODB.Recordset _
    , Optional ByVal bClear As Boolean = True, Optional ByVal bRebuildHeader As Integer = 0) As Integer

        Dim ListViewfieldValue As System.Windows.Forms.ListViewItem
        Dim lRecordCount As Integer
        Dim sString As String
        PortToListViewNew = 0
        Dim StatusItem As String = ""
        Dim bFieldContainBusyRoom As Boolean = False
        Dim bFieldContainCompleted As Boolean = False
        Dim i As Integer
        Dim iFields As Long
        Dim status As New DateTime()
        Try
            iFields = rs.Fields.Count
            'Clear the list, if required.
            ListView1.Scrollable = True

            If bClear Then
                ListView1.Items.Clear()
                lRecordCount = 1
            Else
                lRecordCount = ListView1.Items.Count + 1
            End If

            If Not rs.EOF Then
                iTotalJobs = 0
                iCompletedJob = 0
                Do While Not rs.EOF

                    ListViewfieldValue = New System.Windows.Forms.ListViewItem(lRecordCount.ToString)
                    ' ItemID maps each loop index to the field of the same index and is rebuilt
                    ' for every row.
                    Dim ItemID(iFields) As Integer
                    For i = 0 To iFields - 1
                        ItemID(i) = i
                    Next
                    Dim sBusyRoom As String = ""
                    'Add the remaining columns. 
                    For i = 0 To iFields - 1

                        sString = rs.Fields.Item(ItemID(i)).Value.ToString



                        ' Job-grid layout: field 1 is a status code shown through CheckJobStatus,
                        ' fields 3 and 4 share one column joined by a dash, and field 6 is left
                        ' out. Fields 12, 13, 14 and 16 are formatted, and all other fields are
                        ' copied as text.
                        If bRebuildHeader = 1 Then
                            If i = 1 Then
                                ' Codes 1, 2 and 4 allow field 12 to be shown. Any code other than
                                ' 0, 3 and 7 allows field 16's countdown. Both flags are reset
                                ' after each row.
                                If sString = "1" Or sString = "2" Or sString = "4" Then 'pending & extended 
                                    bFieldContainBusyRoom = True
                                End If
                                If sString <> "0" And sString <> "3" And sString <> "7" Then 'complete and cancelled
                                    bFieldContainCompleted = True
                                End If
                                sString = CheckJobStatus(sString)
                                iTotalJobs = iTotalJobs + 1
                                If sString = "Completed" Then
                                    iCompletedJob = iCompletedJob + 1
                                End If


                                StatusItem = sString
                                ListViewfieldValue.SubItems.Add(sString)
                            ElseIf i = 3 Then
                                ' Field 3 is held until field 4 arrives, so "A" and "101" show as
                                ' "A-101" in a single column.
                                sBusyRoom = sString
                            ElseIf i = 4 Then
                                ListViewfieldValue.SubItems.Add(sBusyRoom & "-" & sString)
                            ElseIf i = 6 Then

                            ElseIf i = 12 Then
                                ' Field 12 is converted to a date here; an empty one gives the
                                ' zero date.
                                status = If(sString = "", New DateTime(), CDate(sString))


                                ' status was set above even when this column ends up blank,
                                ' because field 16 of the same row reads it.
                                If Not String.IsNullOrEmpty(sString) And bFieldContainBusyRoom Then

                                    ListViewfieldValue.SubItems.Add(sString)
                                Else
                                    ListViewfieldValue.SubItems.Add(" ")
                                End If
                            ElseIf i = 13 Then
                                ' This column shows field 19 of the row, not field 13, as a
                                ' 12-hour time such as 02:15:30 PM. A blank field 19 gives a
                                ' space.
                                If Not String.IsNullOrEmpty(rs.Fields(ItemID(19)).Value.ToString) Then
                                    ListViewfieldValue.SubItems.Add(DateTime.Parse(rs.Fields(ItemID(19)).Value).ToString("hh:mm:ss tt"))
                                Else
                                    ListViewfieldValue.SubItems.Add(" ")

                                End If
                            ElseIf i = 14 Then
                                ' Field 14 shows Y when it converts to True; empty or false values
                                ' give a space. AndAlso keeps CBool from running on an empty
                                ' string.
                                If Not String.IsNullOrEmpty(sString) AndAlso CBool(sString) Then
                                    ListViewfieldValue.SubItems.Add("Y")
                                Else
                                    ListViewfieldValue.SubItems.Add(" ")

                                End If
                            ElseIf i = 16 Then
                                If Not String.IsNullOrEmpty(sString) And bFieldContainCompleted Then
                                    ' DateDiff with Now first counts the seconds from now until
                                    ' the field-12 time. With status at 10:05:00 and now at
                                    ' 10:00:00 the value is 300; a time already passed gives a
                                    ' negative number. An empty field 12 leaves status at the zero
                                    ' date, which gives a large negative value.
                                    ListViewfieldValue.SubItems.Add(DateDiff("s", Now, status))

                                Else
                                    ListViewfieldValue.SubItems.Add(" ")

                                End If
                            Else
                                ListViewfieldValue.SubItems.Add(sString)
                            End If
                        Else
                            ListViewfieldValue.SubItems.Add(sString)
                        End If

                    Next
                    ListView1.Items.Add(ListViewfieldValue)

                    ' Row colours follow the translated status text. TimeOut and Scheduled rows
                    ' also turn the text of the first iFields - 1 cells white.
                    If bRebuildHeader = 1 Then
                        If StatusItem = "TimeOut" Then
                            ListViewfieldValue.BackColor = Color.Red
                            For i = 0 To iFields - 2
                                ListViewfieldValue.SubItems.Item(i).ForeColor = Color.White
                            Next
                        ElseIf StatusItem = "Completed" Then
                            ListViewfieldValue.BackColor = Color.LightBlue
                        ElseIf StatusItem = "Cancelled" Then
                            ListViewfieldValue.BackColor = Color.LightGreen
                        ElseIf StatusItem = "Scheduled" Then
                            ListViewfieldValue.BackColor = Color.Magenta
                            For i = 0 To iFields - 2
                                ListViewfieldValue.SubItems.Item(i).ForeColor = Color.White
                            Next
                        End If
                    End If
                    lRecordCount = lRecordCount + 1
                    rs.MoveNext()
                    ' The two flags apply to one row only, so they are cleared before the next
                    ' row's status is read.
                    bFieldContainBusyRoom = False
                    bFieldContainCompleted = False
                Loop

                PortToListViewNew = True
            End If

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try

    End Function
    ''' <summary>
    ''' Turns a status code into the label used by the job grid: 0 Completed, 1 Opened, 2 Pending, 3
    ''' Cancelled, 4 Extended, 7 TimeOut, 8 Scheduled. Other codes come back unchanged. All three
    ''' language branches return the same English labels.
    ''' </summary>
    Public Function CheckJobStatus(ByVal sString As String) As String
        Try
            If iLanguage = language.Chinese Then
                ' The Case values are numbers, so the trimmed text is converted to a number for
                ' each comparison. Non-numeric text raises an error, and the Catch returns the
                ' input unchanged.
                Select Case Trim(sString)
                    Case 0
                        Return "Completed"
                    Case 1
                        Return "Opened"
                    Case 2
                        Return "Pending"
                    Case 3
                        Return "Cancelled"
                    Case 4
                        Return "Extended"
                    Case 7
                        Return "TimeOut"
                    Case 8
                        Return "Scheduled"
                    Case Else
                        Return sString
                End Select
            ElseIf iLanguage = language.ChineseTraditional Then
                Select Case Trim(sString)
                    Case 0
                        Return "Completed"
                    Case 1
                        Return "Opened"
                    Case 2
                        Return "Pending"
                    Case 3
                        Return "Cancelled"
                    Case 4
                        Return "Extended"
                    Case 7
                        Return "TimeOut"
                    Case 8
                        Return "Scheduled"
                    Case Else
                        Return sString
                End Select
            Else
                Select Case Trim(sString)
                    Case 0
                        Return "Completed"
                    Case 1
                        Return "Opened"
                    Case 2
                        Return "Pending"
                    Case 3
                        Return "Cancelled"
                    Case 4
                        Return "Extended"
                    Case 7
                        Return "TimeOut"

                    Case 8
                        Return "Scheduled"
                    Case Else
                        Return sString
                End Select
            End If

        Catch ex As Exception
            Return sString
        End Try
    End Function
    ''' <summary>
    ''' For every pager attached to the job's reminders, queues a group page with job type 888 and
    ''' sStatus as its remark, then a push message. iVELRANEXServer = 0 sends the push message to the
    ''' MySQL gcm database and any other value sends it to tbGCMMessage.
    ''' </summary>
    Public Function SendCancelCompleteJobCmd(ByVal JobID As String, ByVal sStatus As String) As Integer
        Dim rs As New ADODB.Recordset
        Dim sSQLstring As String = ""
        Dim ssError As String = ""
        Dim strResult As String
        Dim sPagerNo As String

        SendCancelCompleteJobCmd = 0
        Try

            sSQLstring = "select tbPagingGroup.sCallingNo,tbPagingGroup.sPagerNo from tbJobReminder " &
                "LEFT OUTER JOIN tbpagingGroup ON tbJobReminder.sPagingName = tbPagingGroup.sPagerNo "
            ' A JobID that is not numeric makes CLng raise an error, which returns 0 through the
            ' Catch before any page is queued.
            Dim nJobID As Long = CLng(JobID)
            sSQLstring = sSQLstring & "where nJobID=" & nJobID


            If ExecRS(sSQLstring, rs) Then
                ' Because of the outer join, a reminder with no matching pager still yields a row,
                ' and its calling number reads as an empty string.
                If Not rs.EOF Then
                    Do While Not rs.EOF
                        strResult = rs.Fields(0).Value.ToString
                        sPagerNo = rs.Fields(1).Value.ToString.Trim
                        ' Each group page row is stamped with the local time, formatted with .000
                        ' milliseconds, and the fixed sender user.
                        sSQLstring = "insert into tbGroupPaging (dtAddedDate, sAddedBy, sPagingGroupNo, sJobType,sRemarks) values ('"
                        sSQLstring = sSQLstring & Now.ToString("yyyy-MM-dd HH:mm:ss") & ".000','user','" & Replace(strResult, "'", "''") & "','"
                        sSQLstring = sSQLstring & "888','" & Replace(sStatus, "'", "''") & "')"
                        ' A failed group-page insert stops the loop and returns 0, so later pagers
                        ' are not sent. A failed push insert is only logged, and the loop goes on.
                        If ExecQuery(sSQLstring, ssError) = False Then
                            SendCancelCompleteJobCmd = False
                            Exit Function
                        Else
                            If iVELRANEXServer = 0 Then
                                ' Every value is escaped for MySQL before it goes into the
                                ' statement. The message reads sStatus#(JobID), e.g.
                                ' "Cancelled#(42)".
                                sSQLstring = "Insert into gcm_message (user,type,jobid,messageid,message,includePhoto) VALUES ('" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(strResult) & "','Adhoc',' ','" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(JobID) & "',N'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sStatus & "#(" & JobID & ")") & "','0')"
                                If ExecQueryGCM(sSQLstring) = False Then
                                    DisplayMessage("Failed to insert into GCM:", "Err")
                                End If
                            Else
                                sSQLstring = "insert into tbGCMMessage (sType,JobID,userPaged,sAddedBy,sMessage,nPicture) VALUES ("
                                sSQLstring = sSQLstring & "'Adhoc'," & nJobID & ","
                                sSQLstring = sSQLstring & "N'" & Replace(strResult, "'", "''") & "',"
                                sSQLstring = sSQLstring & "N'" & Replace(If(g_UserID, ""), "'", "''") & "',"
                                sSQLstring = sSQLstring & "N'" & Replace(sStatus & "#(" & JobID & ")", "'", "''") & "',"
                                sSQLstring = sSQLstring & "0)"
                                If ExecQuery(sSQLstring, ssError) = False Then
                                    DisplayMessage("SendCancelCompleteJobCmd : " & sSQLstring, "Err")

                                End If

                            End If
                        End If
                        rs.MoveNext()
                    Loop
                End If
                rs = Nothing

            End If

            ' Success is -1, because True is stored in an Integer. This also happens when the job
            ' has no reminders.
            SendCancelCompleteJobCmd = True

        Catch ex As Exception
            SendCancelCompleteJobCmd = 0
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & sSQLstring & "=>" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Function
    ''' <summary>
    ''' Adds one to the CounterMessage row for Jobtype, then reads the new value back: a stored 41
    ''' becomes 42, and 42 is returned. The update result is not checked. -1 comes back when no row
    ''' exists for Jobtype or when an error occurs.
    ''' </summary>
    Public Function SendGetNextJobCounter(ByVal Jobtype As String) As Long
        Dim rs As New ADODB.Recordset
        Dim sSQLstring As String
        Dim ssError As String = ""
        Try

            SendGetNextJobCounter = -1
            'update 
            sSQLstring = "update CounterMessage set Count = Count + 1 where CounterType=" & "'" & Replace(Jobtype, "'", "''") & "'"
            ExecQuery(sSQLstring, ssError)
            'select
            sSQLstring = "select Count from CounterMessage where CounterType='" & Replace(Jobtype, "'", "''") & "'"
            If ExecRS(sSQLstring, rs) Then
                If Not rs.EOF Then
                    SendGetNextJobCounter = rs.Fields(0).Value
                    Exit Function
                Else
                    rs = Nothing
                End If
            End If
        Catch ex As Exception
            SendGetNextJobCounter = -1
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Function
    ''' <summary>
    ''' Uses the same increment-then-read steps on CounterJob, but with no WHERE clause: every row
    ''' is incremented, and the first row the select returns supplies the value. -1 comes back when
    ''' the table is empty or on an error.
    ''' </summary>
    Public Function SendGetNextNewJobCounter() As Long
        Dim rs As New ADODB.Recordset
        Dim sSQLstring As String
        Dim ssError As String = ""
        Try

            SendGetNextNewJobCounter = -1
            'update 
            sSQLstring = "update CounterJob set CounterNo = CounterNo + 1"
            ExecQuery(sSQLstring, ssError)
            'select
            sSQLstring = "select CounterNo from CounterJob"
            If ExecRS(sSQLstring, rs) Then
                If Not rs.EOF Then
                    SendGetNextNewJobCounter = rs.Fields(0).Value
                    Exit Function
                Else
                    rs = Nothing
                End If
            End If
        Catch ex As Exception
            SendGetNextNewJobCounter = -1
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Function
    ''' <summary>
    ''' Scans the field list of an already opened recordset for FieldName, ignoring letter case
    ''' because of vbTextCompare. A Nothing recordset, or any error, gives False.
    ''' </summary>
    Public Function FieldExists(ByVal rsRecSet As ADODB.Recordset, ByVal FieldName As String) As Boolean
        Dim fField As ADODB.Field
        Dim bFound As Boolean
        Try


            If Not rsRecSet Is Nothing Then
                For Each fField In rsRecSet.Fields
                    If StrComp(fField.Name, FieldName, vbTextCompare) = 0 Then bFound = True : Exit For
                Next
            End If
            FieldExists = bFound
        Catch ex As Exception
            FieldExists = False
        End Try
    End Function

    ''' <summary>
    ''' Sends an FTP MakeDirectory request for folder_name, which must be the full ftp address of
    ''' the new folder. Returns False only when the server answers ActionNotTakenFileUnavailable;
    ''' other failures are logged and still return True, as success does. The request is built
    ''' outside the Try, so a malformed address raises to the caller.
    ''' </summary>
    Public Function FtpFolderCreate(ByVal folder_name As String, ByVal username As String, ByVal password As String) As Boolean

        Dim ftpRequest As FtpWebRequest = DirectCast(WebRequest.Create(folder_name), FtpWebRequest)
        ftpRequest.Credentials = New NetworkCredential(username, password)
        ftpRequest.Method = WebRequestMethods.Ftp.MakeDirectory
        Try

            Using ftpResponse As FtpWebResponse = DirectCast(ftpRequest.GetResponse(), FtpWebResponse)

            End Using
        Catch ex As WebException
            ' if getting response error
            Dim response As FtpWebResponse = DirectCast(ex.Response, FtpWebResponse)
            ' With no server reply, as when the connection cannot be made, the exception text is
            ' logged instead.
            If response Is Nothing Then
                DisplayMessage("FtpFolderCreate :" & ex.Message, "Err")
            ElseIf response.StatusCode = FtpStatusCode.ActionNotTakenFileUnavailable Then
                Return False
            Else
                DisplayMessage("FtpFolderCreate :" & response.StatusDescription, "Err")
            End If
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Uploads one local file to FTPAddress under the same file name, using active mode, binary
    ''' transfer and a connection that is not kept alive. The whole file is read into memory first,
    ''' so its length must fit an Integer. Errors are logged, not raised.
    ''' </summary>
    Public Sub uploadFileViaFTP(ByVal FTPAddress As String, ByVal filePath As String, ByVal username As String, ByVal password As String)

        Try
            ' Get the object used to communicate with the server.

            Dim request As System.Net.FtpWebRequest = CType(WebRequest.Create(FTPAddress + "/" _
                        + System.IO.Path.GetFileName(filePath)), System.Net.FtpWebRequest)

            request.Method = System.Net.WebRequestMethods.Ftp.UploadFile

            request.Credentials = New System.Net.NetworkCredential(username, password)

            request.UsePassive = False
            request.UseBinary = True
            request.KeepAlive = False

            ' Copy the contents of the file to the request stream.

            Dim fileContents As Byte() = Nothing

            Using sourceStream As IO.FileStream = IO.File.OpenRead(filePath)
                ' For an empty file, Length - 1 is -1, which ReDim turns into an empty array, so
                ' an empty file is uploaded.
                ReDim fileContents(CInt(sourceStream.Length - 1))
                sourceStream.Read(fileContents, 0, fileContents.Length)
            End Using


            Using requestStream As IO.Stream = request.GetRequestStream()
                requestStream.Write(fileContents, 0, fileContents.Length)
            End Using

        Catch e As Exception

            DisplayMessage("Failed to upload.Please check the ftp settings" & e.Message, "Err")

        End Try

    End Sub
    ''' <summary>
    ''' Downloads the remote file with the same name as filePath into the destination folder,
    ''' overwriting any local file of that name. It copies in chunks until Read returns 0. Progress
    ''' goes to the console. Success and failure are logged as Log entries, and the failure's error
    ''' text as an Err entry.
    ''' </summary>
    Public Sub DownloadFileViaFTP(ByVal FTPAddress As String, ByVal filePath As String, ByVal username As String, ByVal password As String, ByVal destination As String)
        Try
            ' Get the object used to communicate with the server.
            Dim request As System.Net.FtpWebRequest = CType(WebRequest.Create(FTPAddress + "/" + System.IO.Path.GetFileName(filePath)), System.Net.FtpWebRequest)
            request.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
            request.Credentials = New System.Net.NetworkCredential(username, password)
            request.UsePassive = False
            request.UseBinary = True
            request.KeepAlive = False
            Using ftpStream As System.IO.Stream = request.GetResponse().GetResponseStream()
                Using fileStream As System.IO.Stream = System.IO.File.Create(destination & "\" & System.IO.Path.GetFileName(filePath))
                    ' New Byte(10239) declares an upper bound, which gives a 10,240-byte buffer.
                    Dim buffer As Byte() = New Byte(10239) {}
                    Dim read As Integer
                    Do
                        read = ftpStream.Read(buffer, 0, buffer.Length)
                        If read > 0 Then
                            fileStream.Write(buffer, 0, read)
                            Console.WriteLine("Downloaded {0} bytes", fileStream.Position)
                        End If
                    Loop While read > 0
                End Using
            End Using
            DisplayMessage("Downloaded Successfully")
        Catch e As Exception
            DisplayMessage("Failed to download.Please check the ftp settings")
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & e.Message, "Err")
        End Try

    End Sub
    ''' <summary>
    ''' Posts form-encoded data to sServerUrl/php with no proxy. True when the server answered with
    ''' success. The reply is closed, so the connection is free for the next post.
    ''' </summary>
    Public Function HttpPost(ByVal php As String, PostString As String) As Boolean
        Try
            ' Create a request using a URL that can receive a post. 
            Dim request As HttpWebRequest = _
                DirectCast(WebRequest.Create(sServerUrl & "/" & php), HttpWebRequest)
            ' Set the Method property of the request to POST.
            request.Method = "POST"
            ' Nothing skips any system proxy, so the post goes straight to the server.
            request.Proxy = Nothing
            ' Create POST data and convert it to a byte array.
            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(PostString)
            ' Set the ContentType property of the WebRequest.
            request.ContentType = "application/x-www-form-urlencoded"
            ' Set the ContentLength property of the WebRequest.
            request.ContentLength = byteArray.Length
            ' Get the request stream.
            Dim dataStream As IO.Stream = request.GetRequestStream()
            ' Write the data to the request stream.
            dataStream.Write(byteArray, 0, byteArray.Length)
            ' Close the Stream object.
            dataStream.Close()
            ' Error statuses raise WebException here, which is how a failed post returns False.
            ' The response body is never read.
            request.GetResponse().Close()
            Return True
        Catch ex As WebException
            ' Closing the error response releases its connection as well.
            If ex.Response IsNot Nothing Then ex.Response.Close()
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deletes every file in Folder and, recursively, in its subfolders, but leaves the folders
    ''' themselves. Each level has its own Try, so a failure in one subfolder is logged and the
    ''' other subfolders are still visited. A failure among a folder's own files stops the rest of
    ''' that folder's work. A missing folder does nothing.
    ''' </summary>
    Public Sub DeleteFilesFromFolder(ByVal Folder As String)
        Try

            If (IO.Directory.Exists(Folder)) Then
                For Each fileName As String In IO.Directory.GetFiles(Folder)
                    IO.File.Delete(fileName)
                Next
                'delete files in subdirectory
                For Each subFolder As String In IO.Directory.GetDirectories(Folder)
                    DeleteFilesFromFolder(subFolder)
                Next
            End If

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub
    ''' <summary>
    ''' Builds a one-level XML document whose root element is DocType and whose child elements are
    ''' named by their position in ids. Login expects UserId, Password and MyIPAddress. LoginOld and
    ''' Logout expect UserId and MyIPAddress. CheckIn and GuestInformation expect RoomNumber, Date,
    ''' GuestName, GuestLanguage, Password, COS and EnforcePassword. For example, Logout with "u1"
    ''' and "pc1" gives a Logout element holding UserId u1 and MyIPAddress pc1. Any other DocType
    ''' gives an empty root element.
    ''' </summary>
    Public Function GenerateXml(ids As List(Of String), DocType As String) As String

        Dim sStringWriter As New System.IO.StringWriter()

        Dim xmlWriter As New System.Xml.XmlTextWriter(sStringWriter)

        Dim i As Int16 = 0

        Try

            xmlWriter.WriteStartDocument()


            xmlWriter.WriteStartElement(DocType)

            Select Case DocType

                Case "Login"

                    For Each id As String In ids

                        Select Case i

                            Case 0

                                xmlWriter.WriteStartElement("UserId")

                            Case 1

                                xmlWriter.WriteStartElement("Password")

                            Case 2

                                xmlWriter.WriteStartElement("MyIPAddress")

                        End Select

                        ' i counts the items already written, so ids must be in the order listed
                        ' for its DocType.
                        i = i + 1

                        ' WriteString escapes characters such as ampersands, so callers pass
                        ' values without escaping them.
                        xmlWriter.WriteString(id)

                        xmlWriter.WriteEndElement()

                    Next
                Case "LoginOld"

                    For Each id As String In ids

                        Select Case i

                            Case 0

                                xmlWriter.WriteStartElement("UserId")

                            Case 1

                                xmlWriter.WriteStartElement("MyIPAddress")

                        End Select

                        i = i + 1

                        xmlWriter.WriteString(id)

                        xmlWriter.WriteEndElement()

                    Next

                Case "Logout"

                    For Each id As String In ids

                        Select Case i

                            Case 0

                                xmlWriter.WriteStartElement("UserId")

                            Case 1

                                xmlWriter.WriteStartElement("MyIPAddress")

                        End Select

                        i = i + 1

                        xmlWriter.WriteString(id)

                        xmlWriter.WriteEndElement()

                    Next
                Case "CheckIn", "GuestInformation"


                    For Each id As String In ids

                        Select Case i

                            Case 0

                                xmlWriter.WriteStartElement("RoomNumber")

                            Case 1
                                xmlWriter.WriteStartElement("Date")
                            Case 2

                                xmlWriter.WriteStartElement("GuestName")
                            Case 3
                                xmlWriter.WriteStartElement("GuestLanguage")


                            Case 4
                                xmlWriter.WriteStartElement("Password")
                            Case 5
                                xmlWriter.WriteStartElement("COS")
                            Case 6
                                xmlWriter.WriteStartElement("EnforcePassword")

                        End Select

                        i = i + 1

                        xmlWriter.WriteString(id)

                        xmlWriter.WriteEndElement()

                    Next
            End Select


            xmlWriter.WriteEndElement()

            xmlWriter.WriteEndDocument()

            ' Writing to a StringWriter makes the writer declare utf-16, and that declaration is
            ' removed so only the elements remain. Errors are logged and give "".
            GenerateXml = sStringWriter.ToString().Replace("<?xml version=" + Chr(34) + "1.0" + Chr(34) + " encoding=" + Chr(34) + "utf-16" + Chr(34) + "?>", "")

        Catch ex As Exception
            DisplayMessage("GenerateXml : " & ex.Message, "Err")
            GenerateXml = ""
        End Try

    End Function
    ''' <summary>
    ''' Removes every carriage return and line feed without putting spaces in their place. ExecRS
    ''' relies on it to flatten SQL onto one line.
    ''' </summary>
    Public Function TrimCrLf(ByVal sString As String) As String
        Try

            sString = sString.Replace(vbCr, "")
            sString = sString.Replace(vbLf, "")
            sString = sString.Replace(vbCrLf, "")
            TrimCrLf = sString
        Catch ex As Exception
            TrimCrLf = sString
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try

    End Function
    ''' <summary>
    ''' Removes every StartChar and StopChar anywhere in the text, not only at the ends.
    ''' </summary>
    Public Function RemoveStxEtx(ByVal sString As String) As String
        Try
            sString = sString.Replace(StartChar, "")
            sString = sString.Replace(StopChar, "")
            RemoveStxEtx = sString
        Catch ex As Exception
            RemoveStxEtx = sString
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Function
    ''' <summary>
    ''' Fills the template for Source "New" (sFormatNewMessage) by replacing each angle-bracket
    ''' placeholder with its argument. Any other Source, or an empty template, returns "". An empty
    ''' argument removes its placeholder, so "Job &lt;JobID&gt; room &lt;Room&gt;" with ID "15" and
    ''' Room "" gives "Job 15 room ". &lt;Content&gt; is the exception: when content is empty, that
    ''' placeholder stays in the text.
    ''' </summary>
    Public Function FormatSMS(ByVal Source As String, ByVal ID As String, ByVal Room As String, ByVal guestname As String, ByVal VIP As String, ByVal Language As String, ByVal SPG As String, ByVal content As String, ByVal JobDuration As String) As String

        Try

            Dim sBody As String = ""
            Select Case Source
                Case "New" : sBody = sFormatNewMessage
            End Select
            If sBody = "" Then FormatSMS = "" : Exit Function

            If ID <> "" Then
                ' Replace compares case-sensitively here, so placeholders must match exactly;
                ' <jobid> in lower case is left alone.
                sBody = Replace(sBody, "<JobID>", ID)
            Else
                sBody = Replace(sBody, "<JobID>", "")
            End If
            If Room <> "" Then
                sBody = Replace(sBody, "<Room>", Room)
            Else
                sBody = Replace(sBody, "<Room>", "")
            End If
            If guestname <> "" Then
                sBody = Replace(sBody, "<GuestName>", guestname)
            Else
                sBody = Replace(sBody, "<GuestName>", "")
            End If
            If VIP <> "" Then
                sBody = Replace(sBody, "<VIP>", VIP)
            Else
                sBody = Replace(sBody, "<VIP>", "")
            End If
            If Language <> "" Then
                sBody = Replace(sBody, "<Language>", Language)
            Else
                sBody = Replace(sBody, "<Language>", "")
            End If
            If SPG <> "" Then
                sBody = Replace(sBody, "<SPG>", SPG)
            Else
                sBody = Replace(sBody, "<SPG>", "")
            End If
            If content <> "" Then
                sBody = Replace(sBody, "<Content>", content)
            End If
            If JobDuration <> "" Then
                sBody = Replace(sBody, "<JobDuration>", JobDuration)
            Else
                sBody = Replace(sBody, "<JobDuration>", "")

            End If

            FormatSMS = sBody
        Catch ex As Exception
            FormatSMS = ""
        End Try

    End Function
    ''' <summary>
    ''' Returns the level-1 expiry timer for a job code. It first looks in tbJobExpireByJob by exact
    ''' code. When there is no row, it looks in tbJobExpireAction with a job type built as "00" plus
    ''' the code's first character, so "A12" becomes "00A". If neither is found, or on any error, it
    ''' returns 0.
    ''' </summary>
    Public Function GetExpiryTime(ByVal sJobCode As String) As Long
        Dim sSql As String
        Dim sJobType As String = ""
        Dim rs As New ADODB.Recordset

        Try

            'If not unique to sJobCode , look for sJobType instead 
            sSql = "Select nExpireTimer From tbJobExpireByJob Where sJobCode = '" & Replace(sJobCode, "'", "''") & "' AND nExpireLevel = 1"
            If ExecRS(sSql, rs) Then
                Dim result As Long = rs.Fields(0).Value
                rs.Close()
                rs = Nothing
                Return result
            Else
                ' An empty sJobCode makes Substring raise an error, which the Catch logs and
                ' answers with 0.
                sJobType = "00" & sJobCode.Substring(0, 1)
                sSql = "Select nExpireTimer From tbJobExpireAction " & _
                       "WHERE (nExpireLevel = 1) And (sJobType = '" & Replace(sJobType, "'", "''") & "')"
                If ExecRS(sSql, rs) Then
                    Dim result As Long = rs.Fields(0).Value
                    rs.Close()
                    rs = Nothing
                    Return result
                End If
            End If
            Return 0
        Catch ex As Exception

            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Renames a column with the sp_rename system procedure, inserting the names as written. True
    ''' only means no exception escaped; ExecQuery merely logs a rejected statement.
    ''' </summary>
    Function RenameFieldToTable(ByVal TableName As String, ByVal FieldName As String, ByVal NewFieldName As String) As Boolean
        Dim sSQL As String
        Dim sError As String = ""

        Try
            RenameFieldToTable = False

            sSQL = "sp_rename '" & TableName & "." & FieldName & "','" & NewFieldName & "','COLUMN'"
            ExecQuery(sSQL, sError)
            RenameFieldToTable = True
        Catch ex As Exception
            RenameFieldToTable = False
        End Try
    End Function
    ''' <summary>
    ''' Builds ALTER TABLE ... ADD. A defaultValue of "*" or empty adds no DEFAULT clause. A value
    ''' longer than one character is used as written. A one-character value, "0" included, becomes
    ''' DEFAULT ' '.
    ''' </summary>
    Function AddFieldToTable(ByVal TableName As String, ByVal FieldName As String, ByVal FieldType As String, ByVal defaultValue As String) As Boolean
        Dim sSQL As String
        Dim sError As String = ""
        Try
            AddFieldToTable = False

            sSQL = "ALTER TABLE " & TableName & " ADD " & FieldName & " " & FieldType

            If Trim(defaultValue) <> "*" And Trim(defaultValue) <> "" Then
                If Len(Trim(defaultValue)) > 1 Then
                    sSQL = sSQL & " DEFAULT " & defaultValue
                Else
                    sSQL &= " DEFAULT ' '"
                End If
            End If
            ' ExecQuery's result is not checked, so True is returned even when the server refuses
            ' the column. ExecQuery logs that case unless it carries its excluded error number.
            ExecQuery(sSQL, sError)

            AddFieldToTable = True
        Catch ex As Exception
            AddFieldToTable = False
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Function
    ''' <summary>
    ''' Stores a setting by deleting rows with this setting_name and inserting a fresh one. A blank
    ''' value is stored as a single space; other values are trimmed. A failed delete is logged, but
    ''' the insert is still tried.
    ''' </summary>
    Sub SettingField(ByVal field As String, ByVal value As String)
        Dim sSql As String = ""
        Dim sErr As String = ""
        Try
            sSql = "delete from tbCCSsetting where setting_name = '" & Replace(field, "'", "''") & "'"
            If Not ExecQuery(sSql, sErr) Then DisplayMessage("SettingField Delete : " & field & " ** " & sErr, "Err")
            If Trim(value) <> "" Then
                sSql = "insert into tbCCSsetting (setting_name,setting_value) values  ('" & Replace(field, "'", "''") & "','" & Replace(value.Trim, "'", "''") & "')"
            Else
                sSql = "insert into tbCCSsetting (setting_name,setting_value) values  ('" & Replace(field, "'", "''") & "',' ')"
            End If
            If Not ExecQuery(sSql, sErr) Then DisplayMessage("SettingField Insert : " & field & " value : " & value & sErr)

        Catch ex As Exception
            DisplayMessage("Common-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' An empty string counts as valid, and since Nothing compares equal to "" in Visual Basic, so
    ''' does Nothing. Otherwise the text must be a local part, an @, a domain and a final label of 2
    ''' to 4 letters; a final label of five or more letters fails.
    ''' </summary>
    Public Function isValidEmailAddress(ByVal EmailAddress As String) As Boolean

        If EmailAddress = "" Then
            isValidEmailAddress = True
        Else
            Dim filter As New Regex("^[a-zA-Z0-9._%+-]+@[a-zA-Z0-9.-]+\.[a-zA-Z]{2,4}$")
            Dim match As Match = filter.Match(EmailAddress)
            If match.Success Then
                isValidEmailAddress = True
            Else
                isValidEmailAddress = False
            End If
        End If


    End Function

    ''' <summary>
    ''' Sends one plain-text message, with an optional attachment, in one of three ways chosen by
    ''' the flags. With neither flag set there is no SSL setup. bSmtpSSL alone calls SSL_init.
    ''' bSmtpTLS alone calls SSL_init and also sets SSL_starttls. A failed send returns the mail
    ''' component's error text, with a prefix in TLS mode. Exceptions are logged and returned as a
    ''' message naming sTo.
    ''' </summary>
    Public Function SendMailByEASendMail(ByVal sTo As String, ByVal sSubject As String, ByVal sFrom As String, ByVal sBody As String, ByVal sSmtpServer As String, ByVal iSmtpPort As Integer, ByVal sSmtpUser As String, ByVal sSmtpPword As String, ByVal sFilePath As String, ByVal bSmtpSSL As Boolean, ByVal bSmtpTLS As Boolean) As String
        Try

            Dim oMail As New EASendMailObjLib.Mail()
            oMail = New EASendMailObjLib.Mail()
            'Set your license code here
            oMail.LicenseCode = "YOUR-EASENDMAIL-LICENSE-CODE"
            If Not bSmtpSSL And Not bSmtpTLS Then
                ' Set SMTP server address and it also can be an ip address
                oMail.ServerAddr = sSmtpServer

                ' Set sender email address
                oMail.FromAddr = sFrom

                oMail.ServerPort = iSmtpPort

                ' Set recipient email address
                oMail.AddRecipientEx(sTo, 0)
                If sEmailBcc <> "" Then oMail.AddRecipientEx(sEmailBcc, 2)

                ' In this mode credentials are set only for a non-blank user, so servers that need
                ' no login are supported; the SSL and TLS modes always set them.
                If sSmtpUser.Trim <> "" Then
                    oMail.UserName = sSmtpUser
                    oMail.Password = sSmtpPword
                End If
                oMail.Subject = sSubject
                oMail.BodyText = sBody

                ' Add an attachment from local disk
                If sFilePath <> "" Then
                    oMail.AddAttachment(sFilePath)
                End If

                ' SendMail returns 0 on success. Any other value means the message was not sent,
                ' and the error text is returned at once.
                If oMail.SendMail() = 0 Then


                    SendMailByEASendMail = "Email Sent"
                Else

                    Return oMail.GetLastErrDescription()
                End If
            ElseIf bSmtpSSL And Not bSmtpTLS Then
                oMail.ServerAddr = sSmtpServer
                oMail.ServerPort = iSmtpPort
                oMail.UserName = sSmtpUser
                oMail.Password = sSmtpPword

                oMail.SSL_init()

                oMail.FromAddr = sFrom
                oMail.AddRecipientEx(sTo, 0)
                If sEmailBcc <> "" Then oMail.AddRecipientEx(sEmailBcc, 2)
                oMail.Subject = sSubject
                oMail.BodyText = sBody

                If sFilePath <> "" Then
                    oMail.AddAttachment(sFilePath)
                End If

                If oMail.SendMail() = 0 Then

                    SendMailByEASendMail = "Email was sent successfully via SSL!"
                Else
                    Return oMail.GetLastErrDescription()

                End If
            ElseIf Not bSmtpSSL And bSmtpTLS Then
                oMail.FromAddr = sFrom
                oMail.AddRecipientEx(sTo, 0)
                If sEmailBcc <> "" Then oMail.AddRecipientEx(sEmailBcc, 2)
                oMail.Subject = sSubject
                oMail.BodyText = sBody
                oMail.ServerAddr = sSmtpServer
                oMail.ServerPort = iSmtpPort
                oMail.UserName = sSmtpUser
                oMail.Password = sSmtpPword
                oMail.SSL_init()
                ' Try TLS connection
                oMail.SSL_starttls = True
                If sFilePath <> "" Then
                    oMail.AddAttachment(sFilePath)
                End If

                If oMail.SendMail() = 0 Then
                    SendMailByEASendMail = "Email was sent successfully via TLS!"


                Else
                    Return "Failed to send email with the following error:" & oMail.GetLastErrDescription()
                End If
            End If

            oMail = Nothing
            ' Each successful branch assigns its own text to the function name, but this Return
            ' replaces it, so callers see this text after any successful send.
            Return "Email was sent successfully to " & sTo
        Catch ex As Exception
            Dim err As String

            err = "Failed to send email to " & sTo & " with the following error:" & ex.Message
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
            Return err
        End Try
    End Function
End Module
