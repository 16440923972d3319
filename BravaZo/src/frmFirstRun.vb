' Registers a system ODBC data source named CallCenter for the SQL Server driver, pointing at the
' server the user types, and saves a setting derived from that text to the INI profile. It also
' appends a timestamp to FirstRun.dat beside the executable. On success the button handler ends
' the whole application; on failure it logs the error, warns about administrative rights and
' closes the form.
Imports Microsoft.Win32
Imports System.IO

Public Class frmFirstRun
    Private Sub frmFirstRun_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim oToolTip As ToolTip = New ToolTip()
        oToolTip.ShowAlways = True
        oToolTip.UseFading = True
        oToolTip.UseAnimation = True
        oToolTip.IsBalloon = True
        oToolTip.SetToolTip(txtServerIP, "For Example :" & vbNewLine & " 192.168.1.22\SQLEXPRESS")
    End Sub

    Private Sub CreateFirstRunLogFile()
        Try
            Dim writer As StreamWriter

            ' AppendText creates the file if it is absent, so each successful run adds one
            ' timestamp line.
            writer = File.AppendText(Application.StartupPath & "\FirstRun.dat")
            writer.WriteLine(Now.ToString("dd/MM/yyy HH:mm:ss"))
            writer.Close()
        Catch exception As Exception
            DisplayMessage(Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & exception.Message, "Err")
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' Set ODBC data source for CallCenter
            Dim subRegKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\ODBC\ODBC.INI\ODBC Data Sources", True)
            subRegKey.SetValue("CallCenter", "SQL Server")
            subRegKey.Close()

            subRegKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\ODBC\ODBC.INI", True)
            ' CreateSubKey opens an existing key instead of failing, so running this again is
            ' harmless.
            subRegKey.CreateSubKey("CallCenter")
            subRegKey.Close()

            subRegKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\ODBC\ODBC.INI\CallCenter", True)
            subRegKey.SetValue("Driver", "C:\Windows\system32\sqlsrv32.dll")
            subRegKey.SetValue("Database", "CallCenter")
            subRegKey.SetValue("Server", txtServerIP.Text.Trim)
            subRegKey.SetValue("LastUser", "sa")
            subRegKey.SetValue("Language", "us_english")
            subRegKey.Close()

            INI.ProfileSaveItem("General", "CCServerIP", Before(txtServerIP.Text, "\"), "")

            CreateFirstRunLogFile()


            Dim ret As DialogResult

            ' The End statement that follows stops the whole process once this box is dismissed.
            ret = MessageBox.Show("DNS updated!", "Result", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End
        Catch exception As Exception
            DisplayMessage(Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & exception.Message, "Err")
            Dim ret As DialogResult

            ret = MessageBox.Show(exception.Message & " - Make sure that you Administrative Rights to run this operation!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
        End Try



    End Sub
End Class
