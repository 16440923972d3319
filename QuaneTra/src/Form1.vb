Imports System.IO.Compression
Imports System.Net
''' <summary>
''' Updater form: Load connects to the database, reads the server URL and ends running copies of the
''' main program. Each Timer1 tick downloads and unpacks the new package, then starts the program
''' and exits once the unpack has succeeded.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Opened by ConnectDB and used by ExecRS.
    ''' </summary>
    Public g_Connection As ADODB.Connection
    ''' <summary>
    ''' Read from tbCCSsetting at load; the package is fetched from its uploads folder.
    ''' </summary>
    Public sServerUrl As String
    Dim WithEvents _Downloader As WebFileDownloader
    ''' <summary>
    ''' Set True only after the zip has been extracted; Timer1_Tick relaunches and exits only when
    ''' it is True.
    ''' </summary>
    Public bDownloadStatus As Boolean = False

    Private Sub _Downloader_FileDownloadSizeObtained(ByVal iFileSize As Long) Handles _Downloader.FileDownloadSizeObtained
        ProgBar.Value = 0
        ' Maximum holds the byte count, so the progress events below can set Value in bytes.
        ProgBar.Maximum = Convert.ToInt32(iFileSize)
    End Sub

    Private Sub _Downloader_FileDownloadComplete() Handles _Downloader.FileDownloadComplete
        txtAction.Text += "File Download Complete" + vbCrLf
        ProgBar.Value = ProgBar.Maximum
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(1500)
    End Sub

    Private Sub _Downloader_AmountDownloadedChanged(ByVal iNewProgress As Long) Handles _Downloader.AmountDownloadedChanged
        ProgBar.Value = Convert.ToInt32(iNewProgress)
        ' Both sizes are in bytes; FormatFileSize turns them into readable text.
        lblProgress.Text = WebFileDownloader.FormatFileSize(iNewProgress) & " of " & WebFileDownloader.FormatFileSize(ProgBar.Maximum) & " downloaded"
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rs As New ADODB.Recordset
        Dim strsql As String
        Try
            ' Without a connection, the setting query below cannot give a URL.
            If ConnectDB() = False Then
                MessageBox.Show("Unable To connect SQL Database", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Application.Exit()
            End If

            strsql = "Select setting_value from tbCCSsetting where setting_name='Server_URL'"
            If ExecRS(strsql, rs) Then
                If rs.EOF = False Then
                    ' Trim removes stray spaces, since the URL is concatenated directly with
                    ' "/uploads/BravaZo.zip".
                    sServerUrl = rs.Fields(0).Value.trim
                    txtAction.Text = "Server URL: " & sServerUrl + vbCrLf
                    rs.Close()
                End If
                rs = Nothing
            End If

            txtAction.Text += "Closing BravaZo application" + vbCrLf

            ' Running copies are killed because their files would otherwise be locked when
            ' Runprocess deletes and replaces them.
            Dim oProcess1 As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcessesByName("BravaZo")
            For Each p As System.Diagnostics.Process In oProcess1
                p.Kill()
                txtAction.Text += "BravaZo application closed" + vbCrLf
            Next

        Catch ex As Exception
            DisplayMessage("Form Load :" + ex.Message)
        End Try

    End Sub

    Private Sub Runprocess()

        Try

            ' Disabled first so that the DoEvents calls below cannot let another tick start a
            ' second run.
            Timer1.Enabled = False

            If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "BravaZo.zip") = True Then
                ' An old zip is removed so that the size check below measures only the new
                ' download.
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "BravaZo.zip")
            End If
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(500)

            txtAction.Text += "Downloading " + sServerUrl + "/uploads/BravaZo.zip" + vbCrLf

            Dim sUrl As String = sServerUrl + "/uploads/BravaZo.zip"
            Dim sFileSavePath As String = AppDomain.CurrentDomain.BaseDirectory & "BravaZo.zip"

            _Downloader = New WebFileDownloader
            _Downloader.DownloadFileWithProgress(sUrl, sFileSavePath)

            Dim sFileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(sFileSavePath)
            txtAction.Text += "File Size : " & sFileInfo.Length & vbCrLf

            ' A zero-length file counts as a failed download. If no file was written at all,
            ' reading Length throws, the Catch logs it, and bDownloadStatus stays False.
            If sFileInfo.Length = 0 Then
                txtAction.Text += "Download File failed!" + vbCrLf
                bDownloadStatus = False
                Exit Sub
            End If

            ' ExtractToDirectory throws when a target file already exists, so the files that the
            ' package brings are deleted first.
            If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "BravaZo.exe") = True Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "BravaZo.exe")
            End If
            If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "EASendMailObj.dll") = True Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "EASendMailObj.dll")
            End If
            If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "MySql.Data.DLL") = True Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "MySql.Data.DLL")
            End If

            ' Only files are removed, recursively; the folders themselves stay, which
            ' ExtractToDirectory accepts.
            DeleteFilesFromFolder(AppDomain.CurrentDomain.BaseDirectory + "\Report_SQL")
            DeleteFilesFromFolder(AppDomain.CurrentDomain.BaseDirectory + "\Report_SQL_Chinese")
            DeleteFilesFromFolder(AppDomain.CurrentDomain.BaseDirectory + "\Report_SQL_TradChinese")

            Dim zipPath As String = AppDomain.CurrentDomain.BaseDirectory & "BravaZo.zip"
            Dim extractPath As String = AppDomain.CurrentDomain.BaseDirectory

            txtAction.Text += "Unzipping BravaZo.zip" + vbCrLf

            System.IO.Compression.ZipFile.ExtractToDirectory(zipPath, extractPath)
            bDownloadStatus = True
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(1500)


        Catch ex As Exception
            DisplayMessage("Runprocess :" + ex.Message)
        End Try

    End Sub

    Public Function DisplayMessage(ByVal strMsg As String, Optional Type As String = "") As Integer
        'Log details with date and time into logfiles.
        Dim sFileName As String
        Dim sFolder As String
        Dim f As IO.DirectoryInfo
        Dim objFSO As System.IO.StreamWriter
        DisplayMessage = 0
        Try

            sFolder = DateTime.Now.ToString("yyyyMM")
            sFileName = DateTime.Now.ToString("yyyyMMdd")

            ' Logs go to Log\yyyyMM\<Type>-yyyyMMdd.log, with PD as the type when none is given;
            ' for example, Type "Err" writes to an Err- file in that month's folder.
            f = New IO.DirectoryInfo(Application.StartupPath & "\Log\" & sFolder)
            If f.Exists = False Then
                MkDir(Application.StartupPath & "\Log\" & sFolder)
            End If
            If Type <> "" Then
                sFileName = Application.StartupPath & "\Log\" & sFolder & "\" & Type & "-" & sFileName + ".log"
            Else
                sFileName = Application.StartupPath & "\Log\" & sFolder & "\PD" & "-" & sFileName + ".log"
            End If

            objFSO = System.IO.File.AppendText(sFileName)
            objFSO.WriteLine(Now.ToString("dd/MM/yyy HH:mm:ss") & " : " & strMsg)
            objFSO.Close()
            DisplayMessage = True
        Catch ex As Exception
            ' The Type <> "Err" check stops recursion: a failure while writing the Err log is not
            ' logged again.
            If Type <> "Err" Then DisplayMessage("Common-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Function

    Public Sub DeleteFilesFromFolder(ByVal Folder As String)
        Try
            If IO.Directory.Exists(Folder) = True Then
                For Each _file As String In IO.Directory.GetFiles(Folder)
                    IO.File.Delete(_file)
                Next
                For Each _folder As String In IO.Directory.GetDirectories(Folder)
                    ' Recursing clears the files of every subfolder but leaves the subfolders in
                    ' place.
                    DeleteFilesFromFolder(_folder)
                Next
            End If
        Catch ex As Exception
            DisplayMessage("Common-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Public Sub Download_ProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)
        Try

            ' Sets the bar as a whole percent; for example, 512 of 2048 bytes gives 25.
            ProgBar.Value = CInt(Math.Round(e.BytesReceived / e.TotalBytesToReceive * 100, 0, MidpointRounding.AwayFromZero))
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(100)

        Catch ex As Exception
            DisplayMessage("Download_ProgressChanged-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        System.Windows.Forms.Application.DoEvents()
        Runprocess()

        Timer1.Enabled = False
        System.Threading.Thread.Sleep(1500)
        If bDownloadStatus = True Then
            ' The relative name is resolved against the current working directory.
            System.Diagnostics.Process.Start("BravaZo.exe")
            System.Windows.Forms.Application.Exit()
        End If

    End Sub

    Public Function ExecRS(ByRef sSQL As String, ByRef rs As ADODB.Recordset) As Boolean

        ExecRS = False
        ' A blank statement returns False without touching the connection.
        If Trim(sSQL) = "" Then Exit Function
        Try

            If rs Is Nothing Then rs = New ADODB.Recordset
            If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
            ' The dynamic, optimistic recordset keeps rs open on g_Connection for the caller to
            ' read.
            rs.Open(sSQL, g_Connection, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If rs.State = ADODB.ObjectStateEnum.adStateOpen Then
                ExecRS = True
                ' A query with no rows also returns False and sets rs to Nothing, so callers
                ' cannot tell an empty result from a failure.
                If rs.EOF Then
                    ExecRS = False
                    rs = Nothing
                End If
            End If

        Catch ex As Exception
            rs = Nothing
            ExecRS = False
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Function

    Public Function ConnectDB() As Boolean

        Dim ConnStr As String

        ConnectDB = False
        Try
            ConnStr = "Provider=MSDASQL;DSN=CallCenter;UID=sa; PWD=YOUR_DB_PASSWORD;"

            ' Any earlier connection is closed before a new one is opened on the CallCenter DSN.
            If g_Connection IsNot Nothing Then
                g_Connection.Close()
                g_Connection = Nothing
            End If
            g_Connection = New ADODB.Connection
            g_Connection.Mode = ADODB.ConnectModeEnum.adModeReadWrite
            g_Connection.Open(ConnStr)
            ConnectDB = True

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Function
End Class
