Imports System.Threading

''' <summary>
''' Starts the main window as My.MyApplication does, in a folder of its own, and answers modal
''' dialogs from a timer the way a user would.
''' </summary>
Public Module TestHelpers

    Private m_szFolder As String

    ''' <summary>The folder the tests run in: files named without a folder land here.</summary>
    Public ReadOnly Property TestFolder As String
        Get
            If m_szFolder Is Nothing Then
                ' An exception in a window's handler fails the test instead of opening Mono's error dialog.
                Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
                m_szFolder = Path.Combine(Path.GetTempPath(), "c64prggen-tests-" & Process.GetCurrentProcess().Id)
                Directory.CreateDirectory(m_szFolder)
                Environment.CurrentDirectory = m_szFolder
            End If
            Return m_szFolder
        End Get
    End Property

    ''' <summary>The main window, shown, with no child window open.</summary>
    Public Function MainWindow() As FrmMain
        Dim szFolder As String = TestFolder
        ' The caps lock reminder of the first BASIC window would wait for a click.
        C64PrgGen.My.Settings.cfgCapsLockNagged = True
        Dim oMain As FrmMain = C64PrgGen.My.MyProject.Forms.FrmMain
        If Not oMain.Visible Then oMain.Show()
        ' Keep the pointer off the windows, so that no hover handler runs in the middle of a test.
        Cursor.Position = New Drawing.Point(oMain.Right + 20, oMain.Bottom + 20)
        For Each oChild As Form In oMain.MdiChildren
            oChild.Dispose()
        Next
        oMain.m_nChildWins = 0
        Application.DoEvents()
        Return oMain
    End Function

    ''' <summary>Clicks a menu item and lets the window handle what it queued.</summary>
    Public Sub Click(ByVal oItem As ToolStripItem)
        oItem.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs the action that shows a modal dialog of type T; when it is open, answer fills it in and
    ''' presses its buttons. Returns the dialog that was answered.
    ''' </summary>
    Public Function AnswerDialog(Of T As Form)(ByVal action As Action, ByVal answer As Action(Of T)) As T
        Dim oFound As T = Nothing
        Dim oTimer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler oTimer.Tick, Sub()
                                    For Each oForm As Form In Application.OpenForms
                                        If TypeOf oForm Is T AndAlso oForm.Visible AndAlso oFound Is Nothing Then
                                            oFound = DirectCast(oForm, T)
                                            oTimer.Stop()
                                            answer(oFound)
                                            Exit For
                                        End If
                                    Next
                                End Sub
        oTimer.Start()
        Try
            action()
        Finally
            oTimer.Stop()
            oTimer.Dispose()
        End Try
        Return oFound
    End Function

    ''' <summary>Answers the next message box (a modal form of Mono's) by pressing the button with this text.</summary>
    Public Sub AnswerMessageBox(ByVal action As Action, ByVal szButton As String)
        AnswerDialog(Of Form)(action, Sub(oBox)
                                          For Each oControl As Control In oBox.Controls
                                              If TypeOf oControl Is Button AndAlso oControl.Text.Replace("&", "") = szButton Then
                                                  DirectCast(oControl, Button).PerformClick()
                                              End If
                                          Next
                                      End Sub)
    End Sub

End Module
