Imports System.IO

''' <summary>
''' Lists the libraries (*.lib) in cfgLibPath with the start, var block and procedures of each
''' generated one. With IsFileOpen it is the File > Open > Library dialog: OK hands back the
''' chosen library in FileName (full path) and SafeFileName (name.lib). Otherwise it is a
''' modeless browser with a Close button.
''' </summary>
Public Class dlgBrowseLib

    Public IsFileOpen As Boolean
    Public FileName As String
    Public SafeFileName As String

    Private Sub dlgBrowseLib_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OK_Button.Visible = IsFileOpen
        If IsFileOpen = False Then Cancel_Button.Text = "Close"
        Me.Text = "Libraries in " & My.Settings.cfgLibPath

        If Directory.Exists(My.Settings.cfgLibPath) Then
            For Each szFile As String In Directory.GetFiles(My.Settings.cfgLibPath, "*.lib")
                lstLibraries.Items.Add(Path.GetFileNameWithoutExtension(szFile))
            Next
        End If
        If lstLibraries.Items.Count > 0 Then lstLibraries.SelectedIndex = 0
    End Sub

    Private Sub lstLibraries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLibraries.SelectedIndexChanged
        Dim oLibrary As New cLibrary

        If oLibrary.Load(lstLibraries.SelectedItem) = False Then
            txtDetails.Text = "Not generated yet (Library > Generate)"
            Return
        End If
        txtDetails.Text = "Start: $" & Hex(oLibrary.StartAddress) & vbNewLine &
                          "Var block: $" & Hex(oLibrary.VarBlockAddress) & vbNewLine &
                          "Procedures:" & vbNewLine
        For Each oProcedure As KeyValuePair(Of String, Integer) In oLibrary.m_oProcedures
            txtDetails.AppendText("  " & oProcedure.Key & " $" & Hex(oProcedure.Value) & vbNewLine)
        Next
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click, lstLibraries.DoubleClick
        If IsFileOpen = False Or lstLibraries.SelectedItem Is Nothing Then Return

        SafeFileName = lstLibraries.SelectedItem & ".lib"
        FileName = My.Settings.cfgLibPath & "\" & SafeFileName
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
