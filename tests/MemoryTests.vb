''' <summary>Memory menu, disassembler and printing, run from the main window.</summary>
Public Class MemoryTests

    ''' <summary>
    ''' Runs action and answers the windows it opens in turn, one answer each (AnswerDialog(Of Form)
    ''' would take the main window itself for a message box or a file dialog).
    ''' </summary>
    Private Shared Sub Answer(ByVal action As Action, ByVal ParamArray answers() As Action(Of Form))
        Dim oDone As New List(Of Form)
        Dim oTimer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler oTimer.Tick, Sub()
                                    For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If oForm.Visible AndAlso Not oForm.IsMdiChild AndAlso Not TypeOf oForm Is FrmMain AndAlso
                                           Not oDone.Contains(oForm) AndAlso oDone.Count < answers.Length Then
                                            oDone.Add(oForm)
                                            answers(oDone.Count - 1)(oForm)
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
    Private Shared Function Press(ByVal szButton As String) As Action(Of Form)
        Return Sub(oForm) oForm.Controls.OfType(Of Button).First(Function(o) o.Text.Replace("&", "") = szButton).PerformClick()
    End Function

    ''' <summary>Types a file name into a file dialog and presses Open or Save.</summary>
    Private Shared Function FileName(ByVal szFile As String) As Action(Of Form)
        Return Sub(oForm)
                   oForm.Controls.OfType(Of ComboBox).First(Function(o) o.DropDownStyle = ComboBoxStyle.DropDown).Text = szFile
                   oForm.Controls.OfType(Of Button).First(Function(o) o.Text.Replace("&", "") = "Open" Or o.Text.Replace("&", "") = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>The main window with empty memory.</summary>
    Private Shared Function CleanMain() As FrmMain
        Dim oMain As FrmMain = MainWindow()
        oMain.m_oMemory.Clear()
        oMain.m_oMemory.Updated = False
        Return oMain
    End Function

    <Fact>
    Public Sub LoadUsesTheFilesAddressOrATypedOne()
        Dim oMain As FrmMain = CleanMain()
        Dim szFile As String = Path.Combine(TestFolder, "load.bin")
        File.WriteAllBytes(szFile, New Byte() {&H0, &HC0, 1, 2, 3})
        Answer(Sub() Click(oMain.LoadToolStripMenuItem), Press("Yes"), FileName(szFile))
        Assert.Equal(New Byte() {1, 2, 3}, oMain.m_oMemory.m_byRAM.Skip(&HC000).Take(3).ToArray())
        Assert.Contains("C000  01 02 03 00", oMain.m_frmMemoryChild.txtMemory.Text)

        Answer(Sub() Click(oMain.LoadToolStripMenuItem), Press("No"),
               Sub(oDlg As dlgGetLoadAddress)
                   oDlg.txtAddress.Text = "$2000"
                   oDlg.OK_Button.PerformClick()
               End Sub, FileName(szFile))
        Assert.Equal(New Byte() {0, &HC0, 1, 2, 3}, oMain.m_oMemory.m_byRAM.Skip(&H2000).Take(5).ToArray())
        Assert.Contains("2000  00 C0 01 02  03 00", oMain.m_frmMemoryChild.txtMemory.Text)
    End Sub

End Class
