''' <summary>Helpers of the SID, snippet and options tests.</summary>
Public Module ToolsTestHelpers

    ''' <summary>
    ''' Opens a new BASIC editor window, whose Tools menu leads to the tools.
    ''' </summary>
    Public Function NewBasicWindow() As frmProgram
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.BASICProgramToolStripMenuItem)
        Return DirectCast(oMain.ActiveMdiChild, frmProgram)
    End Function

End Module
