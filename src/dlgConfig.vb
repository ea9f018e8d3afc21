''' <summary>
''' The Options dialog. Its pages edit My.Settings: a grid of the general settings, the constants,
''' and the pages of frmCfgTools, frmCfgScreenCodes and frmCfgProcBasic. OK saves
''' the settings, since the callers reload them afterwards; any other close reloads what was saved.
''' </summary>
Public Class dlgConfig

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim oNames As New Specialized.StringCollection
        Dim oValues As New Specialized.StringCollection

        dgConstants.EndEdit()
        For Each oRow As DataGridViewRow In dgConstants.Rows
            If Not oRow.IsNewRow AndAlso Trim(CStr(oRow.Cells(0).Value)) <> "" Then
                oNames.Add(Trim(CStr(oRow.Cells(0).Value)))
                oValues.Add(CStr(oRow.Cells(1).Value))
            End If
        Next
        My.Settings.cfgCstNames = oNames
        My.Settings.cfgCstValues = oValues
        frmCfgTools.SaveSettings()
        frmCfgScreenCodes.SaveSettings()
        My.Settings.Save()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>The grid writes to My.Settings as it is edited, so a close without OK drops those edits.</summary>
    Private Sub dlgConfig_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then My.Settings.Reload()
    End Sub

    ''' <summary>
    ''' Each page form's group box moves into its tab page; the page form keeps handling its
    ''' controls' events and is never shown itself.
    ''' </summary>
    Private Sub dlgConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tpTools.Controls.Add(frmCfgTools.GroupBox1)
        tpScreenCodes.Controls.Add(frmCfgScreenCodes.GroupBox1)
        tpPBasic.Controls.Add(frmCfgProcBasic.GroupBox1)
    End Sub

    ''' <summary>Each showing starts from the saved settings.</summary>
    Private Sub dlgConfig_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim i As Integer

        If Not Me.Visible Then Return
        PropertyGrid1.SelectedObject = New CConfigSettings
        dgConstants.Rows.Clear()
        For i = 0 To My.Settings.cfgCstNames.Count - 1
            dgConstants.Rows.Add(My.Settings.cfgCstNames(i), My.Settings.cfgCstValues(i))
        Next
        frmCfgTools.LoadSettings()
        frmCfgScreenCodes.LoadSettings()
    End Sub

End Class
