''' <summary>
''' Lets the user pick one of the 16 C64 colours. A click on a swatch closes the dialog with OK and
''' leaves its palette index (0 black to 15 light grey) in SpriteColour.
''' </summary>
Public Class dlgPalette

    Public SpriteColour As Integer

    ''' <summary>
    ''' The swatch colours, in palette order, are the ones the sprite editor draws for each index.
    ''' </summary>
    Private ReadOnly m_oColours() As Color = {Color.Black, Color.White, Color.Red, Color.Cyan, Color.Purple, Color.Green, _
        Color.Blue, Color.Yellow, Color.Orange, Color.Brown, Color.OrangeRed, Color.DarkGray, Color.Gray, _
        Color.LightGreen, Color.LightBlue, Color.LightGray}
    Private ReadOnly m_szNames() As String = {"Black", "White", "Red", "Cyan", "Purple", "Green", "Blue", "Yellow", _
        "Orange", "Brown", "Light Red", "Dark Grey", "Grey", "Light Green", "Light Blue", "Light Grey"}

    Public Sub New()
        Dim nColour As Integer
        Dim btnSwatch As Button

        InitializeComponent()
        ' Two rows of eight swatches, each button's Tag holding its palette index.
        For nColour = 0 To 15
            btnSwatch = New Button With {.BackColor = m_oColours(nColour), .Size = New Size(28, 28), _
                .Location = New Point(8 + (nColour Mod 8) * 32, 8 + (nColour \ 8) * 32), .Tag = nColour}
            ToolTip1.SetToolTip(btnSwatch, nColour & " " & m_szNames(nColour))
            AddHandler btnSwatch.Click, AddressOf Swatch_Click
            Controls.Add(btnSwatch)
        Next
    End Sub

    Private Sub Swatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SpriteColour = CInt(DirectCast(sender, Button).Tag)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
