''' <summary>
''' Asks for a new library's name, start address and var block address (decimal or $hex). The
''' caller reads m_szName, m_nStartAddress and m_nVarBlockAddress after ShowDialog returns OK.
''' </summary>
Public Class dlgNewLibrary

    Public m_szName As String
    Public m_nStartAddress As Integer
    Public m_nVarBlockAddress As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim szName As String = Trim(txtLibName.Text)
        Dim nStartAddress, nVarBlockAddress As Integer

        ' The name is one word: the save and USELIB lines split on spaces.
        If szName = "" Or InStr(szName, " ") > 0 Then
            MessageBox.Show("Enter a library name (one word)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' A BASIC program holds the library from 2049 on (CC64Prg.LoadLibrary).
        If Not GetNumber(txtStartAddress.Text, 2049, 65535, "Enter a valid start address (2049-65535)", nStartAddress) Then Return
        If Not GetNumber(txtVarBlockAddress.Text, 0, 65535, "Enter a valid var block address (0-65535)", nVarBlockAddress) Then Return

        m_szName = szName
        m_nStartAddress = nStartAddress
        m_nVarBlockAddress = nVarBlockAddress
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
