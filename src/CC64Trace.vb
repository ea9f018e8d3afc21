Option Compare Text

Imports System.IO

''' <summary>
''' Writes the program's messages to the main window's Output panel, one a line, and appends
''' each to log.txt.
''' </summary>
Public Class CC64Trace

    Private Const LOG_FILE As String = "log.txt"

    Public Sub Trace(ByVal szMsg As String)
        FrmMain.txtTrace.AppendText(szMsg & vbCrLf)
        FrmMain.txtTrace.SelectionStart = FrmMain.txtTrace.TextLength
        FrmMain.txtTrace.ScrollToCaret()
        File.AppendAllText(LOG_FILE, szMsg & vbCrLf)
    End Sub

    Public Sub TraceError(ByVal szMsg As String)
        Trace("Error: " & szMsg)
    End Sub

    Public Sub TraceWarning(ByVal szMsg As String)
        Trace("Warning: " & szMsg)
    End Sub

    ''' <summary>Empties the Output panel; log.txt keeps what was written.</summary>
    Public Sub Clear()
        FrmMain.txtTrace.Clear()
    End Sub

End Class
