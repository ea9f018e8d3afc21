''' <summary>
''' Lists the programs of a .d64 image. On OK the chosen program's bytes, load address first, are in
''' the file cfgD64TempFile, and GetImportFileName gives its name.
''' </summary>
Public Class dlgD64Image

    Private m_oImage As New cD64Image
    Private m_szImportFile As String = ""

    Public Sub New(ByVal szFileName As String)
        InitializeComponent()
        m_oImage.LoadImage(szFileName)
        lstFiles.Items.AddRange(m_oImage.GetFileNames().ToArray())
        If lstFiles.Items.Count > 0 Then lstFiles.SelectedIndex = 0
    End Sub

    Public Function GetImportFileName() As String
        Return m_szImportFile
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If lstFiles.SelectedIndex < 0 Then
            MessageBox.Show("The disk image holds no program.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        System.IO.File.WriteAllBytes(My.Settings.cfgD64TempFile, m_oImage.GetFile(lstFiles.SelectedIndex))
        m_szImportFile = CStr(lstFiles.SelectedItem)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
