' Stand-in for ADODB (with the MSDASQL provider and the Windows ODBC data source "CallCenter").
' Only the members the programs call. It hands every statement on to MySql.Data against the
' MariaDB server that stubs/mariadb/start-db.sh starts; the DSN is read from the registry keys
' that frmFirstRun writes, as the ODBC driver manager does. T-SQL that MariaDB (sql_mode MSSQL)
' cannot take is rewritten in Rewrite, and nowhere else.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports MySql.Data.MySqlClient

Namespace ADODB

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Enum CursorTypeEnum
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
    End Enum

    Public Enum ConnectModeEnum
        adModeUnknown = 0
        adModeRead = 1
        adModeWrite = 2
        adModeReadWrite = 3
    End Enum

    ''' <summary>A statement with ? placeholders, run with the values handed to Execute.</summary>
    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String

        ''' <summary>
        ''' RecordsAffected is never filled in, unlike ADO, which returns the number of affected
        ''' records through it.
        ''' </summary>
        Public Function Execute(Optional ByRef RecordsAffected As Object = Nothing, Optional Parameters As Object = Nothing) As Recordset
            Dim rs As New Recordset
            rs.Open(CommandText, ActiveConnection, values:=CType(Parameters, Object()))
            Return rs
        End Function
    End Class

    Public Class Connection
        Private Const E_FAIL As Integer = &H80004005
        Friend Db As MySqlConnection
        ''' <summary>
        ''' Mode is stored but never applied to the MariaDB connection, unlike ADO, where it sets
        ''' the connection's access permissions.
        ''' </summary>
        Public Property Mode As ConnectModeEnum

        Public ReadOnly Property State As ObjectStateEnum
            Get
                If Db IsNot Nothing AndAlso Db.State = System.Data.ConnectionState.Open Then Return ObjectStateEnum.adStateOpen
                Return ObjectStateEnum.adStateClosed
            End Get
        End Property

        ''' <summary>Opens "DSN=..;UID=..;PWD=.." through the DSN's registry keys.</summary>
        Public Sub Open(ConnectionString As String)
            Dim parts As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each p As String In ConnectionString.Split(";"c)
                Dim i As Integer = p.IndexOf("="c)
                If i > 0 Then parts(p.Substring(0, i).Trim()) = p.Substring(i + 1).Trim()
            Next
            Dim dsn As String = If(parts.ContainsKey("DSN"), parts("DSN"), "")
            ' Only system DSNs in the 32-bit registry view are read, while the ODBC driver manager
            ' also looks for user DSNs under the current user's key.
            Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\ODBC\ODBC.INI\" & dsn)
            If dsn = "" OrElse key Is Nothing Then
                Throw New COMException("[Microsoft][ODBC Driver Manager] Data source name not found and no default driver specified", E_FAIL)
            End If
            ' An instance name after a backslash or a port after a comma is cut off, so
            ' MySql.Data's default port is used whatever the DSN names.
            Dim host As String = CStr(key.GetValue("Server", "")).Split("\"c, ","c)(0)
            Dim b As New MySqlConnectionStringBuilder()
            b.Server = If(host = "" OrElse host = "." OrElse host.ToLower() = "(local)", "127.0.0.1", host)
            b.Database = CStr(key.GetValue("Database", ""))
            b.UserID = If(parts.ContainsKey("UID"), parts("UID"), "")
            b.Password = If(parts.ContainsKey("PWD"), parts("PWD"), "")
            b.SslMode = MySqlSslMode.Disabled
            b.AllowUserVariables = True
            b.CharacterSet = "utf8mb4"
            b.ConvertZeroDateTime = True
            Try
                Db = New MySqlConnection(b.ConnectionString)
                Db.Open()
                Using c As New MySqlCommand("SET SESSION sql_mode='MSSQL,NO_BACKSLASH_ESCAPES'", Db)
                    c.ExecuteNonQuery()
                End Using
            Catch ex As MySqlException
                Db = Nothing
                Throw New COMException("[Microsoft][ODBC SQL Server Driver][SQL Server]" & ex.Message, E_FAIL)
            End Try
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then Db.Close()
            Db = Nothing
        End Sub

        Public Function Execute(CommandText As String) As Recordset
            Dim rs As New Recordset
            rs.Open(CommandText, Me)
            Return rs
        End Function

        ''' <summary>Rewrites what MariaDB in MSSQL mode refuses: TOP n, owner prefixes, the column Interval.</summary>
        Friend Shared Function Rewrite(sql As String) As String
            ' ADO passes the text to the provider as it is; here only pieces outside quoted
            ' literals change, so select top 5 * from dbo.T where a='x'; becomes select * from T
            ' where a='x' LIMIT 5.
            Dim seg() As String = sql.Split("'"c)
            Dim top As String = Nothing
            For i As Integer = 0 To seg.Length - 1 Step 2   ' even pieces lie outside string literals
                Dim s As String = seg(i)
                s = Regex.Replace(s, "(\bCallCenter\.)?(\[dbo\]|\bdbo)\.", "", RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "(?<![\[\w])Interval(?![\w\]])", "[Interval]", RegexOptions.IgnoreCase)
                Dim m As Match = Regex.Match(s, "\bselect\s+top\s+(\d+)\s", RegexOptions.IgnoreCase)
                If top Is Nothing AndAlso m.Success Then
                    top = m.Groups(1).Value
                    s = s.Remove(m.Index, m.Length).Insert(m.Index, "select ")
                End If
                seg(i) = s
            Next
            sql = String.Join("'", seg)
            If top IsNot Nothing Then sql = sql.TrimEnd().TrimEnd(";"c) & " LIMIT " & top
            Return sql
        End Function
    End Class

    Public Class Field
        Private ReadOnly rs As Recordset
        Private ReadOnly ordinal As Integer
        Public ReadOnly Property Name As String

        Friend Sub New(owner As Recordset, index As Integer, fieldName As String)
            rs = owner : ordinal = index : Name = fieldName
        End Sub

        ''' <summary>The current row's value; NULL gives DBNull.Value, as ADODB does.</summary>
        Public ReadOnly Property Value As Object
            Get
                Return rs.CurrentValue(ordinal)
            End Get
        End Property
    End Class

    Public Class Fields
        Implements IEnumerable
        Friend ReadOnly List As New List(Of Field)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                If TypeOf Index Is String Then
                    Dim f As Field = List.Find(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If f Is Nothing Then Throw New COMException("Item cannot be found in the collection corresponding to the requested name or ordinal.", &H800A0CC1)
                    Return f
                End If
                Dim i As Integer = CInt(Index)
                If i < 0 OrElse i >= List.Count Then Throw New COMException("Item cannot be found in the collection corresponding to the requested name or ordinal.", &H800A0CC1)
                Return List(i)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class Recordset
        Private rows As New List(Of Object())
        Private pos As Integer
        Public ReadOnly Property Fields As New Fields
        Public Property State As ObjectStateEnum

        ''' <summary>Runs the statement; a statement that returns rows leaves the recordset open on its first row.</summary>
        Public Sub Open(Source As Object, ActiveConnection As Object, Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly, Optional LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly, Optional values As Object() = Nothing)
            ' CursorType and LockType are ignored and all rows are read into memory at once; only
            ' the first result set with columns is kept, where ADO reaches later ones through
            ' NextRecordset.
            Dim conn As Connection = TryCast(ActiveConnection, Connection)
            If conn Is Nothing OrElse conn.Db Is Nothing Then Throw New COMException("Operation is not allowed when the object is closed.", &H800A0E78)
            If State = ObjectStateEnum.adStateOpen Then Throw New COMException("Operation is not allowed when the object is open.", &H800A0E79)
            rows.Clear() : Fields.List.Clear() : pos = 0
            Try
                Dim sql As String = Connection.Rewrite(CStr(Source))
                Using cmd As New MySqlCommand("", conn.Db)
                    If values IsNot Nothing Then   ' each ? outside a string literal takes the next value
                        Dim seg() As String = sql.Split("'"c), n As Integer = 0
                        For i As Integer = 0 To seg.Length - 1 Step 2
                            seg(i) = Regex.Replace(seg(i), "\?", Function(m)
                                                                    cmd.Parameters.AddWithValue("@p" & n, values(n))
                                                                    n += 1
                                                                    Return "@p" & (n - 1)
                                                                End Function)
                        Next
                        sql = String.Join("'", seg)
                    End If
                    cmd.CommandText = sql
                    If values IsNot Nothing Then cmd.Prepare()   ' sent apart from the text: the client would escape with \, which NO_BACKSLASH_ESCAPES does not read
                    Using r As MySqlDataReader = cmd.ExecuteReader()
                        Do
                            If r.FieldCount > 0 Then
                                For i As Integer = 0 To r.FieldCount - 1
                                    Fields.List.Add(New Field(Me, i, r.GetName(i)))
                                Next
                                While r.Read()
                                    Dim row(r.FieldCount - 1) As Object
                                    For i As Integer = 0 To r.FieldCount - 1
                                        Try
                                            row(i) = r.GetValue(i)
                                        Catch ex As MySql.Data.Types.MySqlConversionException
                                            row(i) = DBNull.Value
                                        End Try
                                    Next
                                    rows.Add(row)
                                End While
                                State = ObjectStateEnum.adStateOpen
                                Exit Do
                            End If
                        Loop While r.NextResult()
                    End Using
                End Using
            Catch ex As MySqlException
                Throw New COMException("[Microsoft][ODBC SQL Server Driver][SQL Server]" & ex.Message, &H80040E14)
            End Try
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property

        ''' <summary>
        ''' On a closed recordset this is True, where ADO raises "Operation is not allowed when the
        ''' object is closed".
        ''' </summary>
        Public ReadOnly Property EOF As Boolean
            Get
                Return pos >= rows.Count
            End Get
        End Property

        Friend Function CurrentValue(i As Integer) As Object
            If EOF Then Throw New COMException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.", &H800A0BCD)
            Return rows(pos)(i)
        End Function

        Public Sub MoveNext()
            If EOF Then Throw New COMException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.", &H800A0BCD)
            pos += 1
        End Sub

        Public Sub MoveFirst()
            pos = 0
        End Sub

        Public Sub Close()
            If State = ObjectStateEnum.adStateClosed Then Throw New COMException("Operation is not allowed when the object is closed.", &H800A0E78)
            rows.Clear() : Fields.List.Clear() : State = ObjectStateEnum.adStateClosed
        End Sub
    End Class

End Namespace
