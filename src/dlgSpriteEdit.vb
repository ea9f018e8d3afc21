' Dialog that edits the shared sprite set FrmMain.m_oSprites as a 24-by-21 bit grid, or in
' multicolour mode as 12 double-width cells per row whose two bits choose one of four brushes.
' Mouse handlers write bits into sprite m_nCurrentSprite and call Refresh. pbSprite_Paint then
' redraws the grid, the zoomed pbPreview copy and the description, include and counter fields.
' Imports fill the scratch set m_oTempSprites from BASIC DATA lines, assembler byte lines or
' 63-byte RAM blocks, then copy rows into the shared set from a chosen sprite. Exports produce
' clipboard text or three RAM bytes per row.
Option Compare Text

Imports System.Convert

Public Class dlgSpriteEdit

    'basic settings
    Private m_nPX As Integer
    Private m_nPY As Integer
    ''' <summary>
    ''' Reported through GenData. The listing export sets it True once sprite text has been
    ''' generated; otherwise only the constructor and the GenData setter change it.
    ''' </summary>
    Private m_bGenData As Boolean
    ''' <summary>
    ''' Gates all drawing in pbSprite_Paint. UpdateControls sets it from the sprite count, and while
    ''' it is False the paint handler only blanks the counter and description boxes.
    ''' </summary>
    Private m_bDrawsprite As Boolean
    ''' <summary>
    ''' 1-based index of the sprite being edited in FrmMain.m_oSprites. Next and Prev wrap it
    ''' between 1 and the sprite count, and the edit handlers pass it to the shared set.
    ''' </summary>
    Private m_nCurrentSprite As Integer

    Private m_brBackgrnd As Brush
    ''' <summary>
    ''' Brush for set bits in standard mode, and in multicolour mode for bit pairs with only the odd
    ''' bit (2n + 1) on. PictureBox2 replaces it.
    ''' </summary>
    Private m_brSprite As Brush = Brushes.Black
    ''' <summary>
    ''' Fill for multicolour pairs with only the even bit on (bit 2n set, bit 2n + 1 clear). It is
    ''' chosen through PictureBox3.
    ''' </summary>
    Private m_brMCol1 As Brush = Brushes.Yellow
    ''' <summary>
    ''' Fill for multicolour pairs with both bits on. It is chosen through PictureBox4.
    ''' </summary>
    Private m_brMCol2 As Brush = Brushes.Blue
    ''' <summary>
    ''' Scratch set that each import clears and refills before its rows are copied into
    ''' FrmMain.m_oSprites. Its sprites are read back from number 1 upward.
    ''' </summary>
    Private m_oTempSprites As New CSprites   'for importing sprites into
    ''' <summary>
    ''' Drawing choice used by the mouse handlers: 1 clears cells, 2 is the sprite colour, and 3 and
    ''' 4 are the two multicolour choices. The option-button handlers set it, and the constructor
    ''' starts it at 2.
    ''' </summary>
    Private m_nCurrentColour As Integer 'current colour selection
    ''' <summary>
    ''' Last cell written by a click or drag. MouseMove writes only when the pointer enters a
    ''' different cell, so holding the button inside one cell does not rewrite it. In multicolour
    ''' mode X is the double-width cell, 0 to 11.
    ''' </summary>
    Private m_XPos, m_YPos As Integer   'mouse move snooping
    ''' <summary>
    ''' Preview pixel size of 1, 2 or 4, set by the three zoom radio buttons. Each sprite bit
    ''' becomes an m_nZoomLevel square in pbPreview.
    ''' </summary>
    Private m_nZoomLevel As Integer
    ''' <summary>
    ''' Program text that the listing imports scan. When it is Nothing, UpdateControls disables both
    ''' listing menu items.
    ''' </summary>
    Private m_txtProgram As TextBox 'program text box

    Public Property GenData() As Boolean
        Get
            Return m_bGenData
        End Get
        Set(ByVal Value As Boolean)
            m_bGenData = Value
        End Set
    End Property

    ''' <summary>
    ''' Keeps the caller's program text box for listing import. Drawing stays off until
    ''' UpdateControls runs in Load, and the sprite colour option is selected so that clicks set
    ''' bits.
    ''' </summary>
    Public Sub New(ByVal txtProgram As TextBox)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        m_bDrawsprite = False
        m_bGenData = False
        m_nCurrentColour = 2
        optSprite.Checked = True

        'save program
        m_txtProgram = txtProgram

    End Sub

    ''' <summary>
    ''' Closes with OK. Edits were already made directly on the shared set, so nothing is committed
    ''' here.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgSprites_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        'mouse down
    End Sub

    ''' <summary>
    ''' Sets which controls are usable from the sprite count. With none, the editing, export and
    ''' delete controls are disabled and drawing is switched off. With one or more they are enabled.
    ''' </summary>
    Private Sub UpdateControls()

        'work out which controls we need
        If FrmMain.m_oSprites.GetNumSprites = 0 Then
            btnPrev.Enabled = False
            btnNext.Enabled = False
            btnDelete.Enabled = False
            btnClear.Enabled = False
            m_bDrawsprite = False
            chkMulti.Enabled = False
            btnFlipLR.Enabled = False
            btnShiftUp.Enabled = False
            btnShiftL.Enabled = False
            btnFlipUD.Enabled = False
            btnShiftDown.Enabled = False
            btnShiftR.Enabled = False
            GroupBoxColour.Enabled = False
            btnCopy.Enabled = False
            GroupBoxPreview.Enabled = False
            LblDescription.Enabled = False
            txtDescription.Enabled = False
            chkInclude.Enabled = False
            ToListingToolStripMenuItem.Enabled = False
            ToFileToolStripMenuItem.Enabled = False
            ToMemoryToolStripMenuItem.Enabled = False
            DeleteAllToolStripMenuItem.Enabled = False
        ElseIf FrmMain.m_oSprites.GetNumSprites >= 1 Then
            btnPrev.Enabled = False
            btnNext.Enabled = False
            btnDelete.Enabled = True
            btnClear.Enabled = True
            m_bDrawsprite = True
            chkMulti.Enabled = True
            btnFlipLR.Enabled = True
            btnShiftUp.Enabled = True
            btnShiftL.Enabled = True
            btnFlipUD.Enabled = True
            btnShiftDown.Enabled = True
            btnShiftR.Enabled = True
            GroupBoxColour.Enabled = True
            btnCopy.Enabled = True
            GroupBoxPreview.Enabled = True
            LblDescription.Enabled = True
            txtDescription.Enabled = True
            chkInclude.Enabled = True
            ToListingToolStripMenuItem.Enabled = True
            ToFileToolStripMenuItem.Enabled = True
            ToMemoryToolStripMenuItem.Enabled = True
            DeleteAllToolStripMenuItem.Enabled = True
            ' Stepping needs another sprite to go to, so a single sprite keeps Prev and Next
            ' disabled.
            If FrmMain.m_oSprites.GetNumSprites > 1 Then
                btnPrev.Enabled = True
                btnNext.Enabled = True
            End If
        End If

        'is there data in the listing?
        If m_txtProgram Is Nothing Then
            FromListingToolStripMenuItem.Enabled = False
            ToListingToolStripMenuItem.Enabled = False
            ' Only this branch turns file import on; with a program box its state is left
            ' untouched here.
            FromFileToolStripMenuItem.Enabled = True
        Else
            ' Trim makes text of only spaces count as empty, so '   ' gives length 0 and keeps
            ' import disabled.
            If Len(Trim(m_txtProgram.Text)) = 0 Then
                FromListingToolStripMenuItem.Enabled = False
            Else
                FromListingToolStripMenuItem.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears the system clipboard and derives control states, then points at sprite 1 and resets
    ''' the brushes to their defaults. Checking RadioButton1 selects zoom level 1 for the preview.
    ''' </summary>
    Private Sub dlgSprites_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'init screen form controls
        Clipboard.Clear() 'clear the system clipboard

        'which controls are enabled?
        UpdateControls()

        ' Set after UpdateControls, which does not read it, so the first paint shows sprite 1
        ' whenever any sprites exist.
        m_nCurrentSprite = 1
        m_brBackgrnd = Brushes.White
        m_brSprite = Brushes.Black
        m_brMCol1 = Brushes.Yellow
        m_brMCol2 = Brushes.Blue
        RadioButton1.Checked = True

    End Sub

    ''' <summary>
    ''' Saves the typed description on the sprite being left before moving, because Paint overwrites
    ''' txtDescription with the new sprite's text. With 3 sprites the index goes from 3 to 4 and
    ''' wraps to 1.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        FrmMain.m_oSprites.SetSpriteDescription(m_nCurrentSprite, txtDescription.Text) 'store new description
        m_nCurrentSprite += 1
        If m_nCurrentSprite > FrmMain.m_oSprites.GetNumSprites Then
            m_nCurrentSprite = 1
        End If
        m_bDrawsprite = True
        pbSprite.Refresh()
    End Sub

    ''' <summary>
    ''' Mirror of Next. Index 1 steps to 0, which wraps to the sprite count, for example 3 when
    ''' there are 3 sprites.
    ''' </summary>
    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        FrmMain.m_oSprites.SetSpriteDescription(m_nCurrentSprite, txtDescription.Text) 'store new description
        m_nCurrentSprite -= 1
        If m_nCurrentSprite = 0 Then
            m_nCurrentSprite = FrmMain.m_oSprites.GetNumSprites
        End If
        m_bDrawsprite = True
        pbSprite.Refresh()
    End Sub

    ''' <summary>
    ''' Adds a sprite through AddSprite, passing the current index, re-derives the controls and
    ''' forces standard mode. The index then moves to 1 if this is the first sprite, otherwise one
    ''' past the old current sprite, so current 2 of 3 becomes 3 of 4.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        FrmMain.m_oSprites.AddSprite(m_nCurrentSprite)
        ToMemoryToolStripMenuItem.Enabled = True
        UpdateControls()
        optMC1.Enabled = False
        PictureBox3.Enabled = False
        optMC2.Enabled = False
        PictureBox4.Enabled = False
        chkMulti.Checked = False    'standard sprite
        If FrmMain.m_oSprites.GetNumSprites = 1 Then
            m_nCurrentSprite = FrmMain.m_oSprites.GetNumSprites
        Else
            m_nCurrentSprite += 1
        End If
        m_bDrawsprite = True
        pbSprite.Refresh()
    End Sub

    Private Sub UpdateCommonControls(ByVal bStatus As Boolean)
        'aka change controls which are greyed to the right status for the workspace
    End Sub

    ''' <summary>
    ''' After a confirmed delete the index steps back one unless it is already 1. Deleting 3 of 3
    ''' leaves 2 of 2; deleting 1 of 3 stays on 1, which now shows the former second sprite. When
    ''' the set becomes empty, UpdateControls turns drawing off and Paint blanks the fields.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Delete this Sprite?", My.Settings.cfgAppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            'delete from collection also
            FrmMain.m_oSprites.DeleteSprite(m_nCurrentSprite)
            If FrmMain.m_oSprites.GetNumSprites = 0 Then
                optMC1.Enabled = False
                PictureBox3.Enabled = False
                optMC2.Enabled = False
                PictureBox4.Enabled = False
            Else
                m_bDrawsprite = True
            End If
            If m_nCurrentSprite >= 2 Then
                m_nCurrentSprite -= 1
            End If
            UpdateControls()
            pbSprite.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Also runs when Paint loads chkInclude from the stored sprite, which writes that same value
    ''' back.
    ''' </summary>
    Private Sub chkInclude_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInclude.CheckedChanged
        FrmMain.m_oSprites.SetIncluded(m_nCurrentSprite, chkInclude.Checked)
    End Sub

    ''' <summary>
    ''' A confirmed clear empties the current sprite in the shared set and repaints the grid and
    ''' preview.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If MessageBox.Show("Clear this Sprite?", My.Settings.cfgAppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            FrmMain.m_oSprites.ClearSprite(m_nCurrentSprite)
            pbSprite.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Applies one click to the current sprite. The cell is the pixel position divided by the
    ''' 16-pixel cell size and truncated, so e.X = 100 gives column 6. The cell is stored in m_XPos
    ''' and m_YPos so the MouseMove that follows does not write it again. Update takes the row
    ''' first, then the bit column, then the value.
    ''' </summary>
    Private Sub pbSprite_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbSprite.MouseDown
        Dim szStatusInfo As String
        Dim szStatusInfo2 As String

        ' With no sprites there is nothing to index, so clicks are ignored.
        If FrmMain.m_oSprites.GetNumSprites = 0 Then Return
        If Not chkMulti.Checked Then
            'standard character updates
            m_XPos = CInt(Int(e.X / 16)) : m_YPos = CInt(Int(e.Y / 16))
            szStatusInfo = "col/row: " & m_XPos & " " & m_YPos
            ' In standard mode the right button clears the bit whatever colour option is selected.
            If e.Button = MouseButtons.Right Then
                FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(m_YPos, m_XPos, False)
            Else
                ' Colour 1 clears and 2 sets. Values 3 and 4 have no case here, so in standard
                ' mode they change nothing.
                Select Case m_nCurrentColour
                    Case 1
                        FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(m_YPos, m_XPos, False)
                    Case 2
                        FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(m_YPos, m_XPos, True)
                End Select
            End If
        Else
            'multi-colour sprite
            m_XPos = CInt(Int(e.X / 32)) : m_YPos = CInt(Int(e.Y / 16))
            ' Multicolour cells are 32 pixels wide, so e.X = 70 gives cell 2, which covers bit
            ' columns 4 and 5, written as a pair below.
            szStatusInfo2 = "col/row: " & m_XPos & " " & m_YPos
            If e.Button = MouseButtons.Right Then
                FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(m_YPos, m_XPos * 2, False)
                FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(m_YPos, m_XPos * 2 + 1, False)
            Else
                ' Each colour writes a bit pair (even column, odd column): 1 gives off/off, 2
                ' on/off, 3 off/on and 4 on/on. Paint shows these as outline, m_brMCol1,
                ' m_brSprite and m_brMCol2 respectively.
                Select Case m_nCurrentColour
                    Case 1
                        FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(m_YPos, m_XPos * 2, False)
                        FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(m_YPos, m_XPos * 2 + 1, False)
                    Case 2
                        FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(m_YPos, m_XPos * 2, True)
                        FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(m_YPos, m_XPos * 2 + 1, False)
                    Case 3
                        FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(m_YPos, m_XPos * 2, False)
                        FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(m_YPos, m_XPos * 2 + 1, True)
                    Case 4
                        FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(m_YPos, m_XPos * 2, True)
                        FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(m_YPos, m_XPos * 2 + 1, True)
                End Select
            End If
        End If
        pbSprite.Refresh()
    End Sub

    ''' <summary>
    ''' Draws only while m_bDrawsprite is set. It first syncs chkMulti from the stored sprite, which
    ''' can raise chkMulti_CheckedChanged and another refresh. It then draws the edit grid and the
    ''' preview, and loads the include flag, description and counter. Loading txtDescription raises
    ''' its TextChanged handler, which stores the text back in upper case.
    ''' </summary>
    Private Sub pbSprite_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbSprite.Paint
        Dim g As Graphics = e.Graphics  'set up global graphics
        Dim nHpos, nVpos As Integer
        Dim gPreview As Graphics

        If m_bDrawsprite Then
            chkMulti.Checked = FrmMain.m_oSprites.GetMultiColour(m_nCurrentSprite)    'tell us X or Y
            If Not chkMulti.Checked Then
                'standard sprite
                For nVpos = 0 To 20
                    For nHpos = 0 To 23
                        If FrmMain.m_oSprites.IsBitSet(m_nCurrentSprite, nHpos, nVpos) Then
                            g.FillRectangle(m_brSprite, (23 - nHpos) * 16, (nVpos) * 16, 16, 16)
                        Else
                            g.DrawRectangle(Pens.Black, (23 - nHpos) * 16, (nVpos) * 16, 16, 16)
                        End If
                    Next
                Next
            Else
                'multi-coloured sprite (2 columns per bit)
                Dim bA As Boolean
                Dim bB As Boolean
                ' Multicolour mode draws 12 cells of 32 by 16 per row. Cell n reads bits 2n (bA)
                ' and 2n + 1 (bB) and is drawn at x = (11 - n) * 32. The four exclusive tests pick
                ' outline only, m_brMCol1, m_brSprite or m_brMCol2; bA on with bB off fills with
                ' m_brMCol1.
                For nVpos = 0 To 20
                    For nHpos = 0 To 11
                        bA = FrmMain.m_oSprites.IsBitSet(m_nCurrentSprite, nHpos * 2, nVpos)
                        bB = FrmMain.m_oSprites.IsBitSet(m_nCurrentSprite, (nHpos * 2) + 1, nVpos)
                        If Not bA And Not bB Then
                            g.DrawRectangle(Pens.Black, (11 - nHpos) * 32, (nVpos) * 16, 32, 16)
                        End If
                        If bA And Not bB Then
                            g.FillRectangle(m_brMCol1, (11 - nHpos) * 32, (nVpos) * 16, 32, 16)
                        End If
                        If Not bA And bB Then
                            g.FillRectangle(m_brSprite, (11 - nHpos) * 32, (nVpos) * 16, 32, 16)
                        End If
                        If bA And bB Then
                            g.FillRectangle(m_brMCol2, (11 - nHpos) * 32, (nVpos) * 16, 32, 16)
                        End If

                    Next
                Next
            End If
            ' The preview is drawn with CreateGraphics on pbPreview from inside pbSprite's paint,
            ' so it is redrawn whenever pbSprite refreshes, and the Graphics is disposed after
            ' use. Clearing to white first removes pixels left by a larger earlier zoom.
            gPreview = pbPreview.CreateGraphics
            gPreview.Clear(Color.White)
            If Not chkMulti.Checked Then
                'standard sprite
                For nVpos = 0 To 20
                    For nHpos = 0 To 23
                        If FrmMain.m_oSprites.IsBitSet(m_nCurrentSprite, nHpos, nVpos) Then
                            gPreview.FillRectangle(m_brSprite, (23 - nHpos) * m_nZoomLevel, nVpos * m_nZoomLevel, m_nZoomLevel, m_nZoomLevel)
                        Else
                            gPreview.FillRectangle(Brushes.White, (23 - nHpos) * m_nZoomLevel, nVpos * m_nZoomLevel, m_nZoomLevel, m_nZoomLevel)
                        End If
                    Next
                Next
            Else
                'multi-coloured sprite (2 columns per bit)
                Dim bA As Boolean
                Dim bB As Boolean
                ' Multicolour cells are two bits wide, so each cell is m_nZoomLevel * 2 by
                ' m_nZoomLevel, for example 8 by 4 at zoom 4.
                For nVpos = 0 To 20
                    For nHpos = 0 To 11
                        bA = FrmMain.m_oSprites.IsBitSet(m_nCurrentSprite, nHpos * 2, nVpos)
                        bB = FrmMain.m_oSprites.IsBitSet(m_nCurrentSprite, (nHpos * 2) + 1, nVpos)
                        If Not bA And Not bB Then
                            gPreview.FillRectangle(Brushes.White, (11 - nHpos) * m_nZoomLevel * 2, nVpos * m_nZoomLevel, m_nZoomLevel * 2, m_nZoomLevel)
                        End If
                        If bA And Not bB Then
                            gPreview.FillRectangle(m_brMCol1, (11 - nHpos) * m_nZoomLevel * 2, nVpos * m_nZoomLevel, m_nZoomLevel * 2, m_nZoomLevel)
                        End If
                        If Not bA And bB Then
                            gPreview.FillRectangle(m_brSprite, (11 - nHpos) * m_nZoomLevel * 2, nVpos * m_nZoomLevel, m_nZoomLevel * 2, m_nZoomLevel)
                        End If
                        If bA And bB Then
                            gPreview.FillRectangle(m_brMCol2, (11 - nHpos) * m_nZoomLevel * 2, nVpos * m_nZoomLevel, m_nZoomLevel * 2, m_nZoomLevel)
                        End If
                    Next
                Next
            End If
            gPreview.Dispose()
            ' Loading these controls raises their change handlers, which write the include flag
            ' and the upper-cased description back to the current sprite.
            chkInclude.Checked = FrmMain.m_oSprites.GetIncluded(m_nCurrentSprite)
            txtDescription.Text = FrmMain.m_oSprites.GetSpriteDescription(m_nCurrentSprite)
            ' The counter reads as, for example, '2 of 5'.
            txtSpriteNo.Text = CStr(m_nCurrentSprite) & " of " & FrmMain.m_oSprites.GetNumSprites  'max sprites for tracking
        Else
            ' With no sprite to show, the text fields are blanked and no grid is drawn.
            txtSpriteNo.Text = ""
            txtDescription.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick the sprite colour from dlgPalette. The palette index selects both the
    ''' swatch colour and the brush for set bits. An index outside 0 to 15 matches no case and
    ''' leaves both unchanged. The repaint applies the new brush to the grid and preview.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        Dim nResult As Integer

        'sprite colour
        If dlgPalette.ShowDialog = DialogResult.OK Then
            nResult = dlgPalette.SpriteColour
            Select Case nResult
                Case 0
                    PictureBox2.BackColor = Color.Black
                    m_brSprite = Brushes.Black
                Case 6
                    PictureBox2.BackColor = Color.Blue
                    m_brSprite = Brushes.Blue
                Case 9
                    PictureBox2.BackColor = Color.Brown
                    m_brSprite = Brushes.Brown
                Case 3
                    PictureBox2.BackColor = Color.Cyan
                    m_brSprite = Brushes.Cyan
                Case 11
                    PictureBox2.BackColor = Color.DarkGray
                    m_brSprite = Brushes.DarkGray
                Case 12
                    PictureBox2.BackColor = Color.Gray
                    m_brSprite = Brushes.Gray
                Case 5
                    PictureBox2.BackColor = Color.Green
                    m_brSprite = Brushes.Green
                Case 14
                    PictureBox2.BackColor = Color.LightBlue
                    m_brSprite = Brushes.LightBlue
                Case 15
                    PictureBox2.BackColor = Color.LightGray
                    m_brSprite = Brushes.LightGray
                Case 13
                    PictureBox2.BackColor = Color.LightGreen
                    m_brSprite = Brushes.LightGreen
                Case 8
                    PictureBox2.BackColor = Color.Orange
                    m_brSprite = Brushes.Orange
                Case 10
                    PictureBox2.BackColor = Color.OrangeRed
                    m_brSprite = Brushes.OrangeRed
                Case 4
                    PictureBox2.BackColor = Color.Purple
                    m_brSprite = Brushes.Purple
                Case 2
                    PictureBox2.BackColor = Color.Red
                    m_brSprite = Brushes.Red
                Case 1
                    PictureBox2.BackColor = Color.White
                    m_brSprite = Brushes.White
                Case 7
                    PictureBox2.BackColor = Color.Yellow
                    m_brSprite = Brushes.Yellow
            End Select
            pbSprite.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Same index-to-colour table as PictureBox2, but it sets m_brMCol1, the fill for pairs with
    ''' only the even bit on.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        Dim nResult As Integer

        If dlgPalette.ShowDialog = DialogResult.OK Then
            nResult = dlgPalette.SpriteColour
            Select Case nResult
                Case 0
                    PictureBox3.BackColor = Color.Black
                    m_brMCol1 = Brushes.Black
                Case 6
                    PictureBox3.BackColor = Color.Blue
                    m_brMCol1 = Brushes.Blue
                Case 9
                    PictureBox3.BackColor = Color.Brown
                    m_brMCol1 = Brushes.Brown
                Case 3
                    PictureBox3.BackColor = Color.Cyan
                    m_brMCol1 = Brushes.Cyan
                Case 11
                    PictureBox3.BackColor = Color.DarkGray
                    m_brMCol1 = Brushes.DarkGray
                Case 12
                    PictureBox3.BackColor = Color.Gray
                    m_brMCol1 = Brushes.Gray
                Case 5
                    PictureBox3.BackColor = Color.Green
                    m_brMCol1 = Brushes.Green
                Case 14
                    PictureBox3.BackColor = Color.LightBlue
                    m_brMCol1 = Brushes.LightBlue
                Case 15
                    PictureBox3.BackColor = Color.LightGray
                    m_brMCol1 = Brushes.LightGray
                Case 13
                    PictureBox3.BackColor = Color.LightGreen
                    m_brMCol1 = Brushes.LightGreen
                Case 8
                    PictureBox3.BackColor = Color.Orange
                    m_brMCol1 = Brushes.Orange
                Case 10
                    PictureBox3.BackColor = Color.OrangeRed
                    m_brMCol1 = Brushes.OrangeRed
                Case 4
                    PictureBox3.BackColor = Color.Purple
                    m_brMCol1 = Brushes.Purple
                Case 2
                    PictureBox3.BackColor = Color.Red
                    m_brMCol1 = Brushes.Red
                Case 1
                    PictureBox3.BackColor = Color.White
                    m_brMCol1 = Brushes.White
                Case 7
                    PictureBox3.BackColor = Color.Yellow
                    m_brMCol1 = Brushes.Yellow
            End Select
            pbSprite.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Same table again, this time for m_brMCol2, the fill for pairs with both bits on.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        Dim nResult As Integer

        If dlgPalette.ShowDialog = DialogResult.OK Then
            nResult = dlgPalette.SpriteColour
            Select Case nResult
                Case 0
                    PictureBox4.BackColor = Color.Black
                    m_brMCol2 = Brushes.Black
                Case 6
                    PictureBox4.BackColor = Color.Blue
                    m_brMCol2 = Brushes.Blue
                Case 9
                    PictureBox4.BackColor = Color.Brown
                    m_brMCol2 = Brushes.Brown
                Case 3
                    PictureBox4.BackColor = Color.Cyan
                    m_brMCol2 = Brushes.Cyan
                Case 11
                    PictureBox4.BackColor = Color.DarkGray
                    m_brMCol2 = Brushes.DarkGray
                Case 12
                    PictureBox4.BackColor = Color.Gray
                    m_brMCol2 = Brushes.Gray
                Case 5
                    PictureBox4.BackColor = Color.Green
                    m_brMCol2 = Brushes.Green
                Case 14
                    PictureBox4.BackColor = Color.LightBlue
                    m_brMCol2 = Brushes.LightBlue
                Case 15
                    PictureBox4.BackColor = Color.LightGray
                    m_brMCol2 = Brushes.LightGray
                Case 13
                    PictureBox4.BackColor = Color.LightGreen
                    m_brMCol2 = Brushes.LightGreen
                Case 8
                    PictureBox4.BackColor = Color.Orange
                    m_brMCol2 = Brushes.Orange
                Case 10
                    PictureBox4.BackColor = Color.OrangeRed
                    m_brMCol2 = Brushes.OrangeRed
                Case 4
                    PictureBox4.BackColor = Color.Purple
                    m_brMCol2 = Brushes.Purple
                Case 2
                    PictureBox4.BackColor = Color.Red
                    m_brMCol2 = Brushes.Red
                Case 1
                    PictureBox4.BackColor = Color.White
                    m_brMCol2 = Brushes.White
                Case 7
                    PictureBox4.BackColor = Color.Yellow
                    m_brMCol2 = Brushes.Yellow
            End Select
            pbSprite.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Multicolour choices are usable only while the box is checked. The mode is stored on the
    ''' current sprite, and the drawing colour returns to the sprite option so a now-disabled
    ''' multicolour option is not left selected. The repaint switches the grid layout.
    ''' </summary>
    Private Sub chkMulti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMulti.CheckedChanged
        If chkMulti.Checked Then
            optMC1.Enabled = True
            PictureBox3.Enabled = True
            optMC2.Enabled = True
            PictureBox4.Enabled = True
        Else
            optMC1.Enabled = False
            PictureBox3.Enabled = False
            optMC2.Enabled = False
            PictureBox4.Enabled = False
        End If
        FrmMain.m_oSprites.SetMultiColour(m_nCurrentSprite, chkMulti.Checked)
        optSprite.Checked = True
        pbSprite.Refresh()
    End Sub

    ''' <summary>
    ''' The four colour option buttons map to m_nCurrentColour values 1 to 4, which the mouse
    ''' handlers read.
    ''' </summary>
    Private Sub optBackgrnd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBackgrnd.CheckedChanged
        m_nCurrentColour = 1
    End Sub

    Private Sub optSprite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSprite.CheckedChanged
        m_nCurrentColour = 2
    End Sub

    Private Sub optMC1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMC1.CheckedChanged
        m_nCurrentColour = 3
    End Sub

    Private Sub optMC2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMC2.CheckedChanged
        m_nCurrentColour = 4
    End Sub

    ''' <summary>
    ''' Paints while dragging with a button held; moves with no button do nothing. Each branch
    ''' converts the position to a cell as MouseDown does, returns when the cell is outside the
    ''' grid, and writes only when the cell differs from the last one written. Int rounds down, so
    ''' e.X = -5 gives Int(-0.3125) = -1, which is rejected rather than treated as column 0.
    ''' </summary>
    Private Sub pbSprite_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbSprite.MouseMove
        Dim nX, nY As Integer
        If FrmMain.m_oSprites.GetNumSprites = 0 Then Return

        'get sprite size x
        Select Case e.Button
            Case MouseButtons.Left
                If Not chkMulti.Checked Then
                    nX = CInt(Int(e.X / 16)) : nY = CInt(Int(e.Y / 16))
                    ' Bounds are the 24-by-21 standard grid, checked because a drag that started
                    ' in the picture box can carry on beyond its edge.
                    If nX > 23 Or nY > 20 Or nX < 0 Or nY < 0 Then Return
                    If nX <> m_XPos Or nY <> m_YPos Then
                        Select Case m_nCurrentColour
                            Case 1
                                FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(nY, nX, False)
                            Case 2
                                FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(nY, nX, True)
                        End Select
                        m_XPos = nX : m_YPos = nY
                        pbSprite.Refresh()
                    End If
                Else
                    nX = CInt(Int(e.X / 32)) : nY = CInt(Int(e.Y / 16))
                    ' Multicolour bounds allow 12 cells across and 21 rows.
                    If nX > 11 Or nY > 20 Or nX < 0 Or nY < 0 Then Return
                    If nX <> m_XPos Or nY <> m_YPos Then
                        ' Uses the same bit-pair patterns per colour as MouseDown.
                        Select Case m_nCurrentColour
                            Case 1
                                FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(nY, nX * 2, False)
                                FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(nY, (nX * 2) + 1, False)
                            Case 2
                                FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(nY, nX * 2, True)
                                FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(nY, (nX * 2) + 1, False)
                            Case 3
                                FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(nY, nX * 2, False)
                                FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(nY, (nX * 2) + 1, True)
                            Case 4
                                FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(nY, nX * 2, True)
                                FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(nY, (nX * 2) + 1, True)
                        End Select
                        m_XPos = nX : m_YPos = nY
                        pbSprite.Refresh()
                    End If
                End If

            ' A right drag clears one bit in standard mode, or the whole pair in multicolour mode.
            ' Unlike the left branch, it refreshes even when the cell is unchanged.
            Case MouseButtons.Right
                If Not chkMulti.Checked Then
                    nX = CInt(Int(e.X / 16)) : nY = CInt(Int(e.Y / 16))
                    If nX > 23 Or nY > 20 Or nX < 0 Or nY < 0 Then Return
                    If nX <> m_XPos Or nY <> m_YPos Then
                        FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(nY, nX, False)
                        m_XPos = nX : m_YPos = nY
                    End If
                Else
                    nX = CInt(Int(e.X / 32)) : nY = CInt(Int(e.Y / 16))
                    If nX > 11 Or nY > 20 Or nX < 0 Or nY < 0 Then Return
                    If nX <> m_XPos Or nY <> m_YPos Then
                        FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(nY, nX * 2, False)
                        FrmMain.m_oSprites.m_oSpritesColl.Item(m_nCurrentSprite).Update(nY, (nX * 2) + 1, False)
                        m_XPos = nX : m_YPos = nY
                    End If
                End If
                pbSprite.Refresh()
        End Select
    End Sub

    ''' <summary>
    ''' Each whole-sprite transform button calls one method of FrmMain.m_oSprites for
    ''' m_nCurrentSprite and repaints, so the grid and preview show the result.
    ''' </summary>
    Private Sub btnFlipLR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFlipLR.Click
        FrmMain.m_oSprites.FlipLeftRight(m_nCurrentSprite)
        pbSprite.Refresh()
    End Sub

    Private Sub btnFlipUD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFlipUD.Click
        FrmMain.m_oSprites.FlipUpDown(m_nCurrentSprite)
        pbSprite.Refresh()
    End Sub

    Private Sub btnShiftUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShiftUp.Click
        FrmMain.m_oSprites.ShiftUp(m_nCurrentSprite)
        pbSprite.Refresh()
    End Sub

    Private Sub btnShiftDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShiftDown.Click
        FrmMain.m_oSprites.ShiftDown(m_nCurrentSprite)
        pbSprite.Refresh()
    End Sub

    Private Sub btnShiftL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShiftL.Click
        FrmMain.m_oSprites.ShiftRight(m_nCurrentSprite)
        pbSprite.Refresh()
    End Sub

    Private Sub btnShiftR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShiftR.Click
        FrmMain.m_oSprites.ShiftLeft(m_nCurrentSprite)
        pbSprite.Refresh()
    End Sub

    ''' <summary>
    ''' The copied data is held by FrmMain.m_oSprites, and Paste is enabled here once a copy exists.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        FrmMain.m_oSprites.Copy(m_nCurrentSprite)
        btnPaste.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the buffer held by FrmMain.m_oSprites over the current sprite and repaints.
    ''' </summary>
    Private Sub btnPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaste.Click
        FrmMain.m_oSprites.Paste(m_nCurrentSprite)
        pbSprite.Refresh()
    End Sub

    ''' <summary>
    ''' Using GetNumSprites as the condition means any nonzero count. This handler stores the
    ''' upper-cased text, including when Paint loads the box.
    ''' </summary>
    Private Sub txtDescription_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.TextChanged
        If FrmMain.m_oSprites.GetNumSprites Then
            FrmMain.m_oSprites.SetSpriteDescription(m_nCurrentSprite, Me.txtDescription.Text.ToUpper)
        End If
    End Sub

    ''' <summary>
    ''' Returns the 0-based index of the first line whose DATA starts within its first six
    ''' characters, skipping lines with REM in the first ten, or -1 if there is none. Matching is
    ''' case-insensitive, so '100 data 0,0' is found (data at 5) and '10 REM DATA' is skipped (rem
    ''' at 4). Only the first occurrence of each word is checked.
    ''' </summary>
    Private Function FindFirstData() As Integer
        'return the first data statement
        Dim nCount As Integer
        Dim nLoop As Integer
        Dim nPos As Integer

        Dim szLines() As String

        szLines = m_txtProgram.Lines
        For nLoop = 0 To szLines.GetUpperBound(0)
            'is the data we're scanning commented out?
            nPos = InStr(szLines(nLoop), "rem", CompareMethod.Text)
            ' InStr is 1-based and returns 0 when the text is absent, so this test means no REM,
            ' or REM only after position 10.
            If nPos = 0 Or nPos > 10 Then
                nCount = nLoop
                If InStr(szLines(nLoop), "data", CompareMethod.Text) > 0 And InStr(szLines(nLoop), "data", CompareMethod.Text) < 7 Then
                    nCount = nLoop
                    Return nCount
                End If
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Assembler version of FindFirstData. A ';' in the first ten characters marks the line as a
    ''' comment, and 'byte' must begin at position 1 to 6. So '  .byte $00' (byte at 4) matches and
    ''' 'sprite .byte 0' (byte at 9) does not.
    ''' </summary>
    Private Function FindFirstAssyData() As Integer
        'return the first data statement
        Dim nCount As Integer
        Dim nLoop As Integer
        Dim nPos As Integer

        Dim szLines() As String

        szLines = m_txtProgram.Lines
        For nLoop = 0 To szLines.GetUpperBound(0)
            'is the data we're scanning commented out?
            nPos = InStr(szLines(nLoop), ";", CompareMethod.Text)
            If nPos = 0 Or nPos > 10 Then
                nCount = nLoop
                If InStr(szLines(nLoop), "byte", CompareMethod.Text) > 0 And InStr(szLines(nLoop), "byte", CompareMethod.Text) < 7 Then
                    nCount = nLoop
                    Return nCount
                End If
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Works like FindFirstData from nStartIndex on, but DATA may appear anywhere on the line. If
    ''' nStartIndex is past the last line the loop does not run, and -1 ends the caller's scan.
    ''' </summary>
    Private Function FindNextData(ByVal nStartIndex As Integer) As Integer
        'look from this point onwards
        Dim nCount As Integer
        Dim nLoop As Integer
        Dim nPos As Integer

        Dim szLines() As String

        szLines = m_txtProgram.Lines
        For nLoop = nStartIndex To CType(szLines.GetUpperBound(0), Integer)
            nPos = InStr(szLines(nLoop), "rem", CompareMethod.Text)
            'is data commented out
            If nPos = 0 Or nPos > 10 Then
                If InStr(szLines(nLoop), "data", CompareMethod.Text) > 0 Then
                    nCount = nLoop
                    Return nCount
                End If
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Assembler counterpart of FindNextData, using ';' for comments and 'byte' as the keyword.
    ''' </summary>
    Private Function FindNextAssyData(ByVal nStartIndex As Integer) As Integer
        'look from this point onwards
        Dim nCount As Integer
        Dim nLoop As Integer
        Dim nPos As Integer

        Dim szLines() As String

        szLines = m_txtProgram.Lines
        For nLoop = nStartIndex To CType(szLines.GetUpperBound(0), Integer)
            nPos = InStr(szLines(nLoop), ";", CompareMethod.Text)
            'is data commented out
            If nPos = 0 Or nPos > 10 Then
                If InStr(szLines(nLoop), "byte", CompareMethod.Text) > 0 Then
                    nCount = nLoop
                    Return nCount
                End If
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Parses the values after DATA on one line into a CSpriteData. Digits accumulate in szTemp; a
    ''' comma stores the value, spaces are skipped, and a colon stores the last value and ends the
    ''' scan, as does reaching the end of the line. Any other character, or a value outside 0 to
    ''' 255, sets bValid False and stops. nCount counts the values stored.
    ''' </summary>
    Private Function GetSpriteData(ByVal nLine As Integer) As CSpriteData
        'return data/validity from the selected line for the selected sprite
        Dim nLoop As Integer
        Dim nStartPos As Integer
        Dim bFinished, bValid As Boolean
        Dim szTemp As String
        Dim nData As Object 'needs to be object for Val statement to work

        Dim SpriteData As New CSpriteData   'create new one if necessary

        nLoop = 0 : SpriteData.nCount = 0 : Dim szLine As String
        szLine = m_txtProgram.Lines(nLine)
        ' InStr is 1-based but szLine(i) is 0-based. With '100 DATA 1,2', InStr gives 5 and
        ' nStartPos becomes 7; szLine(8) is the space after DATA, so the start moves to 9, the
        ' '1'. Without the space, as in '100 DATA1', the start moves to 8.
        nStartPos = InStr(szLine, "data", CompareMethod.Text) + 2 'skip past data
        If szLine(nStartPos + 1) = " " Then nStartPos += 2 Else nStartPos += 1
        bValid = True
        szTemp = ""
        bFinished = True
        ' bFinished stays True while parsing continues. Only the colon case sets it False; the
        ' other exits use Exit While.
        While bFinished
            Select Case szLine(nStartPos)
                Case ","
                    'get current value into sprite data
                    nData = Val(szTemp)
                    If nData < 0 Or nData > 255 Then bValid = False : Exit While
                    SpriteData.byData(nLoop) = CType(nData, Byte) : nLoop += 1 : SpriteData.nCount = CByte(nLoop)
                    szTemp = ""
                Case " "
                Case ":" 'finished
                    nData = Val(szTemp)
                    If nData < 0 Or nData > 255 Then bValid = False : Exit While
                    SpriteData.byData(nLoop) = CType(nData, Byte) : nLoop += 1 : SpriteData.nCount = CByte(nLoop)
                    bFinished = False
                Case Else
                    'validate character against simple matches
                    If Not IsNumeric(szLine(nStartPos)) Then bValid = False : Exit While
                    szTemp &= szLine(nStartPos)
            End Select
            ' Trace of '100 DATA 1,2': '1' is collected, the comma at 10 stores 1, and '2' is
            ' collected at 11. Position 12 then equals the length, so the end-of-line step stores
            ' 2, giving nCount 2.
            nStartPos += 1
            If nStartPos >= Len(szLine) Then
                nData = Val(szTemp) : If nData < 0 Or nData > 255 Then bValid = False : Exit While
                SpriteData.byData(nLoop) = CType(nData, Byte) : nLoop += 1 : SpriteData.nCount = CByte(nLoop)
                Exit While
            End If
        End While
        SpriteData.bValid = bValid
        Return SpriteData
    End Function

    ''' <summary>
    ''' Assembler form of GetSpriteData. All spaces are removed first, so the space case never
    ''' matches. A value containing '$' is read as hexadecimal through Convert.ToInt32, otherwise as
    ''' decimal with Val, so '$ff' and '255' both give 255. A non-hex character after '$' raises
    ''' Convert.ToInt32's FormatException rather than clearing bValid.
    ''' </summary>
    Private Function GetSpriteAssyData(ByVal nLine As Integer) As CSpriteData
        'return data/validity from the selected line for the selected sprite
        Dim nLoop As Integer
        Dim nStartPos As Integer
        Dim bFinished, bValid As Boolean
        Dim szTemp As String
        Dim nData As Object 'needs to be object for Val statement to work

        Dim SpriteData As New CSpriteData   'create new one if necessary

        nLoop = 0 : SpriteData.nCount = 0 : Dim szLine As String
        szLine = m_txtProgram.Lines(nLine)
        szLine = Replace(szLine, " ", "")  'remove all spaces
        ' For '.byte $00,$ff' the spaces are removed, leaving '.byte$00,$ff'. InStr of 'byte' is
        ' 2, so nStartPos becomes 4. szLine(5) is '$', not a space, so the start moves to 5.
        nStartPos = InStr(szLine, "byte", CompareMethod.Text) + 2 'skip past byte
        If szLine(nStartPos + 1) = " " Then nStartPos += 2 Else nStartPos += 1
        bValid = True
        szTemp = ""
        bFinished = True
        While bFinished
            Select Case szLine(nStartPos)
                Case ","
                    'get current value into sprite data
                    Dim val2 As Integer
                    'can be of form $00 or 0 (hex or decimal)
                    If InStr(szTemp, "$", CompareMethod.Text) > 0 Then
                        szTemp = Replace(szTemp, "$", "") 'drop "$"
                        val2 = ToInt32(szTemp, 16)
                    Else
                        val2 = CInt(Val(szTemp))
                    End If
                    'validate
                    If val2 < 0 Or val2 > 255 Then bValid = False : Exit While
                    SpriteData.byData(nLoop) = CType(val2, Byte) : nLoop += 1 : SpriteData.nCount = CByte(nLoop)
                    szTemp = ""
                Case " "
                Case ":" 'finished
                    If InStr(szTemp, "$", CompareMethod.Text) > 0 Then
                        nData = ToInt32(Replace(szTemp, "$", ""), 16)
                    Else
                        nData = Val(szTemp)
                    End If
                    If nData < 0 Or nData > 255 Then bValid = False : Exit While
                    SpriteData.byData(nLoop) = CType(nData, Byte) : nLoop += 1 : SpriteData.nCount = CByte(nLoop)
                    bFinished = False
                Case Else
                    szTemp &= szLine(nStartPos)
            End Select
            nStartPos += 1
            If nStartPos >= Len(szLine) Then
                nData = Val(szTemp)
                'can be of form $00 or 0 (hex or decimal)
                If InStr(szTemp, "$", CompareMethod.Text) > 0 Then
                    szTemp = Replace(szTemp, "$", "") 'drop "$"
                    nData = ToInt32(szTemp, 16)
                Else
                    nData = Val(szTemp)
                End If
                'validate
                If nData < 0 Or nData > 255 Then bValid = False : Exit While
                SpriteData.byData(nLoop) = CType(nData, Byte) : nLoop += 1 : SpriteData.nCount = CByte(nLoop)
                Exit While
            End If
        End While
        SpriteData.bValid = bValid
        Return SpriteData
    End Function

    ''' <summary>
    ''' Fills m_oTempSprites from FrmMain.m_oMemory.m_byRAM. Sprite k takes the 63 bytes starting at
    ''' nStartAddress + 63 * (k - 1), so 2 sprites from 1000 read 1000 to 1062 and 1063 to 1125. An
    ''' empty sprite is appended after each block and the trailing one is deleted at the end, so
    ''' nSprites = 0 leaves the set empty.
    ''' </summary>
    Private Function GetSpriteDataFromMemory(ByVal nSprites As Integer, ByVal nStartAddress As Integer, ByVal nStartSprite As Integer) As Boolean
        'store sprite information from the form 
        Dim nLoop, nSpriteLoop, nCurrentSprite As Integer
        Dim aSprite As CSprite
        Dim SpriteData As New CSpriteData

        'clear temp array
        nCurrentSprite = 1
        m_oTempSprites.m_oSpritesColl.Clear()

        'add first new sprite
        aSprite = New CSprite(nCurrentSprite, "", True, False)
        m_oTempSprites.m_oSpritesColl.Add(aSprite)
        Trace.WriteLine("Created Sprite")

        'import sprites
        For nSpriteLoop = 0 To nSprites - 1 'for each sprite
            ' StoreData's result is not used here, because a new sprite is appended after every
            ' full block instead.
            For nLoop = 0 To 62 'for 63 bytes of data
                m_oTempSprites.StoreData(nCurrentSprite, FrmMain.m_oMemory.m_byRAM(nStartAddress + nLoop))
            Next
            'setup for the next sprite
            nStartAddress = nStartAddress + 63
            nCurrentSprite += 1
            aSprite = New CSprite(nCurrentSprite, "", True, False)
            m_oTempSprites.m_oSpritesColl.Add(aSprite)
            Trace.WriteLine("Created Sprite")
        Next
        m_oTempSprites.DeleteSprite(m_oTempSprites.GetNumSprites)   'last one isn't used
        Return True
    End Function

    ''' <summary>
    ''' Fills m_oTempSprites from BASIC DATA lines. It returns False after a message when the start
    ''' line or a DATA line is invalid, or no DATA exists. nLineNumber = -1 starts at the first DATA
    ''' line, and nSprites = -1 reads until the DATA runs out. When StoreData returns False, a new
    ''' empty sprite is appended to take the following bytes. nSpriteLoop counts bytes, so the whole
    ''' sprites read are Int(nSpriteLoop / 63).
    ''' </summary>
    Private Function GetSpriteDataFromListing(ByVal nSprites As Integer, ByVal nLineNumber As Integer, ByVal nStartSprite As Integer) As Boolean
        'store sprite information (returns true if was valid data found and stored)
        'if nSprites = -1 get as many as you can
        'if nSpriteLine = -1 then get first sprite line found
        Dim nLine As Integer
        Dim nSpriteCount As Integer
        Dim nSpriteLoop, nHexPos As Integer
        Dim aSprite As CSprite
        Dim SpriteData As CSpriteData
        Dim nStartLine As Integer
        Dim szLines() As String
        Dim bStartFound As Boolean
        Dim szResult As String
        Dim nLineOffset As Integer  'offset within a particular line
        Dim nCurrentSprite As Integer

        szLines = m_txtProgram.Lines 'get lines to work with and do stuff

        'locate line with first sprite data on it?
        bStartFound = False
        nCurrentSprite = 1
        If nLineNumber = -1 Then
            nStartLine = FindFirstData()
        Else
            For nLine = 0 To CType(szLines.GetUpperBound(0), Integer)
                ' This is a prefix match on the line text, so 10 also matches a line starting 100.
                ' The first matching line decides. DATA must then begin within its first 6
                ' characters, as in FindFirstData, so "1000 data" passes.
                If InStr(szLines(nLine), CStr(nLineNumber), CompareMethod.Text) = 1 Then    'found first match
                    If InStr(szLines(nLine), "data", CompareMethod.Text) > 0 And InStr(szLines(nLine), "data", CompareMethod.Text) < 7 Then
                        bStartFound = True : nStartLine = nLine : Exit For
                    Else
                        MessageBox.Show("Not a valid start line, or invalid data.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
            Next
            'i'm not sure why the bStartFound variable was needed
            If Not bStartFound Then MessageBox.Show("Not a valid start line, or invalid data.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Error) : Return False
        End If

        'there is data and we're ok...
        If nStartLine = -1 Then MessageBox.Show("No DATA statements found.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Error) : Return False

        ' With nSprites = -1 the limit becomes 10000 sprites, which the byte count would have to
        ' reach before the scan stops early.
        If nSprites = -1 Then nSpriteCount = 10000 Else nSpriteCount = nSprites    'set up how many sprites we're letting in
        nSpriteLoop = 0 'total number of sprites extracted so far

        'clear temp array
        m_oTempSprites.m_oSpritesColl.Clear()

        'add first new sprite
        aSprite = New CSprite(nCurrentSprite, "", True, False)
        m_oTempSprites.m_oSpritesColl.Add(aSprite)
        Trace.WriteLine("Created Sprite")

        While nStartLine <> -1 'watch for end of data condition
            SpriteData = GetSpriteData(nStartLine) 'at make new array object with sprite data
            If SpriteData.bValid Then
                For nLineOffset = 0 To SpriteData.nCount - 1
                    If Not m_oTempSprites.StoreData(nCurrentSprite, SpriteData.byData(nLineOffset)) Then 'bool returns whether created a new sprite or not
                        'new sprite, reinitialise spritedata
                        nCurrentSprite += 1
                        aSprite = New CSprite(nCurrentSprite, "", True, False)
                        m_oTempSprites.m_oSpritesColl.Add(aSprite)
                        Trace.WriteLine("Created Sprite")
                    End If
                    nSpriteLoop += 1
                    ' Stops once the requested number of whole sprites has been read, even partway
                    ' through a line. With nSprites = 2 the scan exits after the 126th byte, since
                    ' Int(126 / 63) = 2.
                    If Int(nSpriteLoop / 63) = nSpriteCount Then Exit While 'abort when we find as many sprites as we were asked to get
                Next
            Else
                'invalid data - flagged as error 
                szResult = ""
                Dim szTempline As String = szLines(nStartLine)
                nHexPos = 0
                While IsNumeric(szTempline(nHexPos))
                    szResult = szResult & szTempline(nHexPos) : nHexPos += 1
                End While
                szResult = "Not valid data on line " & szResult
                MessageBox.Show(szResult, My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' Continues from the next line; -1 from FindNextData ends the loop.
            nStartLine = FindNextData(nStartLine + 1)
        End While


        'check we got as many as expectde
        If nSpriteCount <> -1 Then
            'we asked for a spefific number of sprites
            If Int(nSpriteLoop / 63) < nSprites Then
                'we didn't get enough sprites to satisfy the request
                If MessageBox.Show("There wasn't enough DATA to get the requested number of sprites." & vbCrLf & "Click 'OK' to use what was extracted or 'Cancel' to quit.", My.Settings.cfgAppName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
                    'delete the extra sprites before exit
                    m_oTempSprites.DeleteSprite(m_oTempSprites.GetNumSprites)   'last one isn't used
                    ' OK keeps the partial result. For example, 2 requested but only 100 bytes
                    ' read gives Int(100 / 63) = 1 whole sprite. With nSprites = -1 the comparison
                    ' with nSprites cannot be true, so no prompt appears.
                    Return True
                Else
                    Return False
                End If
            End If
        End If
        ' Removes the last sprite in the scratch set, whatever it holds, before the caller copies
        ' the rest.
        m_oTempSprites.DeleteSprite(m_oTempSprites.GetNumSprites)   'last one isn't used
        Return True
    End Function

    ''' <summary>
    ''' Assembler counterpart of GetSpriteDataFromListing, reading byte lines through
    ''' GetSpriteAssyData and FindNextAssyData with the same byte counting, limit and
    ''' trailing-sprite removal. A start label must be at the very start of a line, and that line's
    ''' 'byte' must begin within its first five characters. szLabel = 'NO_START_LABEL' means start
    ''' at the first byte line.
    ''' </summary>
    Private Function GetSpriteDataFromAssyListing(ByVal nSprites As Integer, ByVal szLabel As String, ByVal nStartSprite As Integer) As Boolean
        'store sprite information (returns true if was valid data found and stored)
        'if nSprites = -1 get as many as you can
        'if nSpriteLine = -1 then get first sprite line found
        Dim nLine As Integer
        Dim nSpriteCount As Integer
        Dim nSpriteLoop, nHexPos As Integer
        Dim aSprite As CSprite
        Dim SpriteData As CSpriteData
        Dim nStartLine As Integer
        Dim szLines() As String
        Dim bStartFound As Boolean
        Dim szResult As String
        Dim nLineOffset As Integer  'offset within a particular line
        Dim nCurrentSprite As Integer

        szLines = m_txtProgram.Lines 'get lines to work with and do stuff

        'locate line with first sprite data on it?
        bStartFound = False
        nCurrentSprite = 1
        If szLabel = "NO_START_LABEL" Then
            nStartLine = FindFirstAssyData()
        Else
            For nLine = 0 To CType(szLines.GetUpperBound(0), Integer)
                ' The label match is by prefix and case-insensitive, so 'spr' also matches a line
                ' starting 'sprite'.
                If InStr(szLines(nLine), szLabel, CompareMethod.Text) = 1 Then    'found first match
                    If InStr(szLines(nLine), "byte", CompareMethod.Text) > 0 And InStr(szLines(nLine), "byte", CompareMethod.Text) < 6 Then
                        bStartFound = True : nStartLine = nLine : Exit For
                    Else
                        MessageBox.Show("Not a valid start label, or invalid data.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
            Next
            'i'm not sure why the bStartFound variable was needed
            If Not bStartFound Then MessageBox.Show("Not a valid start label, or invalid data.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Error) : Return False
        End If

        'there is data and we're ok...
        If nStartLine = -1 Then MessageBox.Show("No byte statements found.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Error) : Return False

        If nSprites = -1 Then nSpriteCount = 10000 Else nSpriteCount = nSprites    'set up how many sprites we're letting in
        nSpriteLoop = 0 'total number of sprites extracted so far

        'clear temp array
        m_oTempSprites.m_oSpritesColl.Clear()

        'add first new sprite
        aSprite = New CSprite(nCurrentSprite, "", True, False)
        m_oTempSprites.m_oSpritesColl.Add(aSprite)
        Trace.WriteLine("Created Sprite")

        While nStartLine <> -1 'watch for end of data condition
            SpriteData = GetSpriteAssyData(nStartLine) 'at make new array object with sprite data
            If SpriteData.bValid Then
                For nLineOffset = 0 To SpriteData.nCount - 1
                    If Not m_oTempSprites.StoreData(nCurrentSprite, SpriteData.byData(nLineOffset)) Then 'bool returns whether created a new sprite or not
                        'new sprite, reinitialise spritedata
                        nCurrentSprite += 1
                        aSprite = New CSprite(nCurrentSprite, "", True, False)
                        m_oTempSprites.m_oSpritesColl.Add(aSprite)
                        Trace.WriteLine("Created Sprite")

                    End If
                    nSpriteLoop += 1
                    If Int(nSpriteLoop / 63) = nSpriteCount Then Exit While 'abort when we find as many sprites as we were asked to get
                Next
            Else
                'invalid data - flagged as error 
                szResult = ""
                Dim szTempline As String = szLines(nStartLine)
                nHexPos = 0
                While IsNumeric(szTempline(nHexPos))
                    szResult = szResult & szTempline(nHexPos) : nHexPos += 1
                End While
                szResult = "Not valid data on line " & szResult
                MessageBox.Show(szResult, My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            nStartLine = FindNextAssyData(nStartLine + 1)
        End While

        'check we got as many as expectde
        If nSpriteCount <> -1 Then
            'we asked for a spefific number of sprites
            If Int(nSpriteLoop / 63) < nSprites Then
                'we didn't get enough sprites to satisfy the request
                If MessageBox.Show("There wasn't enough DATA to get the requested number of sprites." & vbCrLf & "Click 'OK' to use what was extracted or 'Cancel' to quit.", My.Settings.cfgAppName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
                    'delete the extra sprites before exit
                    m_oTempSprites.DeleteSprite(m_oTempSprites.GetNumSprites)   'last one isn't used
                    Return True
                Else
                    Return False
                End If
            End If
        End If
        m_oTempSprites.DeleteSprite(m_oTempSprites.GetNumSprites)   'last one isn't used
        Return True

    End Function

    ''' <summary>
    ''' Opens the named help file at its keyword index entry for Sprites; the second assignment sets
    ''' the navigator that is used.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim nNav As HelpNavigator
        nNav = HelpNavigator.TableOfContents
        nNav = HelpNavigator.KeywordIndex
        Help.ShowHelp(Me, "C64PrgGen.chm", nNav, "Sprites")
    End Sub

    ''' <summary>
    ''' The zoom buttons set the preview pixel size. Refreshing pbSprite is enough because the
    ''' preview is drawn in pbSprite_Paint.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        m_nZoomLevel = 4
        pbSprite.Refresh()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        m_nZoomLevel = 2
        pbSprite.Refresh()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        m_nZoomLevel = 1
        pbSprite.Refresh()
    End Sub

    ''' <summary>
    ''' On a False result from LoadSprites the dialog is left as it was. On success the preview zoom
    ''' returns to 1 without changing the radio buttons, and the view moves to sprite 1 with the
    ''' multicolour controls disabled.
    ''' </summary>
    Private Sub FromFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromFileToolStripMenuItem.Click
        If FrmMain.m_oSprites.LoadSprites Then  'read data from disk file/directory
            m_nZoomLevel = 1

            If FrmMain.m_oSprites.GetNumSprites = 1 Then
                btnPrev.Enabled = False
                btnNext.Enabled = False
            Else
                btnPrev.Enabled = True
                btnNext.Enabled = True
            End If
            ' UpdateControls sets Prev and Next again from the count, enabling them only when
            ' there is more than one sprite.
            UpdateControls()
            m_nCurrentSprite = 1
            optMC1.Enabled = False
            PictureBox3.Enabled = False
            optMC2.Enabled = False
            PictureBox4.Enabled = False
            pbSprite.Refresh()
        End If  'if return true
    End Sub

    ''' <summary>
    ''' Imports into the shared set. ProgramMode 1 reads BASIC DATA through dlgGetSpriteData, and
    ''' mode 2 reads assembler byte lines through dlgGetSpriteDataFromAssy. Both fill
    ''' m_oTempSprites, add sprites so the target range exists, copy the rows, and reset the view to
    ''' sprite 1 in standard mode. The start sprite defaults to the current one.
    ''' </summary>
    Private Sub FromListingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromListingToolStripMenuItem.Click
        'load data from BASIC listing
        Dim nLines, nStartLine, nStartSprite As Integer
        Dim nSprites, nSrcCount, nTmpCount, nLoop, nHPos As Integer
        Dim szLabel As String
        Select Case FrmMain.ProgramMode
            Case 1
                'load sprites from BASIC to memory
                If dlgGetSpriteData.ShowDialog = DialogResult.OK Then
                    If dlgGetSpriteData.UseStartLine Then nStartLine = dlgGetSpriteData.StartLine Else nStartLine = -1
                    'nStartSprite needs to be defined before GetSpriteDataFromListing is called so that the Paste code knows where the data is supposed to go
                    If dlgGetSpriteData.UseStartSprite Then nStartSprite = dlgGetSpriteData.StartSprite Else nStartSprite = m_nCurrentSprite
                    If dlgGetSpriteData.UseGetThisManySprites Then nLines = dlgGetSpriteData.GetThisManySprites Else nLines = -1
                    If GetSpriteDataFromListing(nLines, nStartLine, nStartSprite) Then
                        nTmpCount = FrmMain.m_oSprites.GetNumSprites
                        nSrcCount = m_oTempSprites.GetNumSprites
                        ' Counts the sprites to add so that sprite nStartSprite + nSrcCount - 1
                        ' exists. With 3 sprites present and 4 imported at sprite 2, 2 + 4 - 3 - 1
                        ' = 2 are added, making 5, and sprites 2 to 5 are overwritten. A result of
                        ' zero or less adds none.
                        If nTmpCount = 0 Then nSprites = nStartSprite + nSrcCount - nTmpCount - 1 Else nSprites = nStartSprite + nSrcCount - nTmpCount - 1
                        For nLoop = 0 To nSprites - 1
                            FrmMain.m_oSprites.AddSprite(nLoop + nTmpCount)
                        Next
                        'get the total no of sprites we actually now have as a result, not as we're guessing
                        nSrcCount = m_oTempSprites.GetNumSprites
                        ' Scratch sprite k + 1 is copied to shared sprite k + nStartSprite for row
                        ' indexes 0 to 21 through GetData and SetData.
                        For nLoop = 0 To nSrcCount - 1 'for every sprite
                            For nHPos = 0 To 21 'for each row in the sprite
                                FrmMain.m_oSprites.SetData(nLoop + nStartSprite, nHPos, m_oTempSprites.GetData(nLoop + 1, nHPos))
                            Next
                        Next

                        'work out which controls we need
                        If FrmMain.m_oSprites.GetNumSprites = 0 Then
                            btnPrev.Enabled = False
                            btnNext.Enabled = False
                        Else
                            btnPrev.Enabled = True
                            btnNext.Enabled = True
                        End If
                        ' UpdateControls re-derives all button states, overriding the Prev/Next
                        ' choice above when there is exactly one sprite.
                        UpdateControls()

                        m_nCurrentSprite = 1
                        optMC1.Enabled = False
                        PictureBox3.Enabled = False
                        optMC2.Enabled = False
                        PictureBox4.Enabled = False
                        chkMulti.Checked = False   'standard sprite
                        m_bDrawsprite = True
                        pbSprite.Refresh()
                    End If
                End If
            Case 2
                'load sprite data from assembler code to memory
                If dlgGetSpriteDataFromAssy.ShowDialog = DialogResult.OK Then
                    If dlgGetSpriteDataFromAssy.UseStartLabel Then szLabel = dlgGetSpriteDataFromAssy.StartLabel Else szLabel = "NO_START_LABEL"
                    'nStartSprite needs to be defined before GetSpriteDataFromListing is called so that the Paste code knows where the data is supposed to go
                    If dlgGetSpriteDataFromAssy.UseStartSprite Then nStartSprite = dlgGetSpriteDataFromAssy.StartSprite Else nStartSprite = m_nCurrentSprite
                    If dlgGetSpriteDataFromAssy.UseGetThisManySprites Then nLines = dlgGetSpriteDataFromAssy.GetThisManySprites Else nLines = -1
                    If GetSpriteDataFromAssyListing(nLines, szLabel, nStartSprite) Then
                        nTmpCount = FrmMain.m_oSprites.GetNumSprites
                        nSrcCount = m_oTempSprites.GetNumSprites
                        ' Uses the same sizing as the BASIC branch.
                        If nTmpCount = 0 Then nSprites = nStartSprite + nSrcCount - nTmpCount - 1 Else nSprites = nStartSprite + nSrcCount - nTmpCount - 1
                        For nLoop = 0 To nSprites - 1
                            FrmMain.m_oSprites.AddSprite(nLoop + nTmpCount)
                        Next
                        'get the total no of sprites we actually now have as a result, not as we're guessing
                        nSrcCount = m_oTempSprites.GetNumSprites
                        ' Copies rows the same way as the BASIC branch, scratch sprite k + 1 into
                        ' shared sprite k + nStartSprite.
                        For nLoop = 0 To nSrcCount - 1 'for every sprite
                            For nHPos = 0 To 21 'for each row in the sprite
                                FrmMain.m_oSprites.SetData(nLoop + nStartSprite, nHPos, m_oTempSprites.GetData(nLoop + 1, nHPos))
                            Next
                        Next

                        'work out which controls we need
                        If FrmMain.m_oSprites.GetNumSprites = 0 Then
                            btnPrev.Enabled = False
                            btnNext.Enabled = False
                        Else
                            btnPrev.Enabled = True
                            btnNext.Enabled = True
                        End If
                        UpdateControls()

                        m_nCurrentSprite = 1
                        optMC1.Enabled = False
                        PictureBox3.Enabled = False
                        optMC2.Enabled = False
                        PictureBox4.Enabled = False
                        chkMulti.Checked = False   'standard sprite
                        m_bDrawsprite = True
                        pbSprite.Refresh()
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Saving is done entirely by SaveSprites on the shared set.
    ''' </summary>
    Private Sub ToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToFileToolStripMenuItem.Click
        FrmMain.m_oSprites.SaveSprites()
    End Sub

    ''' <summary>
    ''' Builds listing text in txtBuffer for every sprite flagged for inclusion, or for all when
    ''' cfgGenIncludeAll is set, and copies it to the clipboard. Each sprite gets a header line with
    ''' its description: a numbered REM in BASIC mode, otherwise a ';' comment. The text from
    ''' GetSpriteDataString follows, and nLine moves past the line numbers that text uses.
    ''' </summary>
    Private Sub ToListingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToListingToolStripMenuItem.Click
        'copy current sprite set to buffer for pasting into IDE
        Dim nLine As Integer
        Dim nLoop As Integer
        Dim nIncrement As Integer
        Dim nVPL As Integer
        Dim szONChar, szOffChar As String
        Dim szProgLine As String
        Dim bIncludeAll As Boolean

        If dlgSpriteDataGen.ShowDialog = DialogResult.OK Then
            nLine = My.Settings.cfgLineNumber : nIncrement = My.Settings.cfgLineInc : nVPL = My.Settings.cfgDATAValsPerLine
            szONChar = My.Settings.cfgDATAONChar : szOffChar = My.Settings.cfgDATAOFFChar : bIncludeAll = My.Settings.cfgGenIncludeAll
            txtBuffer.Text = "" 'clear buffer
            With FrmMain.m_oSprites
                For nLoop = 1 To .GetNumSprites()
                    If .GetIncluded(nLoop) Or bIncludeAll Then
                        'add linenumber
                        If FrmMain.ProgramMode = 1 Then
                            szProgLine = CStr(nLine) & " REM " & .GetSpriteDescription(nLoop) & vbCrLf
                        Else
                            szProgLine = "; " & .GetSpriteDescription(nLoop) & vbCrLf
                        End If
                        txtBuffer.Text &= szProgLine
                        nLine += nIncrement
                        ' Numeric DATA output reserves Int(63 / nVPL) + 1 line numbers. With 8
                        ' values per line and increment 10, Int(7.875) + 1 = 8 lines, so nLine
                        ' moves on by 80. The on/off character form reserves one line per sprite
                        ' row, 21 * increment.
                        If My.Settings.cfbGenData Then
                            szProgLine = FrmMain.m_oSprites.GetSpriteDataString(nLoop, nLine, nIncrement, nVPL)
                            nLine += ((Int(63 / nVPL) + 1) * nIncrement)
                        Else
                            szProgLine = FrmMain.m_oSprites.GetSpriteDataString(nLoop, nLine, nIncrement, szONChar, szOffChar)
                            nLine += (21 * nIncrement)
                        End If
                        m_bGenData = True
                        txtBuffer.Text &= szProgLine & vbCrLf
                    End If
                Next
            End With
            ' Selecting the buffer and then copying puts the whole text on the clipboard, which
            ' was cleared first.
            txtBuffer.SelectAll()
            Clipboard.Clear() : txtBuffer.Copy()
        End If
    End Sub

    ''' <summary>
    ''' Imports from RAM using the address, count and start sprite from dlgGetCharDataFromMemory. It
    ''' then sizes, copies and resets the view as the listing import does; 2 sprites into an empty
    ''' set at sprite 1 adds 1 + 2 - 0 - 1 = 2 sprites.
    ''' </summary>
    Private Sub FromMemoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromMemoryToolStripMenuItem.Click
        'import data from memory
        Dim dlgCharData As dlgGetCharDataFromMemory
        Dim nLoop, nTmpCount, nSrcCount, nSprites, nHPos As Integer
        Dim nData As Long

        dlgCharData = New dlgGetCharDataFromMemory
        If dlgCharData.ShowDialog = DialogResult.OK Then
            'data request box left OK
            GetSpriteDataFromMemory(dlgCharData.m_nSprites, dlgCharData.m_nStartAddr, dlgCharData.m_nStartSprite)
            'create new empty sprites to move data into
            nTmpCount = FrmMain.m_oSprites.GetNumSprites
            nSrcCount = m_oTempSprites.GetNumSprites
            If nTmpCount = 0 Then nSprites = dlgCharData.m_nStartSprite + nSrcCount - nTmpCount - 1 Else nSprites = dlgCharData.m_nStartSprite + nSrcCount - nTmpCount - 1
            For nLoop = 0 To nSprites - 1
                FrmMain.m_oSprites.AddSprite(nLoop + nTmpCount)
            Next

            'get the total no of sprites we actually now have as a result, not as we're guessing
            nSrcCount = m_oTempSprites.GetNumSprites
            For nLoop = 0 To nSrcCount - 1 'for every sprite
                For nHPos = 0 To 21 'for each row in the sprite
                    nData = m_oTempSprites.GetData(nLoop + 1, nHPos)
                    FrmMain.m_oSprites.SetData(nLoop + dlgCharData.m_nStartSprite, nHPos, nData)
                Next
            Next

            'work out which controls we need
            If FrmMain.m_oSprites.GetNumSprites = 0 Then
                btnPrev.Enabled = False
                btnNext.Enabled = False
            Else
                btnPrev.Enabled = True
                btnNext.Enabled = True
            End If
            UpdateControls()

            m_nCurrentSprite = 1
            optMC1.Enabled = False
            PictureBox3.Enabled = False
            optMC2.Enabled = False
            PictureBox4.Enabled = False
            chkMulti.Checked = False   'standard sprite
            m_bDrawsprite = True
            pbSprite.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Writes each included sprite, or all when cfgGenIncludeAll is set, to
    ''' FrmMain.m_oMemory.m_byRAM from the entered address. Each row is three bytes from
    ''' GetDataRowAsBytes, stored as byLowByte, byHighByte, byLowByte2. Sprites are packed back to
    ''' back at 63 bytes each, so two sprites from 1000 fill 1000 to 1125, and excluded sprites
    ''' leave no gap.
    ''' </summary>
    Private Sub ToMemoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToMemoryToolStripMenuItem.Click
        'get sprite data into current memory
        Dim dlgGetLoadAddr As dlgGetLoadAddress
        Dim bIncludeAll As Boolean
        Dim byLowByte, byHighByte, byLowByte2 As Byte
        Dim nAddr As Integer
        Dim nSprite, nHPos As Integer

        dlgGetLoadAddr = New dlgGetLoadAddress
        dlgGetLoadAddr.Text = "Start Address" : dlgGetLoadAddr.Label1.Text = "Enter Start Address"
        If dlgGetLoadAddr.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            bIncludeAll = My.Settings.cfgGenIncludeAll
            nAddr = dlgGetLoadAddr.m_nLoadAddress

            With FrmMain.m_oSprites
                For nSprite = 1 To .GetNumSprites()
                    If .GetIncluded(nSprite) Or bIncludeAll Then
                        For nHPos = 0 To 20 'for all the rows
                            FrmMain.m_oSprites.GetDataRowAsBytes(nSprite, nHPos, byLowByte, byHighByte, byLowByte2)
                            FrmMain.m_oMemory.m_byRAM(nAddr) = byLowByte : nAddr += 1
                            FrmMain.m_oMemory.m_byRAM(nAddr) = byHighByte : nAddr += 1
                            FrmMain.m_oMemory.m_byRAM(nAddr) = byLowByte2 : nAddr += 1
                        Next
                    End If
                Next
            End With

            ' Calls the main form's display handler so it shows the changed memory.
            FrmMain.DisplayToolStripMenuItem_Click(sender, e)  'refresh main screen
        End If
        pbPreview.Refresh()
    End Sub

    ''' <summary>
    ''' The menu entry reuses the button handler, so both add a sprite the same way.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        btnNew_Click(sender, e)
    End Sub

    ''' <summary>
    ''' After a confirmed delete of every sprite, UpdateControls switches drawing off, so the
    ''' repaint draws no grid and blanks the text fields. The counter is also cleared here directly.
    ''' </summary>
    Private Sub ClearAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllToolStripMenuItem.Click
        If MessageBox.Show("Delete all sprites?", My.Settings.cfgAppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            FrmMain.m_oSprites.DeleteAllSprites()
            UpdateControls()
            optMC1.Enabled = False : PictureBox3.Enabled = False
            optMC2.Enabled = False : PictureBox4.Enabled = False
            txtSpriteNo.Text = ""
            pbSprite.Refresh()
        End If
    End Sub

End Class
