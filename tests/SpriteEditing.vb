Imports System.Reflection

''' <summary>
''' Test helpers for the sprite and character editors: answering Mono's own modal forms (message
''' boxes, file dialogs), which AnswerDialog cannot name by type, and raising mouse clicks.
''' </summary>
Public Module SpriteEditing

    ''' <summary>Runs action; when a visible form whose type is named szType opens, answer handles it.</summary>
    Public Sub AnswerForm(ByVal action As Action, ByVal szType As String, ByVal answer As Action(Of Form))
        Dim bDone As Boolean = False
        Dim oTimer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler oTimer.Tick, Sub()
                                    For Each oForm As Form In Application.OpenForms
                                        If oForm.GetType().Name = szType AndAlso oForm.Visible AndAlso Not bDone Then
                                            bDone = True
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
    End Sub

    ''' <summary>Presses the button szButton of the message box that action shows.</summary>
    Public Sub AnswerBox(ByVal action As Action, ByVal szButton As String)
        AnswerForm(action, "MessageBoxForm", Sub(oBox) Press(oBox, szButton))
    End Sub

    ''' <summary>Types szFile into the Open or Save file dialog that action shows and accepts it.</summary>
    Public Sub AnswerFile(ByVal action As Action, ByVal szFile As String)
        AnswerForm(action, "DialogForm", Sub(oDialog)
                                             AllControls(oDialog).OfType(Of ComboBox)().First(Function(o) o.GetType() Is GetType(ComboBox) AndAlso o.DropDownStyle = ComboBoxStyle.DropDown).Text = szFile
                                             Press(oDialog, "Open")
                                             Press(oDialog, "Save")
                                         End Sub)
    End Sub

    Private Sub Press(ByVal oForm As Form, ByVal szButton As String)
        For Each oButton As Button In AllControls(oForm).OfType(Of Button)().ToList()
            If oButton.Text.Replace("&", "") = szButton Then oButton.PerformClick() : Return
        Next
    End Sub

    Private Function AllControls(ByVal oParent As Control) As IEnumerable(Of Control)
        Return oParent.Controls.Cast(Of Control)().SelectMany(Function(o) {o}.Concat(AllControls(o)))
    End Function

    ''' <summary>Presses a mouse button at (nX, nY) on a control, as a click there does.</summary>
    Public Sub MouseAt(ByVal oControl As Control, ByVal eButton As MouseButtons, ByVal nX As Integer, ByVal nY As Integer)
        Raise(oControl, "OnMouseDown", New MouseEventArgs(eButton, 1, nX, nY, 0))
    End Sub

    ''' <summary>Clicks a control that has no PerformClick, such as a PictureBox.</summary>
    Public Sub ClickOn(ByVal oControl As Control)
        Raise(oControl, "OnClick", EventArgs.Empty)
    End Sub

    Private Sub Raise(ByVal oControl As Control, ByVal szMethod As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(szMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oControl, {e})
        Application.DoEvents()
    End Sub

End Module
