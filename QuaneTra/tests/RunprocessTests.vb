Imports System.IO.Compression

''' <summary>Runs Form1.Runprocess inside an AppDomain whose base folder is a temp copy, as QuaneTra does in BravaZo's folder.</summary>
Public Class Runner
    Inherits MarshalByRefObject
    ''' <summary>
    ''' Runner derives from MarshalByRefObject, so the caller holds a proxy and Run executes inside
    ''' the domain it was created in, whose base folder is the temp copy.
    ''' </summary>
    Public Function Run(url As String) As Boolean
        Dim f As New Form1
        f.sServerUrl = url
        ' Runprocess is not public, so it is reached by reflection; bDownloadStatus is read after
        ' it returns as the outcome.
        GetType(Form1).GetMethod("Runprocess", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
        Return f.bDownloadStatus
    End Function
End Class

Public Class RunprocessTests
    Private Shared Function RunUpdate(files As Dictionary(Of String, Byte()), folder As String) As Boolean
        ' Copies the test's own files into the new folder so the new domain can load this
        ' assembly, Form1 and their dependencies from its base folder.
        For Each f In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            File.Copy(f, Path.Combine(folder, Path.GetFileName(f)))
        Next
        File.WriteAllText(Path.Combine(folder, "BravaZo.exe"), "old")
        Dim domain = AppDomain.CreateDomain("QuaneTra", Nothing, New AppDomainSetup With {.ApplicationBase = folder & Path.DirectorySeparatorChar})
        Try
            Using server As New TestServer(files)
                ' The server lives only for the call, and Unload in Finally runs even when Run
                ' throws, so no domain is left behind.
                Return CType(domain.CreateInstanceAndUnwrap(GetType(Runner).Assembly.FullName, GetType(Runner).FullName), Runner).Run(server.Url)
            End Using
        Finally
            AppDomain.Unload(domain)
        End Try
    End Function

    Private Shared Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    <Fact>
    Public Sub RunprocessUnzipsServedZipIntoFolder()
        Dim zip As New MemoryStream
        Using archive As New ZipArchive(zip, ZipArchiveMode.Create, True)
            ' The archive is disposed before zip.ToArray so its central directory has been
            ' written.
            Using w As New StreamWriter(archive.CreateEntry("BravaZo.exe").Open())
                w.Write("new build")
            End Using
        End Using
        Dim folder = NewFolder()
        Assert.True(RunUpdate(New Dictionary(Of String, Byte()) From {{"/uploads/BravaZo.zip", zip.ToArray()}}, folder))
        Assert.Equal("new build", File.ReadAllText(Path.Combine(folder, "BravaZo.exe")))
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub ZipEntryThatCannotBeExtractedLeavesStatusFalse()
        Dim zip As New MemoryStream
        Using archive As New ZipArchive(zip, ZipArchiveMode.Create, True)
            archive.CreateEntry("BravaZo.exe")
            archive.CreateEntry("BravaZo.exe.config")
        End Using
        Dim folder = NewFolder()
        ' BravaZo.exe, which RunUpdate writes into every folder, is replaced in the first test,
        ' yet with this config already present the test expects Runprocess to report failure.
        File.WriteAllText(Path.Combine(folder, "BravaZo.exe.config"), "old config")
        Assert.False(RunUpdate(New Dictionary(Of String, Byte()) From {{"/uploads/BravaZo.zip", zip.ToArray()}}, folder))
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub MissingZipOnServerLeavesStatusFalse()
        Dim folder = NewFolder()
        ' With the server answering 404 for every path, the test expects failure, the old exe
        ' untouched and the stale local zip removed.
        File.WriteAllText(Path.Combine(folder, "BravaZo.zip"), "stale")
        Assert.False(RunUpdate(New Dictionary(Of String, Byte()), folder))
        Assert.Equal("old", File.ReadAllText(Path.Combine(folder, "BravaZo.exe")))
        Assert.False(File.Exists(Path.Combine(folder, "BravaZo.zip")))
        Directory.Delete(folder, True)
    End Sub
End Class
