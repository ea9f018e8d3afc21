''' <summary>
''' dlgPrintMemory for the disassembly window, whose lines may start at any address.
''' </summary>
Public Class dlgPrintDisass
    Inherits dlgPrintMemory

    Public Sub New()
        MyBase.New()
        m_nStep = 1
        Me.Text = "Print Disassembly"
    End Sub

End Class
