Imports System.Net.Sockets
Imports System.IO
''' <summary>
''' Login form that opens a TCP connection to the server on port 2288 when it loads and parses lines
''' from that server into frames. It also checks the typed credentials against tbSecurityUser, then
''' sends a login XML message and closes once a match is found.
''' </summary>
Public Class frmLogin
    Private client As TcpClient
    Private sWriter As StreamWriter
    ''' <summary>
    ''' Random.Next excludes its upper bound, so this value lies in 1111..9998.
    ''' </summary>
    Private NickPrefix As Integer = New Random().Next(1111, 9999)
    ''' <summary>
    ''' These buffers are Shared, so a frame that is still incomplete when one xUpdate call ends is
    ''' continued by the next call, even across form instances.
    ''' </summary>
    Private Shared strBuffer As String
    Private Shared txtData As String
    Public Delegate Sub _xUpdate(ByVal str As String)
    Private m_iCnt As Long
    Private m_strMAC As String
    ''' <summary>
    ''' GetResult consumes frames from the front of this buffer.
    ''' </summary>
    Private m_strRecvBuffer As String
    ''' <summary>
    ''' Does the same connection steps as frmLogin_Load, but reports failure through DisplayMessage
    ''' instead of ending the application.
    ''' </summary>
    Public Sub TCPConnectServer()
        Try
            Common.sServerIP = INI.ProfileGetItem("General", "CCServerIP", "127.0.0.1", "")
            ' The port string "2288" is converted to an Integer by VB's implicit conversion.
            client = New TcpClient(Common.sServerIP, "2288")
            lblResult.Text = "TCPConnectServer :" & Common.sServerIP

            ' Create E threads that connect with the server and receive
            ' any outgoing data
            client.GetStream().BeginRead(New [Byte](0) {}, 0, 0, AddressOf read, Nothing)
            lblResult.Text = "TCPConnectServer : waiting " & Common.sServerIP

            ' This is reached only if the connection and the first BeginRead both succeeded; an
            ' exception earlier leaves the flag unchanged.
            Common.bServerConnection = True
        Catch ex As Exception
            Common.DisplayMessage("TCPConnectServer : " & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Only the two Chinese language settings change the caption; any other setting keeps the
    ''' caption set in the designer.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If Common.iLanguage = language.Chinese Then
                Me.Text = "登录"
            ElseIf Common.iLanguage = language.ChineseTraditional Then
                Me.Text = "登录"
            End If
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Pre-fills the last user ID and connects. Any exception during the connection shows a warning
    ''' and terminates the process, so the form is never usable without a server.
    ''' </summary>
    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ApplyLanguage()

            Dim strDefault As String = INI.ProfileGetItem("General", "LastLoginUser", "", "")

            txtUserID.Text = Trim(strDefault)
            ' Focus goes to the password box only when a remembered user ID exists.
            If strDefault.Trim <> "" Then
                txtPassword.Focus()
            End If

            Common.sServerIP = INI.ProfileGetItem("General", "CCServerIP", "127.0.0.1", "")
            client = New TcpClient(Common.sServerIP, "2288")

            ' Create E threads that connect with the server and receive
            ' any outgoing data
            client.GetStream().BeginRead(New [Byte](0) {}, 0, 0, AddressOf read, Nothing)
            Common.bServerConnection = True
        Catch ex As Exception
            MessageBox.Show("Unable to Connect VELRANEX Server!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            frmMain.ToolStripStatusLabel4.Text = "Unable to Connect VELRANEX Server! At IP :" & Common.sServerIP & ":2288"
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

            Application.Exit()
            End
        End Try
    End Sub
    ''' <summary>
    ''' read runs on a thread-pool callback, so this method re-enters itself on the UI thread
    ''' through Invoke before touching controls. It then scans the text one character at a time. A
    ''' StartChar character begins a new frame, a StopChar character completes it, and every other
    ''' character is appended.
    ''' </summary>
    Public Sub xUpdate(ByVal str As String)
        Try
            Dim i As Integer
            Dim StartChar As String
            Dim StopChar As String

            If Common.StopChar = "" Then
                StopChar = vbCrLf
            Else
                StopChar = Common.StopChar
            End If

            Dim StopLen As Integer = Len(StopChar)
            StartChar = Common.StartChar

            If Me.InvokeRequired Then
                ' Invoke is synchronous, so the reading thread waits until the UI thread has
                ' parsed this text.
                Me.Invoke(New _xUpdate(AddressOf xUpdate), New Object() {str})
            Else
                For i = 1 To str.Length Step 1
                    If Mid(str, i, 1) = StopChar Then
                        strBuffer = strBuffer & Mid(str, i, 1)
                        txtData = txtData & strBuffer
                        txtData = Common.TrimCrLf(txtData)
                        txtData = Common.RemoveStxEtx(txtData)
                        ' The text before the colon is the user ID. Example: a completed frame
                        ' "alice : Bingo!" sets g_UserID to "alice" and closes the form, while any
                        ' other reply is shown in lblResult.
                        Dim userID As String = Common.Before(txtData, ":").Trim
                        If Common.After(txtData, ":").Trim = "Bingo!" Then
                            Common.g_UserID = userID
                            Me.Close()
                        Else
                            lblResult.Text = txtData
                        End If
                        ' Both buffers are cleared after every completed frame, so the next frame
                        ' starts empty.
                        txtData = ""
                        strBuffer = ""
                    ElseIf Mid(str, i, 1) = Common.StartChar Then
                        txtData = ""
                        strBuffer = ""
                        strBuffer = strBuffer & Mid(str, i, 1)
                    Else
                        strBuffer = strBuffer & Mid(str, i, 1)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each callback reads one line with a fresh StreamReader and then arms the next BeginRead.
    ''' Because of that, reading stops for good at the first exception.
    ''' </summary>
    Public Sub read(ByVal ar As IAsyncResult)
        Try
            Dim sLine As String = New StreamReader(client.GetStream()).ReadLine()
            ' ReadLine gives Nothing once the server has closed the connection.
            If sLine Is Nothing Then Throw New IOException("Connection closed by server")
            xUpdate(sLine)

            ' Threads that incept again to read
            client.GetStream().BeginRead(New [Byte](0) {}, 0, 0, AddressOf read, Nothing)
        Catch ex As Exception
            ' Display any errors we care about
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
            ' This text goes through the same frame parser as server data. bServerConnection is
            ' cleared because no further BeginRead is issued.
            xUpdate("You have disconnecting from server")
            Common.bServerConnection = False
        End Try
    End Sub
    ''' <summary>
    ''' Frames the message as StartChar + text + StopChar. WriteLine adds a line break, and Flush
    ''' pushes the bytes out at once.
    ''' </summary>
    Public Sub send(ByVal str As String)
        Try
            sWriter = New StreamWriter(client.GetStream())
            sWriter.WriteLine(Common.StartChar & str & Common.StopChar)
            sWriter.Flush()
        Catch ex As Exception
            ' Display any errors we care about
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
            ' A failure is reported through the frame parser, the same way as received text.
            xUpdate("You're not server")
        End Try
    End Sub
    ''' <summary>
    ''' Cycles through 1..100000. The first call returns 1, and the call after 100000 returns 1
    ''' again.
    ''' </summary>
    Function getNextCntr() As Long
        m_iCnt = m_iCnt + 1
        If (m_iCnt > 100000) Then
            m_iCnt = 1
        End If
        getNextCntr = m_iCnt
    End Function
    ''' <summary>
    ''' The iEncryptPassword setting picks the path. When it is 0, the plain password is compared in
    ''' SQL; otherwise the password is encrypted with a key built from a fixed prefix plus the
    ''' lowercased user ID. Single quotes are doubled, so O'Neil becomes 'O''Neil' inside the
    ''' statement.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim strBuf As String
        Dim strXML As String
        Dim params As New List(Of String)
        Dim xml As String = ""
        Dim sSqlStmt As String
        Dim rs As New ADODB.Recordset

        Try
            lblResult.Text = "'"

            If Common.iEncryptPassword = 0 Then
                sSqlStmt = "select * from tbSecurityUser where sUserId = '" & Replace(txtUserID.Text, "'", "''") & "' and sUserPassword = '" & Replace(txtPassword.Text, "'", "''") & "'"

                If Common.ExecRS(sSqlStmt, rs) Then
                    If Not rs.EOF Then
                        Common.g_UserID = txtUserID.Text
                        Common.g_UserDept = rs.Fields("sDept").Value.trim
                        Common.DisplayMessage("Login As :" & Common.g_UserID, "")
                        params.Add(txtUserID.Text)
                        params.Add(Common.sMyIPAddress)
                        xml = Common.GenerateXml(params, "LoginOld")
                        ' The login message is sent and the form closes right away, without
                        ' waiting for a reply.
                        Me.send(xml)
                        Me.Close()
                    Else
                        lblResult.Text = "Invalid User ID or Password!"
                        txtPassword.Focus()
                    End If
                    rs = Nothing
                Else
                    lblResult.Text = "Invalid User ID or Password!"
                End If
            Else
                ' For the VENDOR user (in any letter case), a Login message is sent before the
                ' database check, whatever that check returns. params is cleared afterwards so the
                ' success branch builds its own list.
                If UCase(txtUserID.Text) = "VENDOR" Then
                    params.Add(txtUserID.Text)
                    params.Add(Crypto.Encrypt(txtPassword.Text, "vms123" & txtUserID.Text.ToLower))
                    params.Add(Common.sMyIPAddress)

                    xml = Common.GenerateXml(params, "Login")
                    Me.send(xml)
                    params.Clear()
                End If


                sSqlStmt = "select * from tbSecurityUser where sUserId = '" & Replace(txtUserID.Text, "'", "''") & "' and sUserPassword = '" & Replace(Crypto.Encrypt(txtPassword.Text, "vms123" & txtUserID.Text.ToLower), "'", "''") & "'"
                Common.DisplayMessage("UserLogin:" & txtUserID.Text, "")
                If Common.ExecRS(sSqlStmt, rs) Then
                    If Not rs.EOF Then
                        Common.g_UserID = txtUserID.Text
                        Common.g_UserDept = rs.Fields("sDept").Value.trim
                        Common.DisplayMessage("Login As :" & Common.g_UserID, "")
                        params.Add(txtUserID.Text)
                        params.Add(Crypto.Encrypt(txtPassword.Text, "vms123" & txtUserID.Text.ToLower))
                        params.Add(Common.sMyIPAddress)
                        xml = Common.GenerateXml(params, "Login")
                        Me.send(xml)
                        Me.Close()
                    Else
                        lblResult.Text = "Invalid User ID or Password!"
                        txtPassword.Focus()
                    End If
                    rs = Nothing
                Else
                    lblResult.Text = "Invalid User ID or Password!"
                End If
            End If
        Catch ex As Exception
            ' Exceptions from the query or from reading sDept end here. send catches its own
            ' errors, so failures inside send are not reported here.
            Common.DisplayMessage("Can't connect to the server!", "Err")
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
            frmMain.ToolStripStatusLabel4.Text = "Unable to Connect VELRANEX Server! At IP :" & Common.sServerIP & ":2288"
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Application.Exit()
        End
    End Sub
    ''' <summary>
    ''' Pressing Enter in the password box runs the same login as Button1.
    ''' </summary>
    Private Sub txtPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Polls m_strRecvBuffer, calling DoEvents so the UI keeps responding, until a frame is found
    ''' or iTimeOutSec seconds pass. It returns -1 with the frame body in strReturn, or 0 on timeout
    ''' or error.
    ''' </summary>
    Public Function GetResult(ByRef strReturn As String, Optional ByVal iTimeOutSec As Long = 60) As Integer
        Try
            Dim iStart As Long
            Dim iEnd As Long

            GetResult = 0

            iStart = -1
            iEnd = -1

            Dim startTime As Date = Now
            ' InStr is 1-based and returns 0 when the text is not found. Once a stop marker is
            ' present, iStart is no longer negative, so the loop ends.
            Do While (iStart < 0 Or iEnd < 0) And DateDiff("s", startTime, Now) < iTimeOutSec

                iEnd = InStr(m_strRecvBuffer, Common.StopChar)
                If iEnd > 0 Then
                    iStart = InStr(m_strRecvBuffer, Common.StartChar)
                End If

                If iEnd > 0 And iStart < 0 Then
                    'Remove Noise
                    m_strRecvBuffer = Mid(m_strRecvBuffer, iEnd + 1)
                End If

                System.Windows.Forms.Application.DoEvents()
            Loop

            If iStart < 0 Or iEnd < 0 Then Exit Function
            ' Example: with StartChar "S", StopChar "E" and buffer "xSabcEyz", iStart=2 and
            ' iEnd=6. strReturn is Mid(buf,3,3)="abc", and the buffer keeps "yz". If no start
            ' marker exists, iStart is 0 and everything before the stop marker is returned.
            strReturn = Mid(m_strRecvBuffer, iStart + 1, iEnd - iStart - 1)
            m_strRecvBuffer = Mid(m_strRecvBuffer, iEnd + 1)

            GetResult = -1
            Common.DisplayMessage("<< " & strReturn, "")
        Catch ex As Exception
            GetResult = 0
        End Try
    End Function
End Class
