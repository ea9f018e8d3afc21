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
                ' Windows left open are disposed before the test domain unloads: Mono's finalizer of a
                ' control's double buffer throws when it runs at unload.
                AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                                     For Each oForm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                                                         oForm.Dispose()
                                                                     Next
                                                                 End Sub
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
        ' The caps lock reminder of the first BASIC window would wait for a click. A new editor
        ' window reloads the saved settings, so it is saved.
        If Not C64PrgGen.My.Settings.cfgCapsLockNagged Then
            C64PrgGen.My.Settings.cfgCapsLockNagged = True
            C64PrgGen.My.Settings.Save()
        End If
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
        Return DirectCast(AnswerForm(action, GetType(T).Name, Sub(oForm) answer(DirectCast(oForm, T))), T)
    End Function

    ''' <summary>Runs action; when a visible form whose type is named szKind opens, calls answer with it.</summary>
    Public Function AnswerForm(ByVal action As Action, ByVal szKind As String, ByVal answer As Action(Of Form)) As Form
        Dim oFound As Form = Nothing
        Dim oTimer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler oTimer.Tick, Sub()
                                    For Each oForm As Form In Application.OpenForms
                                        If oForm.GetType().Name = szKind AndAlso oForm.Visible AndAlso oFound Is Nothing Then
                                            oFound = oForm
                                            oTimer.Stop()
                                            answer(oForm)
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

    ''' <summary>
    ''' Runs action and answers the windows it opens in turn, one answer each (AnswerDialog(Of Form)
    ''' would take the main window itself for a message box or a file dialog).
    ''' </summary>
    Public Sub Answer(ByVal action As Action, ByVal ParamArray answers() As Action(Of Form))
        Dim oDone As New List(Of Form)
        Dim oTimer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler oTimer.Tick, Sub()
                                    For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If oForm.Visible AndAlso Not oForm.IsMdiChild AndAlso Not TypeOf oForm Is FrmMain AndAlso
                                           Not oDone.Contains(oForm) AndAlso oDone.Count < answers.Length Then
                                            oDone.Add(oForm)
                                            ' answered from the queue, so that the timer goes on to answer what the answer opens
                                            Dim oAnswer As Action(Of Form) = answers(oDone.Count - 1)
                                            oForm.BeginInvoke(Sub() oAnswer(oForm))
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
        Assert.Equal(answers.Length, oDone.Count)
    End Sub

    ''' <summary>Presses the button with this text (a message box's, a file dialog's).</summary>
    Public Function Press(ByVal szButton As String) As Action(Of Form)
        Return Sub(oForm) Press(oForm, szButton)
    End Function

    ''' <summary>Types a file name into a file dialog and presses Open or Save.</summary>
    Public Function FileName(ByVal szFile As String) As Action(Of Form)
        Return Sub(oForm)
                   AllControls(oForm).OfType(Of ComboBox)().First(Function(o) o.GetType() Is GetType(ComboBox) AndAlso o.DropDownStyle = ComboBoxStyle.DropDown).Text = szFile
                   DirectCast(oForm.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Presses the button of oForm (at any depth) whose text without "&amp;" is szButton.</summary>
    Public Sub Press(ByVal oForm As Form, ByVal szButton As String)
        For Each oButton As Button In AllControls(oForm).OfType(Of Button)().ToList()
            If oButton.Text.Replace("&", "") = szButton Then oButton.PerformClick() : Return
        Next
    End Sub

    Private Function AllControls(ByVal oParent As Control) As IEnumerable(Of Control)
        Return oParent.Controls.Cast(Of Control)().SelectMany(Function(o) {o}.Concat(AllControls(o)))
    End Function

    ''' <summary>Presses szButton on the message box that action shows; False if none showed.</summary>
    Public Function AnswerBox(ByVal action As Action, ByVal szButton As String) As Boolean
        Return AnswerForm(action, "MessageBoxForm", Sub(oForm) Press(oForm, szButton)) IsNot Nothing
    End Function

    ''' <summary>Answers the Open or Save file dialog that action shows with the file szPath; False if none showed.</summary>
    Public Function AnswerFileDialog(ByVal action As Action, ByVal szPath As String) As Boolean
        Return AnswerForm(action, "DialogForm", FileName(szPath)) IsNot Nothing
    End Function

    ''' <summary>Presses a mouse button at (nX, nY) on a control, as a click there does.</summary>
    Public Sub MouseAt(ByVal oControl As Control, ByVal eButton As MouseButtons, ByVal nX As Integer, ByVal nY As Integer)
        Raise(oControl, "OnMouseDown", New MouseEventArgs(eButton, 1, nX, nY, 0))
    End Sub

    ''' <summary>Clicks a control that has no PerformClick, such as a PictureBox.</summary>
    Public Sub ClickOn(ByVal oControl As Control)
        Raise(oControl, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Raises a protected event method of a control (OnKeyPress, OnMouseMove...) as Windows would.</summary>
    Public Sub Raise(ByVal oControl As Control, ByVal szMethod As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(szMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oControl, {e})
        Application.DoEvents()
    End Sub

End Module
