Imports System.IO

''' <summary>
''' Builds a new .d64 image with cD64Image: the disk name and id, the image file, and the .prg files
''' to put on it, each under its file name without the extension.
''' </summary>
Public Class dlgNewD64Image

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim oSave As New SaveFileDialog

        oSave.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        oSave.Filter = "D64 Image (*.d64)|*.d64"
        If oSave.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then txtImageFile.Text = oSave.FileName
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim oOpen As New OpenFileDialog

        oOpen.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        oOpen.Filter = "Program files (*.prg)|*.prg|All Files (*.*)|*.*"
        oOpen.Multiselect = True
        If oOpen.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then lstPrograms.Items.AddRange(oOpen.FileNames)
    End Sub

    ''' <summary>
    ''' SelectedIndex is -1 when no entry is selected, so the check keeps RemoveAt from getting an
    ''' invalid index.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If lstPrograms.SelectedIndex >= 0 Then lstPrograms.Items.RemoveAt(lstPrograms.SelectedIndex)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim oImage As New cD64Image

        ' Or evaluates all three tests, so any blank or all-space field shows the one message and
        ' keeps the dialog open.
        If Trim(txtDiskName.Text) = "" Or Trim(txtDiskId.Text) = "" Or Trim(txtImageFile.Text) = "" Then
            MessageBox.Show("Enter a disk name, a disk id and the image file.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' Programs go on in list order, each named by its file name without path or extension, so
        ' "demo.prg" becomes "demo".
        Try
            oImage.CreateNewImage(txtDiskName.Text, txtDiskId.Text)
            For Each szProgram As String In lstPrograms.Items
                oImage.AddFile(Path.GetFileNameWithoutExtension(szProgram), File.ReadAllBytes(szProgram))
            Next
            ' SaveImage runs only after every program has been read and added, so an unreadable
            ' file skips the save. Only IOException is caught here; other exceptions reach the
            ' caller.
            oImage.SaveImage(txtImageFile.Text)
        Catch ex As IOException
            ' The dialog stays open with its entries, so the user can correct the list and press
            ' OK again.
            MessageBox.Show(ex.Message, My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End Try
        ' Reached only when the image was created, filled and saved without an IOException.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
