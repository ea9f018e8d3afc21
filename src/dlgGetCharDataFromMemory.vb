''' <summary>
''' The caller reads m_nStartAddr, m_nSprites and m_nStartSprite after ShowDialog returns OK.
''' </summary>
Public Class dlgGetCharDataFromMemory

    ' public class members
    Public m_nStartAddr As Integer
    Public m_nSprites As Integer
    Public m_nStartSprite As Integer

    ' this dialog gets the start address of data in ram ...
    ' ..(this data will be extracted as being sprite data)
    ' ...(num.of sprites as the rest of data should contain)
    ' ....(and start sprite number to store this data in)

    ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 
        Dim bValuesOK As Boolean = True
        Dim nStartAddr As Integer = 0
        Dim nNumSprites As Integer = 0
        Dim nStartSprite As Integer = 1

        Dim sStartaddress As String = ""
        Dim sNumSprites As String = ""
        Dim sStartSprite As String = ""

        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 
        ' take over start address, num. of Sprites for chars and ..
        ' .. start sprite number to store this data in

        sStartaddress = Trim(Me.txtStartAddr.Text)
        ' Surrounding spaces are trimmed, so " 12 " is accepted as 12.
        sNumSprites = Trim(Me.txtNumSprites.Text)
        sStartSprite = Trim(Me.txtStartSprite.Text)

        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 
        ' Check values for StartAddr ..., Num. of Sprites and ...
        ' .. Start Sprite to store them in ...

        Try
            ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 
            ' check empty string
            If sStartaddress = "" Then
                ' The empty check has to come before the first character is read below, because
                ' indexing an empty string would throw.
                MessageBox.Show("Enter a valid start address (0-65535)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                bValuesOK = False
                GoTo ExitOKClick
            End If

            ' - - - - - - - - - - - - - - - - - - - - - - - - - - - -
            ' try convert the value entered either as hex or decimal 
            ' to an integer value
            ' try convert start address to int value
            ' ... which may have entered as hex ($) or decimal value
            If sStartaddress(0) = "$" Then ' hex entered
                ' remove $-sign
                sStartaddress = Microsoft.VisualBasic.Right(sStartaddress, sStartaddress.Length - 1)
                ' With base 16 the text is read as a 32-bit two's complement value, so "$FFFFFFFF"
                ' gives -1, which the range check below rejects.
                nStartAddr = Convert.ToInt32(sStartaddress, 16)
            Else ' decimal value entered
                ' A leading minus parses here and is then rejected by the range check; text that
                ' is not a number throws and lands in the catch blocks.
                nStartAddr = Convert.ToInt32(sStartaddress, 10)
            End If

            ' - - - - - - - - - - - - - - - - - - - - - - - - - 
            ' check the min/max of the values provided for ..
            ' .. start addr. and num of sprites
            If nStartAddr < 0 Or nStartAddr > 65535 Then
                MessageBox.Show("Enter a valid start address (0-65535)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                bValuesOK = False
                GoTo ExitOKClick
            End If

            ' - - - - - - - - - - - - - - - - - - - - - - - - - 
            ' check empty string
            If sNumSprites = "" Then
                MessageBox.Show("Enter a valid number of Sprites to extract (0-127)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                bValuesOK = False
                GoTo ExitOKClick
            End If
            nNumSprites = Convert.ToInt32(sNumSprites, 10)

            ' - - - - - - - - - - - - - - - - - - - - - - - - - 
            ' check the min/max of the values provided for ..
            ' .. num of sprites
            If nNumSprites < 0 Or nNumSprites > 127 Then ' allowed .. Sprites
                MessageBox.Show("Enter a valid number of Sprites to extract (0-127)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                bValuesOK = False
                GoTo ExitOKClick
            End If

            ' - - - - - - - - - - - - - - - - - - - - - - - - - 
            ' check empty for start sprite
            If sStartSprite = "" Then
                MessageBox.Show("Enter a valid starting Sprite number (0-127)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                bValuesOK = False
                GoTo ExitOKClick
            End If
            nStartSprite = Convert.ToInt32(sStartSprite, 10)

            ' - - - - - - - - - - - - - - - - - - - - - - - - - 
            ' check the min/max of the values provided for start sprite
            If nStartSprite < 0 Or nStartSprite > 127 Then ' allowed start sprite 0 - 127
                MessageBox.Show("Enter a valid starting Sprite number (0-127)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                bValuesOK = False
                GoTo ExitOKClick
            End If

            ' - - - - - - - - - - - - - - - - - - - - - - - - - 
            ' check if the start address added by 63 * num.of..
            ' ..Sprites is more then 65535 and inform user in..
            ' .. this case!
            If nStartAddr + (63 * (nNumSprites)) > 65535 Then
                MessageBox.Show("Cannot extract sprites from addresses higher than 65535.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                bValuesOK = False
                GoTo ExitOKClick
            End If

            ' - - - - - - - - - - - - - - - - - - - - - - - - - 
            ' check if the last sprite to extract (start sprite + num.of sprites - 1)
            ' is more than max. Sprites (127), if this is so ..
            ' inform user
            If nStartSprite + nNumSprites - 1 > 127 Then
                MessageBox.Show("Cannot extract more sprites than the max. number of sprites (127).", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                bValuesOK = False
                GoTo ExitOKClick
            End If

        Catch InvCastEx As InvalidCastException
            ' Any parse failure ends here with no message box, so the dialog stays open with the
            ' user's text unchanged.
            bValuesOK = False
        Catch IndexEx As IndexOutOfRangeException
            bValuesOK = False
        Catch ArgOutOfRangeEx As ArgumentOutOfRangeException
            bValuesOK = False
        Catch FormatEx As FormatException
            bValuesOK = False
        Catch OverflowEx As OverflowException
            bValuesOK = False
        End Try

' Every early exit, the catch blocks and the normal fall-through all arrive here, and bValuesOK
' alone decides whether the dialog closes.
ExitOKClick:
        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 
        ' check checking values
        If bValuesOK Then
            ' store it in public member variables ..
            ' .. to be accessed by main form or dlg owner
            Me.m_nStartAddr = nStartAddr
            Me.m_nSprites = nNumSprites
            Me.m_nStartSprite = nStartSprite
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' - - - - - - - - - - - - - - - - - - - - - - - - - 
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgGetCharDataFromMemory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' - - - - - - - - - - - - - - - - - - - - - - - - - 
    End Sub

End Class
