''' <summary>
''' Asks for the range File > Print prints of the memory window. The caller fills in and reads
''' m_szStartAddress and m_szEndAddress as four hex digits; printing stops before the end line.
''' </summary>
Public Class dlgPrintMemory

    ' public class members
    Public m_szStartAddress As String
    Public m_szEndAddress As String

    ''' <summary>The window lists one line every m_nStep addresses; a start must be one of them.</summary>
    Protected m_nStep As Integer = 8

    Private Sub dlgPrintMemory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtStartAddr.Text = m_szStartAddress
        txtEndAddr.Text = m_szEndAddress
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim nStart, nEnd As Integer

        ' The caller matches the first four characters of each line, so both go back as four hex digits.
        If GetNumber("$" & Trim(txtStartAddr.Text), 0, 65535, "Enter the start address in hex (0000-FFFF)", nStart) AndAlso
           GetNumber("$" & Trim(txtEndAddr.Text), nStart, 65535, "Enter the end address in hex (start address-FFFF)", nEnd) Then
            If nStart Mod m_nStep <> 0 Then
                MessageBox.Show("The start address must be a multiple of " & m_nStep, My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                m_szStartAddress = nStart.ToString("X4")
                m_szEndAddress = nEnd.ToString("X4")
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
