''' <summary>
''' Dialog that gathers options for generating sprite DATA lines and stores them in My.Settings for
''' the caller to read once the dialog returns OK. On load it proposes a start line number and
''' increment from frmProgram, falling back to 1000 and 10. It then fills the other fields from
''' saved settings and syncs which text boxes are enabled. OK checks every field, saves all values
''' together and closes; Cancel closes without saving.
''' </summary>
Public Class dlgSpriteDataGen

    'OK button pressed
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim blnContinue As Boolean

        blnContinue = True
        ' Every check runs even after one fails, so one click can show several messages. Val reads
        ' only leading digits, so "12abc" gives 12, and text with no leading digits gives 0, which
        ' passes this range.
        If Val(TxtStart.Text) < 0 Or Val(TxtStart.Text) > 65535 Then
            MessageBox.Show("Enter a valid start line number (0-65535)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            blnContinue = False
        End If
        If Val(TxtIncrement.Text) < 1 Or Val(TxtIncrement.Text) > 100 Then
            MessageBox.Show("Enter a valid line number increment (1-100)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            blnContinue = False
        End If
        ' Only the fields of the chosen output style are checked: the DATA count for one style,
        ' the ON/OFF pair for the other.
        If chkGenData.Checked = True Then
            If Val(txtDATA.Text) < 1 Or Val(txtDATA.Text) > 20 Then
                MessageBox.Show("Use between 1 and 20 for data values per line.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                blnContinue = False
            End If
        Else
            ' The comparison is exact and case-sensitive, so "X" and "x" pass while two empty
            ' boxes are rejected.
            If txtON.Text = txtOFF.Text Then
                MessageBox.Show("The ON and OFF characters must be different.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                blnContinue = False
            End If
        End If
        If blnContinue = True Then
            ' CInt rounds the Double from Val to the nearest integer, with halves going to even,
            ' so "10.6" stores 11 and "10.5" stores 10.
            My.Settings.cfgLineNumber = CInt(Val(TxtStart.Text))
            My.Settings.cfgLineInc = CInt(Val(TxtIncrement.Text))
            My.Settings.cfbGenData = chkGenData.Checked
            My.Settings.cfgDATAValsPerLine = CInt(Val(txtDATA.Text))
            My.Settings.cfgDATAONChar = txtON.Text
            My.Settings.cfgDATAOFFChar = txtOFF.Text
            My.Settings.cfgGenIncludeAll = chkGenDataAll.Checked
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    'Cancel button pressed
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    'Form load
    Private Sub dlgSpriteDataGen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intIncrement, intCurLnNo As Integer

        ' Determine a suitable start line number and increment with some sanity checking
        If frmProgram.GetNextLineNumberAndIncrement(intCurLnNo, intIncrement) = True Then
            TxtStart.Text = CStr(intCurLnNo)
            TxtIncrement.Text = CStr(intIncrement)
        Else
            TxtStart.Text = "1000"
            TxtIncrement.Text = "10"
        End If
        ' Start Line Numbers At and Increment should only be enabled in program mode
        If FrmMain.ProgramMode = EnumMode.enumProgram Then
            GroupBox3.Enabled = True
        Else
            GroupBox3.Enabled = False
        End If

        ' Set dialog box values to those stored in settings items
        txtDATA.Text = CStr(My.Settings.cfgDATAValsPerLine)
        txtON.Text = My.Settings.cfgDATAONChar
        txtOFF.Text = My.Settings.cfgDATAOFFChar
        If My.Settings.cfbGenData = True Then
            chkGenData.Checked = True
        Else
            chkGenDataChar.Checked = True
        End If
        If My.Settings.cfgGenIncludeAll = True Then
            chkGenDataAll.Checked = True
        Else
            chkGenDataInclude.Checked = True
        End If
        ' Ensure that controls are enabled as required
        chkGenData_CheckedChanged(sender, e)
        chkGenDataChar_CheckedChanged(sender, e)
    End Sub

    'chkGenData changed status
    Private Sub chkGenData_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGenData.CheckedChanged
        txtDATA.Enabled = chkGenData.Checked
    End Sub

    'chkGenDataChar changed status
    Private Sub chkGenDataChar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGenDataChar.CheckedChanged
        txtON.Enabled = chkGenDataChar.Checked
        txtOFF.Enabled = chkGenDataChar.Checked
    End Sub


End Class
