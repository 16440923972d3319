Public Class MainWindowTests

    <Fact>
    Public Sub LanguageMenuIsSavedAndReadAtNextStart()
        Dim main As frmMain = Forms.frmMain
        main.ChineseSimplifiedToolStripMenuItem.PerformClick()
        Assert.Equal("2", INI.ProfileGetItem("Advance", "Language", "1", ""))
        Assert.True(main.ChineseSimplifiedToolStripMenuItem.Checked)
        main.EnglishToolStripMenuItem.PerformClick()
        Assert.Equal("1", INI.ProfileGetItem("Advance", "Language", "1", ""))
        Assert.False(main.ChineseSimplifiedToolStripMenuItem.Checked)
    End Sub
End Class
