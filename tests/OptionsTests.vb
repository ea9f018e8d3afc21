''' <summary>
''' Drives the Options dialog from the main window. Values are changed through the property grid or
''' the tools and screen-code pages, then confirmed with OK or dropped with Cancel. They are then
''' read back from My.Settings, from the User menu or from what generation writes to memory. Each
''' test changes shared user settings, so it keeps or knows the old values and saves them back at
''' its end.
''' </summary>
Public Class OptionsTests

    ''' <summary>Changes a setting through its item in the Options dialog's grid.</summary>
    Private Sub SetInGrid(ByVal oDialog As dlgConfig, ByVal szName As String, ByVal oValue As Object)
        ' The named setting is looked up among the siblings of the selected grid item, so it must
        ' share that item's category. The value is then written through its property descriptor
        ' instead of the grid's editor.
        Dim oItem As GridItem = oDialog.PropertyGrid1.SelectedGridItem.Parent.GridItems(szName)
        oItem.PropertyDescriptor.SetValue(oDialog.PropertyGrid1.SelectedObject, oValue)
    End Sub

    <Fact>
    Public Sub OkSavesTheChangedSettingsAndCancelKeepsTheSavedOnes()
        Dim oMain As FrmMain = MainWindow()
        ' The starting value is kept so that it can be restored at the end.
        Dim nTabStop As Integer = C64PrgGen.My.Settings.cfgTabStop
        AnswerDialog(Of dlgConfig)(Sub() Click(oMain.OptionsToolStripMenuItem),
                                   Sub(oDialog)
                                       SetInGrid(oDialog, "cfgTabStop", nTabStop + 1)
                                       oDialog.OK_Button.PerformClick()
                                   End Sub)
        ' The main window reloads the settings after OK, so the value comes from the saved file.
        Assert.Equal(nTabStop + 1, C64PrgGen.My.Settings.cfgTabStop)

        AnswerDialog(Of dlgConfig)(Sub() Click(oMain.OptionsToolStripMenuItem),
                                   Sub(oDialog)
                                       SetInGrid(oDialog, "cfgTabStop", nTabStop + 5)
                                       oDialog.Cancel_Button.PerformClick()
                                   End Sub)
        ' Cancel drops the +5 change, and the value saved by the first OK remains.
        Assert.Equal(nTabStop + 1, C64PrgGen.My.Settings.cfgTabStop)
        ' The original tab stop is saved back so that later tests see it.
        C64PrgGen.My.Settings.cfgTabStop = nTabStop
        C64PrgGen.My.Settings.Save()
    End Sub

    <Fact>
    Public Sub UserToolIsAddedDeletedAndRunFromTheUserMenu()
        Dim oMain As FrmMain = MainWindow()
        File.Delete(Path.Combine(TestFolder, "ran.txt"))
        AnswerDialog(Of dlgConfig)(Sub() Click(oMain.OptionsToolStripMenuItem),
                                   Sub(oDialog)
                                       oDialog.TabControl1.SelectedTab = oDialog.tpTools
                                       Dim oGrid As DataGridView = C64PrgGen.My.MyProject.Forms.frmCfgTools.dgTools
                                       C64PrgGen.My.MyProject.Forms.frmCfgTools.btnAdd.PerformClick()
                                       C64PrgGen.My.MyProject.Forms.frmCfgTools.btnDelete.PerformClick()
                                       C64PrgGen.My.MyProject.Forms.frmCfgTools.btnAdd.PerformClick()
                                       oGrid.CurrentRow.Cells(0).Value = "Touch"
                                       oGrid.CurrentRow.Cells(1).Value = "/usr/bin/touch"
                                       ' ran.txt is a relative argument, and the test afterwards
                                       ' looks for it under TestFolder.
                                       oGrid.CurrentRow.Cells(2).Value = "ran.txt"
                                       oDialog.OK_Button.PerformClick()
                                   End Sub)
        Assert.Equal({"Touch"}, C64PrgGen.My.Settings.cfgTools.Cast(Of String)().ToArray())
        Click(oMain.UserToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)().Single(Function(o) o.Text = "Touch"))
        ' The tool runs outside the test, so its file is polled every 100 ms for up to ten
        ' seconds.
        Dim dtEnd As Date = Now.AddSeconds(10)
        While Not File.Exists(Path.Combine(TestFolder, "ran.txt")) And Now < dtEnd
            Threading.Thread.Sleep(100)
        End While
        Assert.True(File.Exists(Path.Combine(TestFolder, "ran.txt")))
        ' The three tool collections are emptied together and saved, so no tool is left for later
        ' tests.
        C64PrgGen.My.Settings.cfgTools.Clear()
        C64PrgGen.My.Settings.cfgExes.Clear()
        C64PrgGen.My.Settings.cfgParams.Clear()
        C64PrgGen.My.Settings.Save()
    End Sub

    <Fact>
    Public Sub ScreenCodeNameSetInOptionsIsUsedByGeneration()
        Dim oMain As FrmMain = MainWindow()
        Dim oNames As New Specialized.StringCollection
        oNames.AddRange(C64PrgGen.My.Settings.cfgScreenCodeStrings.Cast(Of String)().ToArray())
        AnswerDialog(Of dlgConfig)(Sub() Click(oMain.OptionsToolStripMenuItem),
                                   Sub(oDialog)
                                       oDialog.TabControl1.SelectedTab = oDialog.tpScreenCodes
                                       ' The row with code 147 gets the name {cls}, which the
                                       ' BASIC line below then uses.
                                       Dim oRow As DataGridViewRow = C64PrgGen.My.MyProject.Forms.frmCfgScreenCodes.GridCodes.Rows.Cast(Of DataGridViewRow)().Single(Function(o) CInt(o.Cells(0).Value) = 147)
                                       oRow.Cells(1).Value = "{cls}"
                                       oDialog.OK_Button.PerformClick()
                                   End Sub)
        Dim oWindow As frmProgram = NewBasicWindow()
        oWindow.txtProgram.Text = "10 PRINT ""{cls}"""
        Click(oWindow.ToMemoryToolStripMenuItem)
        ' The names are restored before the assert, so a failure leaves the settings unchanged.
        C64PrgGen.My.Settings.cfgScreenCodeStrings = oNames
        C64PrgGen.My.Settings.Save()
        ' PRINT is token 153; the quoted screen code follows.
        Assert.Equal(New Byte() {153, 32, 34, 147, 34}, oMain.m_oMemory.m_byRAM.Skip(2053).Take(5).ToArray())
    End Sub

End Class
