''' <summary>
''' Users cannot add, delete or sort rows; only the String column is editable.
''' </summary>
Public Class frmCfgScreenCodes

    ''' <summary>Fills the grid with each code and its name from cfgScreenCodeStrings, and the repeat form.</summary>
    Public Sub LoadSettings()
        Dim oBasic As New CC64Basic
        GridCodes.Rows.Clear()
        For Each szName As String In My.Settings.cfgScreenCodeStrings
            GridCodes.Rows.Add(oBasic.GetScreenCode(szName), szName)
        Next
        optMultRight.Checked = My.Settings.cfgCodeFormatRight
        optMultLeft.Checked = Not My.Settings.cfgCodeFormatRight
    End Sub

    ''' <summary>Writes the names, in the grid's fixed order, and the repeat form back.</summary>
    Public Sub SaveSettings()
        Dim oNames As New Specialized.StringCollection
        GridCodes.EndEdit()
        For Each oRow As DataGridViewRow In GridCodes.Rows
            oNames.Add(CStr(oRow.Cells(1).Value))
        Next
        My.Settings.cfgScreenCodeStrings = oNames
        My.Settings.cfgCodeFormatRight = optMultRight.Checked
    End Sub

End Class
