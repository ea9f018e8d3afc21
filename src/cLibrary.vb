Option Compare Text

Imports System.IO

''' <summary>
''' A generated library as a BASIC program uses it: the definition cAssembler.AssembleLibrary
''' writes to cfgLibPath\name.def beside name.bin. The definition is written in the library
''' source's own syntax: "CreateLibrary name", "*=$start", "varblock = $address", then one
''' "procedure = $address" line for each label of the library's code.
''' A call is a BASIC line naming a procedure with its numeric parameters (bytes 0-255), e.g.
''' "20 plot 10,20"; the parameters are POKEd into the var block, one byte each, then SYS.
''' </summary>
Public Class cLibrary

    Public Name As String = ""
    Public StartAddress As Integer
    Public VarBlockAddress As Integer
    ''' <summary>Procedure name to entry address, in the order of the definition.</summary>
    Public m_oProcedures As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>Reads cfgLibPath\szFile.def; False if the library has not been generated.</summary>
    Public Function Load(ByVal szFile As String) As Boolean
        Dim szPath As String = My.Settings.cfgLibPath & "\" & szFile & ".def"
        If File.Exists(szPath) = False Then Return False

        For Each szDefLine As String In File.ReadAllLines(szPath)
            Dim szWords() As String = szDefLine.Split(New Char() {" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
            If szWords.Length = 2 Then
                If szWords(0) = "CreateLibrary" Then
                    Name = szWords(1)
                ElseIf szWords(0) = "*" Then
                    StartAddress = GetValue(szWords(1))
                ElseIf szWords(0) = "varblock" Then
                    VarBlockAddress = GetValue(szWords(1))
                Else
                    m_oProcedures(szWords(0)) = GetValue(szWords(1))
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>A number typed as decimal or $hex, e.g. "49152" or "$C000".</summary>
    Public Shared Function GetValue(ByVal szValue As String) As Integer
        szValue = Trim(szValue)
        If szValue.StartsWith("$") Then Return Convert.ToInt32(szValue.Substring(1), 16)
        Return Convert.ToInt32(szValue, 10)
    End Function

    ''' <summary>
    ''' The call on a BASIC line ("plot 10,20" for "20 plot 10,20"), or "" when the line names no
    ''' procedure of this library.
    ''' </summary>
    Public Function ScanLineForProcedures(ByVal szLine As String) As String
        Dim szWords() As String = Trim(szLine).Split(New Char() {" "c}, 2)
        If szWords.Length < 2 Then Return ""
        Dim szCall As String = Trim(szWords(1))
        If m_oProcedures.ContainsKey(szCall.Split(" "c)(0)) Then Return szCall
        Return ""
    End Function

    ''' <summary>
    ''' The BASIC line for a call: "20 POKE 49408,10 : POKE 49409,20 : SYS 49157" (with
    ''' cfgUseVarBlockVar "VB" and "VB+1" in place of the addresses). A parameter that is not a
    ''' whole number 0-255 sets bError.
    ''' </summary>
    Public Function GetSysCommand(ByVal nLineNum As Integer, ByVal szParameters As String, ByVal szLine As String, ByRef bError As Boolean) As String
        Dim szCall() As String = szParameters.Split(New Char() {" "c}, 2)
        Dim szCommand As String = nLineNum & " "

        If szCall.Length = 2 Then
            Dim nParam As Integer = 0
            For Each szParam As String In szCall(1).Split(","c)
                Dim nValue As Integer
                If Integer.TryParse(Trim(szParam), nValue) = False OrElse nValue < 0 OrElse nValue > 255 Then
                    bError = True
                    Return szLine
                End If
                If My.Settings.cfgUseVarBlockVar Then
                    szCommand &= "POKE " & My.Settings.cfgVarBlockVar & If(nParam > 0, "+" & nParam, "") & "," & nValue & " : "
                Else
                    szCommand &= "POKE " & (VarBlockAddress + nParam) & "," & nValue & " : "
                End If
                nParam += 1
            Next
        End If

        Return szCommand & "SYS " & m_oProcedures(szCall(0))
    End Function

End Class
