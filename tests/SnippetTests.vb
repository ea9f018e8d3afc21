Imports System.Reflection

''' <summary>
''' Each test opens the code snippet dialog from a new BASIC window's menu and works in it through
''' AnswerDialog. It then checks the window's program text and the snippets.xml file in the test
''' folder.
''' </summary>
Public Class SnippetTests

    ''' <summary>Shows a snippet in the preview as a double-click on its tree node does.</summary>
    Private Sub Preview(ByVal oDialog As dlgCodeSnippet, ByVal szDescription As String)
        oDialog.tvSnippet.ExpandAll()
        ' Snippets are looked for two levels below the first root node, among the children of its
        ' children. First throws if no snippet there has exactly this description, and that fails
        ' the test.
        oDialog.tvSnippet.SelectedNode = oDialog.tvSnippet.Nodes(0).Nodes.Cast(Of TreeNode)().SelectMany(Function(o) o.Nodes.Cast(Of TreeNode)()).First(Function(o) o.Text = szDescription)
        ' TreeView has no public way to raise a double click, so the protected OnMouseDoubleClick
        ' of Control is invoked by reflection with a left-button event whose click count is 2.
        GetType(Control).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oDialog.tvSnippet, {New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})
    End Sub

    <Fact>
    Public Sub DefaultLibraryIsMadeAndASnippetIsInsertedAtTheStartLine()
        ' With no library file, the dialog starts from its default library, which holds the Clear
        ' SID chip snippet, and the file is checked to exist afterwards.
        File.Delete(Path.Combine(TestFolder, "snippets.xml"))
        Dim oWindow As frmProgram = NewBasicWindow()
        AnswerDialog(Of dlgCodeSnippet)(Sub() Click(oWindow.ToolStripMenuItemCodeSnippet),
                                        Sub(oDialog)
                                            Preview(oDialog, "Clear SID chip")
                                            Assert.Contains("POKE", oDialog.txtPreview.Text)
                                            oDialog.txtStartLine.Text = "100"
                                            oDialog.OK_Button.PerformClick()
                                        End Sub)
        Assert.True(File.Exists(Path.Combine(TestFolder, "snippets.xml")))
        ' Lines are numbered from the start line in steps of ten, so the snippet's first two lines
        ' become 100 and 110.
        Assert.StartsWith("100 REM S = 54272, START OF SID CHIP" & vbCrLf & "110 FOR L = S TO S+24", oWindow.txtProgram.Text)
    End Sub

    <Fact>
    Public Sub NewSnippetIsKeptAndInsertedWithItsLabelsResolved()
        Dim oWindow As frmProgram = NewBasicWindow()
        AnswerDialog(Of dlgCodeSnippet)(Sub() Click(oWindow.ToolStripMenuItemCodeSnippet),
                                        Sub(oDialog)
                                            AnswerDialog(Of dlgNewSnippet)(Sub() oDialog.btnNew.PerformClick(),
                                                                           Sub(oNew)
                                                                               oNew.cboType.SelectedIndex = Constants.SnippetTypes.snpMisc
                                                                               oNew.txtDescription.Text = "My Border Flash"
                                                                               ' The code starts with the label !1, holds a blank
                                                                               ' line, jumps back with GOTO !1, and has quotes and
                                                                               ' an ampersand that must come back unchanged from
                                                                               ' the XML file.
                                                                               oNew.txtCode.Text = "!1 POKE 53280,X" & vbCrLf & vbCrLf & "X=X+1" & vbCrLf & "IF X<16 GOTO !1" & vbCrLf & "PRINT ""DONE"" : REM A&B"
                                                                               oNew.OK_Button.PerformClick()
                                                                           End Sub)
                                            Preview(oDialog, "My Border Flash")
                                            oDialog.txtStartLine.Text = "1000"
                                            oDialog.OK_Button.PerformClick()
                                        End Sub)
        ' The blank line is dropped but keeps its number, also once the snippet is read back from the file.
        Dim szFirst As String = "1000 POKE 53280,X" & vbCrLf & "1020 X=X+1" & vbCrLf & "1030 IF X<16 GOTO 1000" & vbCrLf & "1040 PRINT ""DONE"" : REM A&B" & vbCrLf
        ' !1 takes 1000, and the blank line takes 1010 but is not written, so the rest runs 1020
        ' to 1040 and GOTO !1 becomes GOTO 1000.
        Assert.Equal(szFirst, oWindow.txtProgram.Text)
        Assert.Contains("<description>My Border Flash</description>", File.ReadAllText(Path.Combine(TestFolder, "snippets.xml")))
        ' Inserted again from line 10, a text shorter than the one the dialog copied before.
        AnswerDialog(Of dlgCodeSnippet)(Sub() Click(oWindow.ToolStripMenuItemCodeSnippet),
                                        Sub(oDialog)
                                            Preview(oDialog, "My Border Flash")
                                            oDialog.txtStartLine.Text = "10"
                                            oDialog.OK_Button.PerformClick()
                                        End Sub)
        ' The second insertion is appended after the first text, numbered 10, 30, 40 and 50 with
        ' 20 left for the blank line, and its GOTO resolves to 10 rather than 1000.
        Assert.Equal(szFirst & "10 POKE 53280,X" & vbCrLf & "30 X=X+1" & vbCrLf & "40 IF X<16 GOTO 10" & vbCrLf & "50 PRINT ""DONE"" : REM A&B" & vbCrLf, oWindow.txtProgram.Text)
    End Sub

    <Fact>
    Public Sub DeleteRemovesASnippetFromTheLibrary()
        Dim oWindow As frmProgram = NewBasicWindow()
        AnswerDialog(Of dlgCodeSnippet)(Sub() Click(oWindow.ToolStripMenuItemCodeSnippet),
                                        Sub(oDialog)
                                            Preview(oDialog, "Plot a point at X,Y")
                                            ' The delete asks for confirmation, and Yes removes
                                            ' the previewed snippet from the library file.
                                            AnswerBox(Sub() oDialog.btnDelete.PerformClick(), "Yes")
                                            oDialog.OK_Button.PerformClick()
                                        End Sub)
        Assert.DoesNotContain("Plot a point at X,Y", File.ReadAllText(Path.Combine(TestFolder, "snippets.xml")))
        ' Once the previewed snippet is deleted, OK inserts nothing, so the program stays empty.
        Assert.Equal("", oWindow.txtProgram.Text)
    End Sub

End Class
