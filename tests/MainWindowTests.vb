''' <summary>
''' Checks three main-window services, each on its own. Traced text reaches the output panel and
''' log.txt, with errors marked "Error:". A recent-files list stored under a per-process name is
''' rebuilt by a second list. Settings saved with one value changed keep the values that were not
''' touched.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub TracedMessageReachesOutputPanelAndLog()
        Dim oMain As FrmMain = MainWindow()
        oMain.oTrace.Trace("hello output")
        oMain.oTrace.TraceError("bad line")
        Assert.Contains("hello output" & vbCrLf & "Error: bad line", oMain.txtTrace.Text)
        Assert.Contains("Error: bad line", File.ReadAllText(Path.Combine(TestFolder, "log.txt")))
    End Sub

    <Fact>
    Public Sub RecentFileIsListedAndComesBackAfterRestart()
        Dim oMenu As New ToolStripMenuItem("File")
        oMenu.DropDownItems.Add("Exit")
        Dim szApp As String = "C64PrgGenTest" & Process.GetCurrentProcess().Id
        Dim oList As New MruList(szApp, oMenu, 4)
        oList.Add("one.bas")
        oList.Add("two.bas")
        ' Adding one.bas again moves it to the top without making a second entry.
        oList.Add("one.bas")
        Dim oAgain As New ToolStripMenuItem("File")
        oAgain.DropDownItems.Add("Exit")
        ' A second list under the same name reads back the stored entries and puts them above
        ' Exit, with an empty-text separator between.
        Dim oRestarted As New MruList(szApp, oAgain, 4)
        Dim szItems As String() = oAgain.DropDownItems.Cast(Of ToolStripItem).Select(Function(o) o.Text).ToArray()
        Assert.Equal({"&1 one.bas", "&2 two.bas", "", "Exit"}, szItems)
        ' The per-process name keeps this stored list apart from other runs, and deleting it
        ' leaves nothing behind.
        DeleteSetting(szApp)
    End Sub

    <Fact>
    Public Sub SavedSettingsKeepTheOnesNotChanged()
        With C64PrgGen.My.Settings
            .Reload()
            .cfgCapsLockNagged = True
            .Save()
            .Reload()
            Assert.Equal("C64 Program Generator", .cfgAppName)
            Assert.Equal(36, .cfgScreenCodeStrings.Count)
        End With
    End Sub

End Class
