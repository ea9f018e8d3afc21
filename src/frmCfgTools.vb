''' <summary>
''' Grid row adding and deleting by the user is off, so rows change only through code.
''' </summary>
Public Class frmCfgTools
    ''' <summary>
    ''' MultiSelect is off with full-row selection, so at most one row is selected.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If dgTools.CurrentRow IsNot Nothing Then dgTools.Rows.Remove(dgTools.CurrentRow)
    End Sub

    ''' <summary>
    ''' Adds a row for a new tool and makes its name the current cell; its name, program and
    ''' parameters are typed into the row's cells.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim nRow As Integer = dgTools.Rows.Add("New Tool", "", "")
        dgTools.CurrentCell = dgTools.Rows(nRow).Cells(0)
    End Sub

    ''' <summary>Fills the grid from cfgTools, cfgExes and cfgParams ("&lt;NULL&gt;" shows as no parameters).</summary>
    Public Sub LoadSettings()
        Dim i As Integer
        dgTools.Rows.Clear()
        For i = 0 To My.Settings.cfgTools.Count - 1
            dgTools.Rows.Add(My.Settings.cfgTools(i), My.Settings.cfgExes(i), Replace(My.Settings.cfgParams(i), "<NULL>", ""))
        Next
    End Sub

    ''' <summary>Writes the grid's rows back to cfgTools, cfgExes and cfgParams.</summary>
    Public Sub SaveSettings()
        Dim oTools As New Specialized.StringCollection
        Dim oExes As New Specialized.StringCollection
        Dim oParams As New Specialized.StringCollection
        dgTools.EndEdit()
        For Each oRow As DataGridViewRow In dgTools.Rows
            oTools.Add(CStr(oRow.Cells(0).Value))
            oExes.Add(CStr(oRow.Cells(1).Value))
            oParams.Add(If(CStr(oRow.Cells(2).Value) = "", "<NULL>", CStr(oRow.Cells(2).Value)))
        Next
        My.Settings.cfgTools = oTools
        My.Settings.cfgExes = oExes
        My.Settings.cfgParams = oParams
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub frmCfgTools_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
