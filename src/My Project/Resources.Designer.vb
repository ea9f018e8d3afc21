Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>The program's resources: window icons and the PETSCII glyphs of the Screen Code Builder.</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("C64PrgGen.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property OpenBas() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("OpenBas"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property OpenASM() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("OpenASM"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property OpenLib() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("OpenLib"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property cbmpet40() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet40"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet41u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet41u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet42u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet42u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet43u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet43u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet44u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet44u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet45u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet45u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet46u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet46u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet47u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet47u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet48u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet48u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet49u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet49u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet4au() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet4au"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet4bu() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet4bu"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet4cu() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet4cu"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet4du() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet4du"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet4eu() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet4eu"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet4fu() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet4fu"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet50u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet50u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet51u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet51u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet52u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet52u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet53u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet53u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet54u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet54u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet55u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet55u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet56u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet56u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet57u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet57u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet58u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet58u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet59u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet59u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet5au() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet5au"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet5b() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet5b"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet5c() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet5c"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet5d() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet5d"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet5e() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet5e"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet5f() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet5f"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet20() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet20"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet21() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet21"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet22() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet22"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet23() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet23"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet25() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet25"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet26() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet26"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet27() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet27"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet28() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet28"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet29() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet29"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet2a() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet2a"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet2b() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet2b"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet2c() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet2c"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet2d() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet2d"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet2e() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet2e"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet2f() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet2f"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet30() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet30"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet31() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet31"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet33() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet33"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet34() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet34"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet35() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet35"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet36() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet36"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet37() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet37"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet38() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet38"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet39() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet39"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet3a() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet3a"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet3b() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet3b"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet3c() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet3c"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet3d() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet3d"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet3e() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet3e"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpet3f() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpet3f"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetc0() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetc0"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetc1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetc1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetc2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetc2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetc3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetc3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetc4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetc4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetc5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetc5"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetc6() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetc6"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetc7() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetc7"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetc8() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetc8"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetc9() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetc9"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetca() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetca"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetcb() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetcb"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetcc() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetcc"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetcd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetcd"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetce() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetce"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetcf() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetcf"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetd0() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetd0"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetd1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetd1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetd2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetd2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetd3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetd3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetd4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetd4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetd5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetd5"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetd6() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetd6"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetd7() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetd7"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetd8() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetd8"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetd9() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetd9"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetda() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetda"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetdb() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetdb"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetdc() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetdc"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetdd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetdd"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetdeu() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetdeu"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetdfu() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetdfu"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpeta0() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpeta0"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpeta1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpeta1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpeta2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpeta2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpeta3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpeta3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpeta4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpeta4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpeta5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpeta5"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpeta6() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpeta6"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpeta7() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpeta7"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpeta8() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpeta8"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpeta9u() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpeta9u"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetaa() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetaa"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetab() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetab"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetac() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetac"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetad() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetad"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetae() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetae"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetaf() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetaf"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetb0() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetb0"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetb1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetb1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetb2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetb2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetb3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetb3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetb4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetb4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetb5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetb5"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetb6() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetb6"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetb7() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetb7"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetb8() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetb8"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetb9() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetb9"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetbau() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetbau"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetbb() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetbb"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetbc() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetbc"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetbd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetbd"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetbe() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetbe"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbmpetbf() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbmpetbf"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
