' Shared by the BravaZo tests: the database through the program's own ConnectDB (server from
' stubs/mariadb/start-db.sh), the default form instances, and a closer for modal message boxes.
Imports System.Reflection
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestSupport

    ''' <summary>The DSN that frmFirstRun writes, then the program's ConnectDB.</summary>
    Public Sub UseDatabase()
        Dim k As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\WOW6432Node\ODBC\ODBC.INI\CallCenter")
        k.SetValue("Server", "127.0.0.1\SQLEXPRESS") : k.SetValue("Database", "CallCenter") : k.Close()
        If g_Connection Is Nothing OrElse g_Connection.State = ADODB.ObjectStateEnum.adStateClosed Then Assert.True(ConnectDB())
    End Sub

    ''' <summary>First column of the first row, or Nothing when there is no row.</summary>
    Public Function Scalar(sql As String) As Object
        Dim rs As ADODB.Recordset = Nothing
        If Not ExecRS(sql, rs) Then Return Nothing
        Return rs.Fields(0).Value
    End Function

    Public ReadOnly Property Forms As Global.BravaZo.My.MyProject.MyForms
        Get
            Return Global.BravaZo.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Runs action, closing each message box it opens; returns their texts.</summary>
    Public Function CloseDialogs(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop() : t.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>Raises a control's protected On... method, as a user's click or key does.</summary>
    Public Sub Raise(target As Object, onMethod As String, e As EventArgs)
        target.GetType().GetMethod(onMethod, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(target, {e})
    End Sub
End Module
