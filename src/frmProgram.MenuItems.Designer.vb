Partial Class frmProgram
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator49 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator51 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemSpriteEd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemCharEd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemScreenCodeBuilder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemCodeSnippet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemScreenCalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemUserTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SampleProgramsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BallonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BouncingBallToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColourBarsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DancingMouseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DollToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GorfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuessingGameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JottoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoreBalloonsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MultiProgCharsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MusicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MusicScaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PianoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgCharsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SequenceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShootToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TempConversionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TuneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReformatCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
End Class
