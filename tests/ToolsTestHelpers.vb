''' <summary>Helpers of the SID, snippet and options tests.</summary>
Public Module ToolsTestHelpers

    ''' <summary>
    ''' Opens a new BASIC editor window, whose Tools menu leads to the tools. Opening a window
    ''' reloads the settings, so the caps lock reminder is saved as given first.
    ''' </summary>
    Public Function NewBasicWindow() As frmProgram
        Dim oMain As FrmMain = MainWindow()
        C64PrgGen.My.Settings.cfgCapsLockNagged = True
        C64PrgGen.My.Settings.Save()
        Click(oMain.BASICProgramToolStripMenuItem)
        Return DirectCast(oMain.ActiveMdiChild, frmProgram)
    End Function

    ''' <summary>
    ''' Runs the action and presses the button with this text on the message box it shows (a
    ''' message box, never the main window, which is visible too).
    ''' </summary>
    Public Sub PressMessageBox(ByVal action As Action, ByVal szButton As String)
        Dim oTimer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler oTimer.Tick, Sub()
                                    For Each oForm As Form In Application.OpenForms
                                        If oForm.GetType().DeclaringType Is GetType(MessageBox) Then
                                            oTimer.Stop()
                                            For Each oButton As Button In oForm.Controls.OfType(Of Button)()
                                                If oButton.Text.Replace("&", "") = szButton Then oButton.PerformClick()
                                            Next
                                            Exit For
                                        End If
                                    Next
                                End Sub
        oTimer.Start()
        Try
            action()
        Finally
            oTimer.Dispose()
        End Try
    End Sub

End Module
