' Converts Commodore 64 BASIC programs between listing text and tokenised binary. ImportPrg and
' ImportPrgBackup decode a .prg, a .t64 or a program taken from a .d64 image into listing text.
' TokeniseLine turns one listing line per call into bytes appended to the m_byMemory image through
' Push. Index 0 of m_byMemory stands for C64 address 2049 and m_lMemPointer counts the bytes
' written, so each call appends after the line before it, and SaveBinary or SaveBinaryToMemory
' copy the finished image out. TokeniseLine reports rejected lines through FrmMain.oTrace and
' FrmMain.m_bPrgError. Option Compare Text makes the plain = and <> string comparisons in this
' file ignore case.
Option Compare Text

Imports System.IO

Public Class CC64Prg

    ''' <summary>
    ''' Tokenised program image of 65536 bytes, where address A is stored at index A - 2049.
    ''' LoadLibrary also writes library code into it, using the same offset.
    ''' </summary>
    Private m_byMemory(65535) As Byte
    ''' <summary>
    ''' Next free index in m_byMemory, and so the program length in bytes. Push advances it and
    ''' EndAddress adds it to 2049.
    ''' </summary>
    Private m_lMemPointer As Long
    Private m_bQuoteMode As Boolean


    ''' <summary>
    ''' Placeholders that DelimitLine swaps in for the quoted strings of one line, numbered in the
    ''' order the strings are found. The constructor fills only indexes 0 to 9.
    ''' </summary>
    Private m_sPrintHashes(10) As String
    ''' <summary>
    ''' Set by the import methods: 1 for .prg, 2 for .t64, 3 for a program taken from a .d64 image.
    ''' Chooses the header put in front of the listing.
    ''' </summary>
    Private m_nProgType As Integer
    ''' <summary>
    ''' Library created by LoadLibrary. TokeniseLine consults it only after m_bUsingLibrary is set.
    ''' </summary>
    Private m_oLibrary As cLibrary

    ''' <summary>
    ''' Screen codes that GetScreenCodes parsed from the latest quoted token, in the order their
    ''' braces appear, each with its repeat count. TokeniseLine reads them back in that same order.
    ''' Holds entries 0 to 50.
    ''' </summary>
    Public m_stScreenCodes(50) As tPrgScreenCode
    ''' <summary>
    ''' Number of m_stScreenCodes entries that GetScreenCodes filled for the current token.
    ''' </summary>
    Public m_nScreenCodeIndex As Integer

    Public m_oBasic As CC64Basic

    ''' <summary>
    ''' Results of DecodeLeftMultiplier and DecodeRightMultiplier: the screen code name with its
    ''' count removed, and the count. GetScreenCodes reads them right after the call.
    ''' </summary>
    Private m_szScreenCode As String
    Private m_nMultiplier As Integer

    ''' <summary>
    ''' Set by LoadLibrary. It turns on library procedure scanning in TokeniseLine and the fixed
    ''' 30720-byte save in SaveBinary. Nothing in this class clears it once it is set.
    ''' </summary>
    Private m_bUsingLibrary As Boolean

    Public ReadOnly Property StartAddress As Integer
        Get
            ' 2049 is $0801, the same address SaveBinary writes as the load address bytes 1, 8.
            Return 2049
        End Get
    End Property

    Public ReadOnly Property EndAddress As Integer
        Get
            ' One past the last byte pushed. For example, 120 tokenised bytes give 2169.
            Return CInt(2049 + m_lMemPointer)
        End Get
    End Property

    Public Sub New()
        ' Each marker carries its own number, so each string masked in one line can be put back
        ' where it was.
        m_sPrintHashes(0) = "££0!0££"
        m_sPrintHashes(1) = "££1!1££"
        m_sPrintHashes(2) = "££2!2££"
        m_sPrintHashes(3) = "££3!3££"
        m_sPrintHashes(4) = "££4!4££"
        m_sPrintHashes(5) = "££5!5££"
        m_sPrintHashes(6) = "££6!6££"
        m_sPrintHashes(7) = "££7!7££"
        m_sPrintHashes(8) = "££8!8££"
        m_sPrintHashes(9) = "££9!9££"

        m_oBasic = New CC64Basic()

        ' The image starts empty, and Push writes from index 0.
        m_byMemory(0) = 0
        m_lMemPointer = 0
        m_bUsingLibrary = False

    End Sub

    ''' <summary>
    ''' FileName is ByRef. On success it holds the chosen path. Cancelling the dialog sets it to
    ''' ##NOFILE## and returns an empty string. The error paths set it to ##NOFILE## and also return
    ''' ##NOFILE##. A chosen file that no longer exists keeps its path and returns an empty string.
    ''' </summary>
    Public Function ImportPrg(ByRef FileName As String) As String
        Dim openFileDialog1 As OpenFileDialog = New OpenFileDialog()
        Dim szReturn As String
        Dim szDesc As String = ""
        Dim szProg As String = ""
        Dim szImportFile As String

        szImportFile = ""
        szReturn = ""

        Try

            openFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            openFileDialog1.Filter = "Program files (*.prg;*.t64)|*.prg;*.t64|" +
                "Disk Images (*.d64)|*.d64"

            ' m_oBasic.LoadScreenCodes runs on every import, before any byte is decoded, so that
            ' IsScreenCode and GetScreenCodeString below can be used.
            m_oBasic.LoadScreenCodes()

            ' The dialog is owned by frmTrace. Cancelling skips to the end with FileName set to
            ' ##NOFILE##.
            If openFileDialog1.ShowDialog(frmTrace) = System.Windows.Forms.DialogResult.OK Then
                FileName = (openFileDialog1.FileName)

                If My.Computer.FileSystem.FileExists(FileName) Then

                    Dim iPrg As FileStream = New FileStream(FileName, FileMode.Open, FileAccess.Read)
                    Dim nByte As Byte
                    Dim implicitBinReader As BinaryReader = New BinaryReader(iPrg)
                    Dim bgoing As Boolean = True
                    Dim nLoadAddr As Integer = 0

                    'check input file type

                    'Check for T64

                    Try

                        ' The file type comes from a case-insensitive search for the extension
                        ' anywhere in the path, not only at its end. Each check is a separate If,
                        ' so when several match, the last one decides m_nProgType.
                        If InStr(FileName, ".t64", CompareMethod.Text) Then
                            m_nProgType = 2
                            Dim objHeader As CT64Header = New CT64Header()
                            Dim objRecord As CT64Record = New CT64Record()

                            ' The T64 header and its used directory records are read through the
                            ' same reader before any BASIC line is decoded. szProg is overwritten
                            ' on each pass, so only the information of the last record reaches the
                            ' listing.
                            If objHeader.ReadHeader(implicitBinReader) Then
                                'Display header info
                                szDesc = objHeader.GetHeaderInfo(FileName)

                                Dim nRecordCount As Integer
                                For nRecordCount = 0 To objHeader.GetUsedEntries - 1
                                    objRecord.ReadRecord(implicitBinReader)
                                    szProg = objRecord.GetRecordInfo
                                Next
                            End If
                        End If

                        'Verify the start address of the prg
                        If InStr(FileName, ".prg", CompareMethod.Text) Then
                            m_nProgType = 1
                            ' Runs once. The first two bytes are the load address, low byte first,
                            ' so 01 08 reads as 2049 ($0801). A load address of 2048 is accepted
                            ' by skipping one more byte, which leaves the reader at the first line
                            ' link just as 2049 does. Any other address rejects the file.
                            While bgoing
                                nLoadAddr = implicitBinReader.ReadByte()
                                nLoadAddr = nLoadAddr Or (implicitBinReader.ReadByte() * 256)
                                If nLoadAddr = 2048 Then
                                    implicitBinReader.ReadByte()
                                    nLoadAddr = 2049
                                End If
                                If nLoadAddr <> 2049 Then
                                    MessageBox.Show("This .prg is not " +
                                        "Commodore 64 BASIC 2.0",
                                        My.Settings.cfgAppName,
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Information)
                                    FileName = "##NOFILE##" : Return FileName
                                End If
                                bgoing = False
                            End While
                            'continues below in the prg section at 
                            'While bgoing state
                        End If

                        'Check for D64
                        If InStr(FileName, ".d64", CompareMethod.Text) Then
                            m_nProgType = 3
                            ' When the user confirms, the image file is closed and reading moves
                            ' to cfgD64TempFile, which must exist. Its two load-address bytes are
                            ' read but not compared with 2049. A missing temporary file or a
                            ' cancelled choice ends the import with ##NOFILE##.
                            Dim objD64Image As dlgD64Image = New dlgD64Image(FileName)

                            If objD64Image.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                                szImportFile = objD64Image.GetImportFileName

                                implicitBinReader.Close()
                                iPrg.Close()

                                'continue on with the image raw prg
                                If My.Computer.FileSystem.FileExists(My.Settings.cfgD64TempFile) Then
                                    iPrg = New FileStream(My.Settings.cfgD64TempFile,
                                        FileMode.Open, FileAccess.Read)
                                    implicitBinReader = New BinaryReader(iPrg)
                                    nLoadAddr = implicitBinReader.ReadByte()
                                    nLoadAddr = nLoadAddr Or (implicitBinReader.ReadByte() * 256)
                                Else
                                    MessageBox.Show("Problem reading temporary file.",
                                        My.Settings.cfgAppName,
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Information)
                                    FileName = "##NOFILE##" : Return FileName
                                End If
                            Else
                                FileName = "##NOFILE##"
                                Return "##NOFILE##"
                            End If

                        End If
                    Catch eof As EndOfStreamException
                        'do nothing here - methods below pick up the catch
                        bgoing = False
                    End Try

                    'Now read the screen codes
                    bgoing = True
                    Dim nLineNum As Integer
                    Dim bQuotes As Boolean
                    Dim bUnterminatedString As Boolean
                    Dim szLine As String = ""

                    Try
                        ' Every BASIC line starts with a two-byte link to the next line, low byte
                        ' first. The three cases read it in the same way.
                        While bgoing
                            'Skip past the address on the line
                            Select Case m_nProgType
                                Case 2
                                    nLineNum = implicitBinReader.ReadByte
                                    nLineNum = nLineNum Or (implicitBinReader.ReadByte() * 256)
                                Case 3
                                    nLineNum = implicitBinReader.ReadByte
                                    nLineNum = nLineNum Or (implicitBinReader.ReadByte() * 256)
                                Case 1
                                    nLineNum = implicitBinReader.ReadByte
                                    nLineNum = nLineNum Or (implicitBinReader.ReadByte() * 256)
                            End Select

                            ' Only a link of exactly 0, the end-of-program marker, stops reading
                            ' here. Running out of bytes instead ends the loop through the
                            ' EndOfStreamException handler below, and everything decoded so far is
                            ' kept.
                            If nLineNum = 0 Then
                                bgoing = False
                                GoTo exit_read
                            End If
                            ' Line number, low byte first: 0A 00 gives 10 and E8 03 gives 1000.
                            nLineNum = implicitBinReader.ReadByte
                            nLineNum = nLineNum Or (implicitBinReader.ReadByte() * 256)

                            ' szLine collects the whole listing, with one CR LF terminated text
                            ' line for each BASIC line.
                            szLine = szLine + CStr(nLineNum)

                            If My.Settings.cfgAddSpace Then szLine = szLine + " "

                            bQuotes = False

                            ' Bytes are decoded up to the zero that ends the BASIC line. A quote
                            ' hands over to the string decoder, which reads up to and including
                            ' the closing quote.
                            nByte = implicitBinReader.ReadByte()
                            While nByte <> 0

                                ' The opening quote is written here, and bQuotes sends this byte
                                ' into the string branch.
                                If nByte = 34 Then
                                    szLine = szLine + Chr(nByte)
                                    bQuotes = True
                                End If

                                If bQuotes = True Then
                                    'Load all the chars in between the quotes
                                    'into a string buffer
                                    Dim chrBuffer(256) As Byte
                                    Dim nIndex As Integer = 0
                                    bUnterminatedString = False

                                    ' Index 0 first gets the quote, then the first character
                                    ' overwrites it. So "AB" leaves 65, 66 in the buffer, and the
                                    ' closing quote is read but not stored. An empty string leaves
                                    ' only the quote byte 34. The zero bytes after the copied ones
                                    ' come from the new array and end the decode loop below.
                                    chrBuffer(nIndex) = nByte
                                    nByte = implicitBinReader.ReadByte()

                                    While nByte <> 34
                                        chrBuffer(nIndex) = nByte
                                        nByte = implicitBinReader.ReadByte()
                                        ' A zero here is the end of the BASIC line, so the string
                                        ' had no closing quote. The zero is not stored, and the
                                        ' flag stops the line loop once the closing quote has been
                                        ' added.
                                        If nByte = 0 Then
                                            bUnterminatedString = True
                                            Exit While
                                        End If
                                        nIndex = nIndex + 1
                                    End While

                                    bQuotes = False
                                    nIndex = 0
                                    ' Decoding walks the buffer from index 0 until the first zero
                                    ' byte.
                                    nByte = chrBuffer(nIndex)
                                    While nByte <> 0
                                        Select Case nByte
                                            ' An asterisk is written as it is, before any screen
                                            ' code lookup.
                                            Case 42
                                                szLine = szLine & "*"
                                            Case Else
                                                If m_oBasic.IsScreenCode(chrBuffer(nIndex)) Then
                                                    ' A run of one repeated screen code becomes a single
                                                    ' brace with a count. For bytes X X X Y the loop
                                                    ' stops with nIndex on the third X and nReps at 4,
                                                    ' which minus one gives 3. The output is {name*3} or
                                                    ' {3*name}, depending on cfgCodeFormatRight.
                                                    If chrBuffer(nIndex) = chrBuffer(nIndex + 1) Then
                                                        Dim nReps As Integer
                                                        nReps = 2
                                                        While chrBuffer(nIndex) = chrBuffer(nIndex + 1)
                                                            nReps = nReps + 1
                                                            nIndex = nIndex + 1
                                                        End While
                                                        nReps = nReps - 1
                                                        If My.Settings.cfgCodeFormatRight Then
                                                            szLine = szLine & "{" &
                                                                m_oBasic.GetScreenCodeString(chrBuffer(nIndex), False) &
                                                                "*" & CStr(nReps) & "}"
                                                        Else
                                                            szLine = szLine & "{" &
                                                                CStr(nReps) & "*" &
                                                                m_oBasic.GetScreenCodeString(chrBuffer(nIndex), False) & "}"
                                                        End If
                                                    Else
                                                        ' A single screen code whose name is {space} is
                                                        ' written as a plain space character.
                                                        If m_oBasic.GetScreenCodeString(chrBuffer(nIndex), True) = "{space}" Then
                                                            szLine = szLine & " "
                                                        Else
                                                            szLine = szLine & m_oBasic.GetScreenCodeString(chrBuffer(nIndex), True)
                                                        End If
                                                    End If
                                                    'Give the ability to 
                                                    'substitute invalid 
                                                    'screen codes for any valid
                                                    'screen codes that can 
                                                    'be generated by a straight
                                                    'import
                                                ElseIf chrBuffer(nIndex) <> 34 Then
                                                    ' Bytes that are not screen codes are handled as
                                                    ' follows. Lower-case letters and 33 to 64 pass
                                                    ' through, and 91 to 96 are dropped. Upper-case 65
                                                    ' to 90 stays as it is under cfgUCImport and is
                                                    ' otherwise lower-cased by adding 32. Anything else
                                                    ' becomes its decimal value in braces, for example
                                                    ' {200}. The <> 34 test keeps the quote byte of an
                                                    ' empty string from being written twice.
                                                    Select Case chrBuffer(nIndex)
                                                        Case 97 To 122
                                                            szLine = szLine & Chr(chrBuffer(nIndex) - 0)
                                                        Case 33 To 64
                                                            szLine = szLine & Chr(chrBuffer(nIndex))
                                                        Case 91, 92, 93, 94, 95, 96
                                                        Case 65 To 90
                                                            If My.Settings.cfgUCImport Then
                                                                szLine = szLine & Chr(chrBuffer(nIndex))
                                                            Else
                                                                szLine = szLine & Chr(chrBuffer(nIndex) + 32)
                                                            End If

                                                        Case Else
                                                            szLine = szLine & "{" & chrBuffer(nIndex) & "}"
                                                    End Select
                                                End If
                                        End Select
                                        nIndex = nIndex + 1
                                        nByte = chrBuffer(nIndex)

                                    End While
                                    ' The closing quote is always written, even when the string
                                    ' was unterminated, so the listing line keeps its quotes in
                                    ' pairs.
                                    bQuotes = False
                                    szLine = szLine + Chr(34)
                                    ' An open string ends with its line, whose zero byte is already read.
                                    If bUnterminatedString Then Exit While
                                Else
                                    ' Outside strings, bytes 128 to 254 are keyword tokens
                                    ' expanded by GetTokenString. Bytes 32 to 64, 91, 93,
                                    ' upper-case and lower-case letters pass through. 92 and 94 to
                                    ' 96 are dropped. Bytes below 32, 123 to 127 and 255 become
                                    ' {n}.
                                    Select Case nByte
                                        Case 128 To 254
                                            szLine = szLine & m_oBasic.GetTokenString(nByte)
                                        Case 32 To 64, 91, 93
                                            szLine = szLine & Chr(nByte)
                                        Case 34
                                            bQuotes = True
                                            szLine = szLine & Chr(nByte)
                                        Case 65 To 90
                                            szLine = szLine & Chr(nByte)
                                        Case Else
                                            Select Case nByte
                                                Case 97 To 122
                                                    szLine = szLine & Chr(nByte - 0)
                                                Case 33 To 64
                                                    szLine = szLine & Chr(nByte)
                                                Case 91, 92, 93, 94, 95, 96
                                                Case 65 To 90
                                                    szLine = szLine & Chr(nByte + 32)
                                                Case Else
                                                    szLine = szLine & "{" & nByte & "}"
                                            End Select
                                    End Select

                                End If

                                ' Next byte of the line. After a string, this is the byte that
                                ' follows its closing quote.
                                nByte = implicitBinReader.ReadByte()

                            End While

                            ' Every decoded line ends with CR LF, including one cut short by an
                            ' unterminated string.
                            szLine = szLine & vbCrLf

                        End While
                    Catch eof As EndOfStreamException
                        'do nothing here - methods below pick up the catch
                        bgoing = False
                    End Try

' Reached either from the zero link or by leaving the loop after an end-of-stream. The reader and
' the stream are closed in both cases.
exit_read:

                    implicitBinReader.Close()
                    iPrg.Close()


                    ' The listing gets a header in front. T64 imports get the header description
                    ' and the last record's information. PRG and D64 imports get lines starting
                    ' with !-, which TokeniseLine skips as comments when the text is tokenised
                    ' again.
                    Select Case m_nProgType
                        Case 2
                            szReturn = szReturn & szDesc & vbCrLf

                            szReturn = szReturn & szProg & vbCrLf

                            szReturn = szReturn & szLine

                        Case 3
                            szReturn = "!--------------------------------------------------" & vbCrLf &
                                "!- " & Format(Now, "Long Date") & " " & Format(Now, "Long Time") & vbCrLf &
                                "!- Import of : " & szImportFile & vbCrLf &
                                "!- From      : " & FileName & vbCrLf &
                                "!--------------------------------------------------" & vbCrLf

                            szReturn = szReturn & szLine

                        Case 1
                            szReturn = "!--------------------------------------------------" & vbCrLf &
                                "!- " & Format(Now, "Long Date") & " " & Format(Now, "Long Time") & vbCrLf &
                                "!- Import of : " & vbCrLf &
                                "!- " & FileName & vbCrLf &
                                "!--------------------------------------------------" & vbCrLf

                            szReturn = szReturn & szLine
                    End Select

                    ' The main window caption shows the imported path.
                    FrmMain.Text = My.Settings.cfgAppName + " - " + FileName
                Else
                    MessageBox.Show("Can't find requested file.",
                        My.Settings.cfgAppName, MessageBoxButtons.OK,
                        MessageBoxIcon.Information)
                End If
            Else 'open Program file dialog cancelled
                FileName = "##NOFILE##"
            End If

        Catch ex As Exception
            ' Any exception not handled above ends the import with a message and the ##NOFILE##
            ' marker, both in FileName and as the return value.
            Dim exceptionMessage As String
            exceptionMessage = "General Exception in cC64Prg. This is " +
                "usually because you are trying to import a binary" + vbCrLf +
                "or machine code program."

            MessageBox.Show(exceptionMessage,
                My.Settings.cfgAppName, MessageBoxButtons.OK,
                MessageBoxIcon.Information)

            FileName = "##NOFILE##"
            Return "##NOFILE##"

        End Try

        Return (szReturn)

    End Function

    ''' <summary>
    ''' Same decoding as ImportPrg, but writes straight into frmProgram.txtProgram. Returns False
    ''' when the .prg is not BASIC, the disk-image choice is cancelled or the temporary D64 file
    ''' is missing.
    ''' </summary>
    Public Function ImportPrgBackup() As Boolean
        Dim openFileDialog1 As OpenFileDialog = New OpenFileDialog()
        Dim szDesc As String = ""
        Dim szProg As String = ""
        Dim szImportFile As String

        szImportFile = ""

        openFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments

        openFileDialog1.Filter = "Program files (*.prg;*.t64)|*.prg;*.t64|" +
            "Disk Images (*.d64)|*.d64"

        m_oBasic.LoadScreenCodes()

        ' Cancelling this dialog, or choosing a file that no longer exists, still returns True and
        ' leaves the text box untouched.
        If openFileDialog1.ShowDialog(frmTrace) = System.Windows.Forms.DialogResult.OK Then
            Dim szfile As String = (openFileDialog1.FileName)

            If My.Computer.FileSystem.FileExists(szfile) Then

                Dim iPrg As FileStream = New FileStream(szfile, FileMode.Open, FileAccess.Read)
                Dim nByte As Byte
                Dim implicitBinReader As BinaryReader = New BinaryReader(iPrg)
                Dim bgoing As Boolean = True
                Dim nLoadAddr As Integer = 0

                'check input file type

                'Check for T64

                Try

                    ' Type detection, the load-address check and D64 handling match ImportPrg step
                    ' for step. The early exits return False where ImportPrg returns ##NOFILE##.
                    If InStr(szfile, ".t64", CompareMethod.Text) Then
                        m_nProgType = 2
                        Dim objHeader As CT64Header = New CT64Header()
                        Dim objRecord As CT64Record = New CT64Record()

                        If objHeader.ReadHeader(implicitBinReader) Then
                            'Display header info
                            szDesc = objHeader.GetHeaderInfo(szfile)

                            Dim nRecordCount As Integer
                            For nRecordCount = 0 To objHeader.GetUsedEntries - 1
                                objRecord.ReadRecord(implicitBinReader)
                                szProg = objRecord.GetRecordInfo
                            Next
                        End If
                    End If

                    'Verify the start address of the prg
                    If InStr(szfile, ".prg", CompareMethod.Text) Then
                        m_nProgType = 1
                        While bgoing
                            nLoadAddr = implicitBinReader.ReadByte()
                            nLoadAddr = nLoadAddr Or (implicitBinReader.ReadByte() * 256)
                            If nLoadAddr = 2048 Then
                                implicitBinReader.ReadByte()
                                nLoadAddr = 2049
                            End If
                            If nLoadAddr <> 2049 Then
                                MessageBox.Show("This .prg is not Commodore 64 BASIC 2.0",
                                    My.Settings.cfgAppName,
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                                Return False
                            End If
                            bgoing = False
                        End While
                        'continues below in the prg section at 
                        'While bgoing state
                    End If

                    'Check for D64
                    If InStr(szfile, ".d64", CompareMethod.Text) Then
                        m_nProgType = 3
                        Dim objD64Image As dlgD64Image = New dlgD64Image(szfile)

                        If objD64Image.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                            szImportFile = objD64Image.GetImportFileName

                            implicitBinReader.Close()
                            iPrg.Close()

                            'continue on with the image raw prg
                            If My.Computer.FileSystem.FileExists(My.Settings.cfgD64TempFile) Then
                                iPrg = New FileStream(My.Settings.cfgD64TempFile,
                                    FileMode.Open, FileAccess.Read)
                                implicitBinReader = New BinaryReader(iPrg)
                                nLoadAddr = implicitBinReader.ReadByte()
                                nLoadAddr = nLoadAddr Or (implicitBinReader.ReadByte() * 256)
                            Else
                                MessageBox.Show("Problem reading temporary file.",
                                    My.Settings.cfgAppName,
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                                Return False
                            End If
                        Else
                            Return False
                        End If

                    End If
                Catch eof As EndOfStreamException
                    'do nothing here - methods below pick up the catch
                    bgoing = False
                End Try

                'Now read the screen codes
                bgoing = True
                Dim nLineNum As Integer
                Dim bQuotes As Boolean
                Dim bUnterminatedString As Boolean
                Dim szLine As String = ""

                Try
                    While bgoing
                        'Skip past the address on the line
                        Select Case m_nProgType
                            Case 2
                                nLineNum = implicitBinReader.ReadByte
                                nLineNum = nLineNum Or (implicitBinReader.ReadByte() * 256)
                            Case 3
                                nLineNum = implicitBinReader.ReadByte
                                nLineNum = nLineNum Or (implicitBinReader.ReadByte() * 256)
                            Case 1
                                nLineNum = implicitBinReader.ReadByte
                                nLineNum = nLineNum Or (implicitBinReader.ReadByte() * 256)
                        End Select

                        If nLineNum = 0 Then
                            bgoing = False
                            GoTo exit_read
                        End If
                        nLineNum = implicitBinReader.ReadByte
                        nLineNum = nLineNum Or (implicitBinReader.ReadByte() * 256)

                        szLine = szLine + CStr(nLineNum)

                        If My.Settings.cfgAddSpace Then szLine = szLine + " "

                        bQuotes = False

                        nByte = implicitBinReader.ReadByte()
                        While nByte <> 0

                            If nByte = 34 Then
                                szLine = szLine + Chr(nByte)
                                bQuotes = True
                            End If

                            If bQuotes = True Then
                                'Load all the chars in between the quotes
                                'into a string buffer
                                Dim chrBuffer(255) As Byte
                                Dim nIndex As Integer = 0
                                bUnterminatedString = False

                                ' Same string capture as in ImportPrg, but this buffer has indexes
                                ' 0 to 255 where ImportPrg's has 0 to 256.
                                chrBuffer(nIndex) = nByte
                                nByte = implicitBinReader.ReadByte()

                                While nByte <> 34
                                    chrBuffer(nIndex) = nByte
                                    nByte = implicitBinReader.ReadByte()
                                    If nByte = 0 Then
                                        bUnterminatedString = True
                                        Exit While
                                    End If
                                    nIndex = nIndex + 1
                                End While

                                bQuotes = False
                                nIndex = 0
                                nByte = chrBuffer(nIndex)
                                While nByte <> 0
                                    Select Case nByte
                                        Case 42
                                            szLine = szLine & "*"
                                        Case Else
                                            If m_oBasic.IsScreenCode(chrBuffer(nIndex)) Then
                                                If chrBuffer(nIndex) = chrBuffer(nIndex + 1) Then
                                                    Dim nReps As Integer
                                                    nReps = 2
                                                    While chrBuffer(nIndex) = chrBuffer(nIndex + 1)
                                                        nReps = nReps + 1
                                                        nIndex = nIndex + 1
                                                    End While
                                                    nReps = nReps - 1
                                                    If My.Settings.cfgCodeFormatRight Then
                                                        szLine = szLine & "{" &
                                                            m_oBasic.GetScreenCodeString(chrBuffer(nIndex), False) &
                                                            "*" & CStr(nReps) & "}"
                                                    Else
                                                        szLine = szLine & "{" &
                                                            CStr(nReps) & "*" &
                                                            m_oBasic.GetScreenCodeString(chrBuffer(nIndex), False) & "}"
                                                    End If
                                                Else
                                                    If m_oBasic.GetScreenCodeString(chrBuffer(nIndex), True) = "{space}" Then
                                                        szLine = szLine & " "
                                                    Else
                                                        szLine = szLine & m_oBasic.GetScreenCodeString(chrBuffer(nIndex), True)
                                                    End If
                                                End If
                                                'Give the ability to 
                                                'substitute invalid 
                                                'screen codes for any valid
                                                'screen codes that can 
                                                'be generated by a straight
                                                'import
                                            ElseIf chrBuffer(nIndex) <> 34 Then
                                                Select Case chrBuffer(nIndex)
                                                    Case 97 To 122
                                                        szLine = szLine & Chr(chrBuffer(nIndex) - 0)
                                                    Case 33 To 64
                                                        szLine = szLine & Chr(chrBuffer(nIndex))
                                                    Case 91, 92, 93, 94, 95, 96
                                                    Case 65 To 90
                                                        If My.Settings.cfgUCImport Then
                                                            szLine = szLine & Chr(chrBuffer(nIndex))
                                                        Else
                                                            szLine = szLine & Chr(chrBuffer(nIndex) + 32)
                                                        End If

                                                    Case Else
                                                        szLine = szLine & "{" & chrBuffer(nIndex) & "}"
                                                End Select
                                            End If
                                    End Select
                                    nIndex = nIndex + 1
                                    nByte = chrBuffer(nIndex)

                                End While
                                bQuotes = False
                                szLine = szLine + Chr(34)
                                ' An open string ends with its line, whose zero byte is already read.
                                If bUnterminatedString Then Exit While
                            Else
                                Select Case nByte
                                    Case 128 To 254
                                        szLine = szLine & m_oBasic.GetTokenString(nByte)
                                    Case 32 To 64, 91, 93
                                        szLine = szLine & Chr(nByte)
                                    Case 34
                                        bQuotes = True
                                        szLine = szLine & Chr(nByte)
                                    Case 65 To 90
                                        szLine = szLine & Chr(nByte)
                                    Case Else
                                        Select Case nByte
                                            Case 97 To 122
                                                szLine = szLine & Chr(nByte - 0)
                                            Case 33 To 64
                                                szLine = szLine & Chr(nByte)
                                            Case 91, 92, 93, 94, 95, 96
                                            Case 65 To 90
                                                szLine = szLine & Chr(nByte + 32)
                                            Case Else
                                                szLine = szLine & "{" & nByte & "}"
                                        End Select
                                End Select

                            End If

                            nByte = implicitBinReader.ReadByte()

                        End While

                        szLine = szLine & vbCrLf

                    End While
                Catch eof As EndOfStreamException
                    'do nothing here - methods below pick up the catch
                    bgoing = False
                End Try

exit_read:

                implicitBinReader.Close()
                iPrg.Close()

                ' The text box is emptied, then the header and the listing are appended to it
                ' piece by piece.
                frmProgram.txtProgram.Text = ""

                Select Case m_nProgType
                    Case 2
                        frmProgram.txtProgram.Text = frmProgram.txtProgram.Text & szDesc & vbCrLf

                        frmProgram.txtProgram.Text = frmProgram.txtProgram.Text & szProg & vbCrLf

                        frmProgram.txtProgram.Text = frmProgram.txtProgram.Text & szLine

                    Case 3
                        frmProgram.txtProgram.Text =
                            "!--------------------------------------------------" & vbCrLf &
                            "!- " & Format(Now, "Long Date") & " " & Format(Now, "Long Time") & vbCrLf &
                            "!- Import of : " & szImportFile & vbCrLf &
                            "!- From      : " & szfile & vbCrLf &
                            "!--------------------------------------------------" & vbCrLf

                        frmProgram.txtProgram.Text = frmProgram.txtProgram.Text & szLine

                    Case 1
                        frmProgram.txtProgram.Text =
                            "!--------------------------------------------------" & vbCrLf &
                            "!- " & Format(Now, "Long Date") & " " & Format(Now, "Long Time") & vbCrLf &
                            "!- Import of : " & vbCrLf &
                            "!- " & szfile & vbCrLf &
                            "!--------------------------------------------------" & vbCrLf

                        frmProgram.txtProgram.Text = frmProgram.txtProgram.Text & szLine

                End Select
                FrmMain.Text = My.Settings.cfgAppName + " - " + szfile

            Else
                MessageBox.Show("Can't find requested file.",
                    My.Settings.cfgAppName,
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Information)
            End If

        End If

        Return True

    End Function

    ''' <summary>
    ''' Copies the tokenised program into FrmMain.m_oMemory at the addresses it would occupy on a
    ''' C64, starting at 2049, with no file written.
    ''' </summary>
    Public Sub SaveBinaryToMemory(bAutoSave As Boolean)
        With FrmMain.m_oMemory
            ' Address 2048 is the byte just before BASIC text, which the C64 keeps at zero.
            .m_byRAM(2048) = 0

            Dim x As Integer
            ' Copies m_lMemPointer + 2 bytes to 2049, where the links point; the last two are the
            ' bytes just past the program.
            For x = 0 To m_lMemPointer + 1
                .m_byRAM(2049 + x) = m_byMemory(x)
            Next
        End With
        FrmMain.m_oMemory.Updated = True

    End Sub

    ''' <summary>
    ''' Writes the image as a .prg: the two-byte load address, then the program bytes. The file goes
    ''' to a path the user picks, or into a new D64 image when that name ends in .d64. With
    ''' bAutoSave it goes straight to the autosave path without a dialog.
    ''' </summary>
    Public Sub SaveBinary(bAutoSave As Boolean)
        Dim chrBuffer(65500) As Byte
        ' Load address 1 + 8 * 256 = 2049, low byte first, which matches StartAddress.
        chrBuffer(0) = 1
        chrBuffer(1) = 8

        ' In library mode with cfgSaveBASICRam set, the first 30720 bytes of m_byMemory are saved,
        ' including any library code that LoadLibrary put there. This sets the field itself, so
        ' EndAddress then reports 32769 and later Push calls write from index 30720.
        If m_bUsingLibrary And My.Settings.cfgSaveBASICRam Then m_lMemPointer = 30720

        Dim x As Integer
        ' Copies m_lMemPointer + 2 bytes after the load address: the program plus the two bytes
        ' just past its last line.
        For x = 0 To m_lMemPointer + 1
            chrBuffer(x + 2) = m_byMemory(x)
        Next
        If bAutoSave = False Then
            Dim oSave As System.Windows.Forms.SaveFileDialog = New System.Windows.Forms.SaveFileDialog

            oSave.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments

            oSave.Filter = "Program Files (*.prg)|*.prg|" +
                "D64 Image (*.D64)|*.d64|" +
                "All Files (*.*)|*.*"

            If (oSave.ShowDialog(frmTrace) = Windows.Forms.DialogResult.OK) Then
                Dim fn As String
                fn = oSave.FileName

                ' ReDim Preserve keeps the start of the buffer. It cuts the buffer to 30721 bytes
                ' in library mode, otherwise to m_lMemPointer + 11 bytes. Those are 2 load-address
                ' bytes, the program, its two trailing bytes and seven more zeros.
                If m_bUsingLibrary And My.Settings.cfgSaveBASICRam Then
                    ReDim Preserve chrBuffer(30720)
                Else
                    ReDim Preserve chrBuffer(CInt(m_lMemPointer + 10))
                End If

                ' String.EndsWith is not affected by Option Compare Text, so only the two
                ' spellings .D64 and .d64 are routed to the disk image.
                If fn.EndsWith(".D64") Or fn.EndsWith(".d64") Then
                    SavePrgToD64Image(fn, chrBuffer)
                Else
                    File.WriteAllBytes(fn, chrBuffer)
                End If

            End If
        Else
            Dim sfn As String
            ' The autosave file is cfgAutoPrg inside cfgTempDir.
            sfn = My.Settings.cfgTempDir & "\" & My.Settings.cfgAutoPrg
            ' Autosave keeps m_lMemPointer + 4 bytes: the load address, the program and the two
            ' bytes after it. A 100-byte program gives a 104-byte file.
            ReDim Preserve chrBuffer(CInt(m_lMemPointer + 3))
            File.WriteAllBytes(sfn, chrBuffer)
        End If
    End Sub

    ''' <summary>
    ''' Asks for a program name, creates a new image, adds this single program to it with its load
    ''' address and saves the image under FileName. Cancelling the name dialog writes nothing.
    ''' </summary>
    Private Sub SavePrgToD64Image(FileName As String, byBuffer As Byte())
        Dim objGetName As dlgGetPrgName = New dlgGetPrgName()

        If (objGetName.ShowDialog = DialogResult.OK) Then
            Dim objD64Image As cD64Image = New cD64Image()
            Dim szDirPrgName As String = My.Computer.FileSystem.GetName(FileName)

            objD64Image.CreateNewImage(objGetName.szName, 26)
            objD64Image.AddFile(objGetName.szName, byBuffer)
            objD64Image.SaveImage(FileName)


        End If
    End Sub

    ''' <summary>
    ''' Gets the low byte of lNum by parsing back the last two digits of its hex text. 2061 is
    ''' &amp;H80D, so "0D" gives 13. A one-digit value such as 5 stays 5.
    ''' </summary>
    Private Function LoByte(ByVal lNum As Long)
        Dim nLowByte As Integer

        Dim szHex As String = Hex(lNum)
        szHex = Right(szHex, 2)

        nLowByte = CInt("&H" & szHex)
        LoByte = nLowByte
    End Function

    ''' <summary>
    ''' Pads the hex text to four digits and parses the first two. 2061 becomes "080D" and gives 8,
    ''' and 200 becomes "00C8" and gives 0. The result is the high byte only for values up to
    ''' &amp;HFFFF.
    ''' </summary>
    Private Function HiByte(ByVal lNum As Long)
        Dim nHiByte As Integer

        Dim szHex As String = Hex(lNum)
        If Len(szHex) = 1 Then szHex = "000" & szHex
        If Len(szHex) = 2 Then szHex = "00" & szHex
        If Len(szHex) = 3 Then szHex = "0" & szHex
        szHex = Left(szHex, 2)
        nHiByte = CLng("&H" & szHex)
        HiByte = nHiByte
    End Function

    ''' <summary>
    ''' Stores one byte at m_lMemPointer and advances the pointer. Every byte TokeniseLine emits
    ''' goes through here, except the later back-patch of the line link.
    ''' </summary>
    Private Sub Push(ByVal byByte As Byte)
        m_byMemory(m_lMemPointer) = byByte
        m_lMemPointer = m_lMemPointer + 1
    End Sub

    ''' <summary>
    ''' Scans szLine from zero-based index nStart for a space and returns that space's one-based
    ''' position, or -1 if there is none. In "10 PRINT X" with nStart 4, the space at index 8 gives
    ''' 9. TokeniseLine passes a one-based start, so the scan begins one character into the token.
    ''' </summary>
    Public Function GetSpacePos(ByVal nStart As Integer, ByVal szLine As String)
        Dim i As Integer = nStart
        Dim bFound As Boolean
        GetSpacePos = -1

        While bFound = False And (i < Len(szLine))
            If szLine(i) = " " Then
                bFound = True
            Else
                i = i + 1
            End If
        End While

        If bFound Then
            GetSpacePos = i + 1
        Else
            GetSpacePos = -1
        End If
    End Function

    ''' <summary>
    ''' Checks one listing line, rewrites it (library lines, constants, spacing), splits it on
    ''' spaces and looks each word up in m_oBasic. It then appends the line to m_byMemory as a link
    ''' placeholder, the line number, token bytes and a zero, and finally patches in the link. A
    ''' line rejected before the first Push leaves m_byMemory untouched.
    ''' </summary>
    Public Sub TokeniseLine(ByVal stLine As String)

        Dim lLinePtr As Long
        Dim lStoreLinePtr As Long
        Dim i As Integer
        Dim nLength As Integer
        Dim nStart As Integer
        ' szOrigLine keeps the text as typed, or as rewritten for libraries, so SpaceAfterToken
        ' can see where the spaces really were.
        Dim szOrigLine As String = stLine
        Dim stToken As CToken = New CToken(0, 0)
        Dim nTokenStart As Integer = 1
        Dim colTokens As Collection = New Collection()

        Try

            If Len(Trim(stLine)) = 0 Then
                FrmMain.oTrace.TraceError("Cannot generate blank line(s)")
                FrmMain.m_bPrgError = True
                Exit Sub
            End If

            ' A !halt marker anywhere in the line, in any case and even inside a string, raises
            ' FrmMain.m_bHalt, and the line produces no bytes.
            If InStr(stLine, "!halt", CompareMethod.Text) Then
                FrmMain.m_bHalt = True
                Exit Sub
            End If

            Dim szLine As String
            szLine = Trim(stLine)

            ' Lines whose first non-blank character is ! are comments, such as the headers
            ' ImportPrg writes, and produce nothing.
            If szLine(0) = "!" Then Exit Sub

            Dim nCount As Integer
            nCount = 0

            ' An odd number of double quotes means a string is left open. DelimitLine and
            ' CheckIfThenGotoGosub both pair quotes up one after another.
            For i = 0 To Len(stLine) - 1
                If stLine(i) = """" Then nCount = nCount + 1
            Next
            If nCount Mod 2 <> 0 Then
                FrmMain.oTrace.TraceError("Line """ & stLine & """ string is not started or terminated properly")
                FrmMain.m_bPrgError = True
                Exit Sub
            End If

            Dim nBrackets As Integer
            nBrackets = 0
            ' Only the parity of the total number of ( and ) characters is checked, and characters
            ' inside strings count too. A(1 fails and A(1) passes.
            For i = 0 To Len(stLine) - 1
                If stLine(i) = "(" Or stLine(i) = ")" Then nBrackets = nBrackets + 1
            Next
            If nBrackets Mod 2 <> 0 Then
                FrmMain.oTrace.TraceError("Line """ & stLine & """ bracket mismatch")
                FrmMain.m_bPrgError = True

                Exit Sub
            End If

            If CheckIfThenGotoGosub(stLine) = False Then
                FrmMain.oTrace.TraceError("Line """ & stLine & """ IF THEN/GOTO mismatch")
                FrmMain.m_bPrgError = True

                Exit Sub
            End If


            Dim szDelimitedLine As String
            Dim nTokenEnd As Integer
            Dim nNextToken As Integer

            szDelimitedLine = stLine

            'Parse out anything that is within quotes or rem statements and field in the 
            'non-tokenised tokens
            Dim szUItoken As String
            Dim nPos As Integer
            Dim nPos2 As Integer
            Dim nLibNum As Integer
            ' A line that uses uselib is replaced completely by LoadLibrary's generated line. The
            ' first quoted string and everything from rem or data onward are removed first, so the
            ' word only counts outside them.
            If InStr(szDelimitedLine, "uselib", CompareMethod.Text) > 0 Then
                szUItoken = szDelimitedLine
                nPos = InStr(szUItoken, """", CompareMethod.Text)
                If nPos > 0 Then
                    nPos2 = InStr(nPos + 1, szUItoken, """", CompareMethod.Text)
                    szUItoken = Left(szUItoken, nPos) + Right(szUItoken, Len(szUItoken) - nPos2)
                End If
                nPos = InStr(szUItoken, "rem", CompareMethod.Text)
                If nPos > 0 Then szUItoken = Left(szUItoken, nPos - 1)
                nPos = InStr(szUItoken, "data", CompareMethod.Text)
                If nPos > 0 Then szUItoken = Left(szUItoken, nPos - 1)
                If InStr(szUItoken, "uselib", CompareMethod.Text) > 0 Then
                    szDelimitedLine = LoadLibrary(szUItoken)
                End If


                If szDelimitedLine = "Library Error" Then
                    FrmMain.oTrace.TraceError("" & stLine & """ unknown/invalid library")
                    FrmMain.m_bPrgError = True

                    Exit Sub

                End If
                ' szOrigLine takes the generated line, so the later space checks compare against
                ' the text that is really tokenised.
                szOrigLine = szDelimitedLine
            End If

            ' After a library is loaded, every following line is scanned for its procedures. A
            ' match rewrites the line through GetSysCommand, using the line number from the text
            ' before the first space.
            If m_bUsingLibrary Then
                Dim szParameters As String
                Dim szSysCom As String()
                szParameters = m_oLibrary.ScanLineForProcedures(szDelimitedLine)
                If szParameters <> "" Then


                    szSysCom = szDelimitedLine.Split(" ")
                    nLibNum = Val(szSysCom(0))
                    Dim bError As Boolean = False
                    szDelimitedLine = m_oLibrary.GetSysCommand(nLibNum, szParameters, szDelimitedLine, bError)

                    If bError Then
                        FrmMain.oTrace.TraceError("" & stLine & """ Invalid or mismatched parameter types")
                        FrmMain.m_bPrgError = True

                        Exit Sub
                    End If
                End If
                szOrigLine = szDelimitedLine
            End If

            'Check for any constants
            szDelimitedLine = UpdateLineWithConstants(szDelimitedLine)

            'added parsing to auto delimit tokens and operators
            'this forces the user to use the correct syntax
            szDelimitedLine = DelimitLine(szDelimitedLine)


            'Get a pointer to the end of the current token
            nLength = InStr(szDelimitedLine, Chr(32), CompareMethod.Text)

            ' The first space after DelimitLine ends the line number. A line with no space has no
            ' statement and is rejected.
            If nLength = 0 Then
                FrmMain.oTrace.TraceError("" & szDelimitedLine & """ is an invalid line number")
                FrmMain.m_bPrgError = True

                Exit Sub
            End If


            nStart = 1
            nTokenEnd = nLength - 1

            stToken.m_bValidToken = False
            ' Compares with the original text at the same position. For 10PRINT, the delimited
            ' line's space at position 3 falls on P in the original, so no space followed the
            ' number.
            stToken.m_bHasSpaceAfter = (szOrigLine(nLength - 1) = " ")
            stToken.sToken = Mid(szDelimitedLine, nStart, nTokenEnd)

            'Make sure the basic line number is correct
            If IsNumeric(stToken.sToken(0)) = True Then
                If Val(stToken.sToken) < 0 Or Val(stToken.sToken) > 65535 Then
                    FrmMain.oTrace.TraceError("" & stToken.sToken & """ is an invalid line number")
                    FrmMain.m_bPrgError = True

                    Exit Sub

                End If
            Else

                FrmMain.oTrace.TraceError("" & stToken.sToken & """ is an invalid line number")
                FrmMain.m_bPrgError = True

                Exit Sub
            End If

            ' nStart becomes the one-based position just after the space, where the first
            ' statement token begins.
            nStart = nStart + nTokenEnd + 1
            colTokens.Add(stToken)
            stToken = New CToken(0, 0)

            'Now loop through getting all the tokens
            Do
                ' Tokens are the text between spaces. For "10 PRINT X", the first pass takes PRINT
                ' from position 4 and moves nStart to 10. No further space is found after that, so
                ' the remainder from position 9, trimmed, gives X as the last token.
                nLength = GetSpacePos(nStart, szDelimitedLine)
                If nLength <> -1 Then
                    'Get the first token 
                    nTokenEnd = nLength - nStart
                    stToken.sToken = Mid(szDelimitedLine, nStart, nTokenEnd)
                    stToken.sToken = Trim(stToken.sToken)
                    ' A token that starts with a quote is widened to the closing quote, so spaces
                    ' inside the string do not split it. i walks zero-based from the character
                    ' after the opening quote, and Mid then covers up to the closing quote. A
                    ' one-character string followed directly by ) also takes the bracket. The next
                    ' token is assumed to start two characters after the closing quote.
                    If Left(stToken.sToken, 1) = """" Then
                        'get the next speech mark
                        i = nStart
                        While szDelimitedLine(i) <> """"
                            i = i + 1
                        End While
                        stToken.sToken = Mid(szDelimitedLine, nStart, i - nStart + 2)
                        If nStart + 2 < Len(szDelimitedLine) Then

                            If szDelimitedLine(nStart + 2) = ")" Then stToken.sToken = Mid(szDelimitedLine, nStart, i - nStart + 3)

                        End If
                        stToken.sToken = Trim(stToken.sToken)
                        nStart = i + 3
                        stToken.m_bValidToken = False
                        stToken.m_bQuoteString = True
                    Else
                        'Get the keyword
                        nStart = nStart + nTokenEnd + 1
                        ' Plain words are marked valid here, and the lookup loop below sets the
                        ' flag again for each of them.
                        stToken.m_bValidToken = True
                    End If
                Else
                    'Get the last keyword
                    stToken.sToken = Mid(szDelimitedLine, (nStart - 1), 1000)
                    stToken.sToken = Trim(stToken.sToken)
                    stToken.m_nLength = Len(szDelimitedLine) - (nStart)
                    If Left(stToken.sToken, 1) = """" Then
                        stToken.m_bValidToken = False
                        stToken.m_bQuoteString = True
                    End If

                End If
                colTokens.Add(stToken)
                stToken = New CToken(0, 0)
            Loop While nLength <> -1


            ' Writes the token list to the trace listeners for inspection. It does not change the
            ' bytes produced.
            Trace.WriteLine("==================")
            Trace.WriteLine(szDelimitedLine)
            For Each stToken In colTokens
                Trace.Write(stToken.sToken)
                Trace.Write(" ")
                If stToken.m_bValidToken Then
                    Trace.Write("Valid token")
                Else
                    Trace.Write("Invalid token")
                End If
                Trace.WriteLine("")
            Next
            Trace.WriteLine("==================")

            Dim bOK As Boolean = True
            Dim nCheckUC As Integer

            nCheckUC = 0

            ' Token 1 is the line number. From token 2 on, each word is looked up by FindToken,
            ' where -1 means no keyword and the word is written as plain characters. nCheckUC
            ' counts the words that matched.
            For i = 2 To colTokens.Count
                colTokens(i).m_bValidToken = True
                'relax the check for the conversion of lower case tokens
                If bOK And (colTokens(i).m_bQuoteString = False) Then
                    colTokens(i).nToken = m_oBasic.FindToken(colTokens(i).sToken)

                    If colTokens(i).nToken = -1 Then
                        colTokens(i).m_bValidToken = False
                    Else
                        nCheckUC = nCheckUC + 1
                    End If

                    ' The tokens after DATA, up to the next colon, are forced to plain characters
                    ' so keywords inside the data stay as text. If no colon follows, the lookup
                    ' loop ends for this line.
                    If colTokens(i).sToken = "DATA" Then
                        'need to step over the rest of the line
                        'otherwise the posssibility of a data statement
                        'with a REM in the middle of it working is screwed
                        Dim nPtr As Integer = i + 1

                        ' DATA is the last token, so there is nothing after it to step over.
                        If nPtr >= colTokens.Count Then
                            GoTo past_data
                        End If
                        While colTokens(nPtr).stoken <> ":" And nPtr < colTokens.Count
                            colTokens(nPtr).m_bValidToken = False
                            nPtr = nPtr + 1
                        End While
                        ' The lookup goes on from the colon, so statements after it are tokenised.
                        If colTokens(nPtr).sToken <> ":" Then Exit For
                        i = nPtr - 1
                    End If

                    ' After REM, bOK stays False, so every later token on the line is written as
                    ' plain characters.
                    If colTokens(i).sToken = "REM" Then
                        bOK = False
                    End If
past_data:
                    colTokens(i).m_bQuoteString = False
                    If Len(colTokens(i).sToken) > 0 Then
                        If colTokens(i).sToken(0) = """" Then
                            colTokens(i).m_bQuoteString = True
                        End If
                    End If
                Else
                    colTokens(i).m_bValidToken = False

                End If
            Next

            ' A line whose words match no keyword at all is rejected, for example 10 HELLO WORLD.
            If nCheckUC = 0 Then
                FrmMain.oTrace.TraceError("Line " + colTokens(1).sToken + " does not have any BASIC keywords or known Library Procedures")
                FrmMain.m_bPrgError = True

                Exit Sub
            End If

            ' Two zero bytes reserve the link to the next line, and their position is kept so the
            ' address can be patched in once the line's length is known. The line number follows,
            ' low byte first: 1000 gives E8 03.
            lStoreLinePtr = m_lMemPointer
            Push(0)
            Push(0)

            'Now process all the tokens
            lLinePtr = Val(colTokens(1).sToken)


            Push(LoByte(lLinePtr))
            Push(HiByte(lLinePtr))

            Dim x As Integer
            Dim szCode As String
            Dim nScreenCode As Integer
            Dim szSymbol As String

            For i = 2 To colTokens.Count

                ' For strings, GetScreenCodes returns -1 for unbalanced braces, a bad count or an
                ' unknown name, 0 when there are no braces, and 1 when it stored codes in
                ' m_stScreenCodes.
                If colTokens(i).m_bQuoteString Then
                    szCode = colTokens(i).sToken
                    nScreenCode = GetScreenCodes(colTokens(i).sToken, szCode)
                    Select Case nScreenCode
                        ' The error is flagged, but this string writes no bytes and the rest of
                        ' the line is still tokenised.
                        Case -1
                            'We have some invalid screen codes
                            FrmMain.oTrace.TraceError("Line " & CStr(lLinePtr) & " invalid screen code(s)")
                            FrmMain.m_bPrgError = True


                        ' With no braces, szCode comes back as the whole token, quotes included,
                        ' and each character code is pushed.
                        Case 0 'no screen codes
                            For x = 0 To Len(szCode) - 1
                                Push(Asc(szCode(x)))
                            Next

                        ' Each {...} group is replaced by its stored code, repeated nCount times,
                        ' taken from m_stScreenCodes in brace order. Other characters, quotes
                        ' included, go out as their character codes. "{2*name}A" gives 34, the
                        ' code twice, 65, 34.
                        Case 1 'screen codes
                            Dim nStIdx As Integer = 0

                            szSymbol = colTokens(i).sToken
                            For x = 0 To Len(szSymbol) - 1
                                If szSymbol(x) = "{" Then
                                    For nCount = 0 To m_stScreenCodes(nStIdx).nCount - 1
                                        Push(m_stScreenCodes(nStIdx).nCode)
                                    Next
                                    Do
                                        x = x + 1
                                    Loop Until szSymbol(x) = "}"
                                    nStIdx = nStIdx + 1
                                Else
                                    Push(Asc(szSymbol(x)))
                                End If
                            Next

                    End Select


                ElseIf colTokens(i).sToken = "<" Or colTokens(i).sToken = ">" Then
                    ' A < or > followed by > or = writes both token bytes and skips the second
                    ' token, so <> and >= come out as two tokens.
                    If (i < colTokens.Count) Then
                        If colTokens(i + 1).sToken = ">" Or colTokens(i + 1).sToken = "=" Then
                            Push(colTokens(i).nToken)
                            Push(colTokens(i + 1).nToken)
                            i = i + 1
                        ElseIf colTokens(i).m_bValidToken Then
                            Push(colTokens(i).nToken)
                        Else
                            For x = 0 To Len(colTokens(i).sToken) - 1
                                Push(Asc(colTokens(i).sToken(x)))
                            Next
                        End If
                    End If

                Else

                    ' A keyword goes out as its single token byte. Anything else goes out as its
                    ' character codes, so the variable AB gives 65, 66.
                    If colTokens(i).m_bValidToken Then
                        Push(colTokens(i).nToken)
                    Else
                        For x = 0 To Len(colTokens(i).sToken) - 1
                            Push(Asc(colTokens(i).sToken(x)))
                        Next
                    End If

                End If
                ' A space byte follows a token only where the original line had a space right
                ' after it, searching from nTokenStart.
                If SpaceAfterToken(colTokens(i).sToken, nTokenStart, szOrigLine) Then
                    Push(32)
                End If


                ' nTokenStart moves past where this token stands in the line, so a short token
                ' is not found again inside an earlier word.
                nTokenStart = Math.Max(InStr(nTokenStart, szOrigLine, colTokens(i).sToken, CompareMethod.Text), nTokenStart) + Len(colTokens(i).sToken)

            Next

            'mark the end of the line
            Push(0)

            'Calculate & save the next line address
            nNextToken = My.Settings.cfgCodeBase + m_lMemPointer + 1

            ' The link is cfgCodeBase + m_lMemPointer + 1. With a base setting of 2048 and
            ' m_lMemPointer at 12 after the terminator, it is 2061, which is where m_byMemory(12)
            ' sits once the image is placed at 2049.
            m_byMemory(lStoreLinePtr) = LoByte(nNextToken)
            m_byMemory(lStoreLinePtr + 1) = HiByte(nNextToken)

        Catch ex As Exception
            ' Any exception is reported as a trace error and flags the program. Bytes already
            ' pushed for this line stay in m_byMemory.
            FrmMain.oTrace.TraceError("General Exception in cC64Prg : " & ex.ToString)
            FrmMain.m_bPrgError = True

        End Try

    End Sub

    ''' <summary>
    ''' Replaces each constant name from m_oBasic.m_cConstants with its value, ignoring case. The
    ''' first quoted string and the text from the first rem onward are left alone. With a constant
    ''' MAXX valued 39, 10 X=MAXX:PRINT "MAXX" becomes 10 X=39:PRINT "MAXX".
    ''' </summary>
    Private Function UpdateLineWithConstants(szLine As String) As String
        Dim szSingleQuotes As String
        Dim szSingleQuoteHash As String
        Dim szREM As String
        Dim bQuotes As Boolean
        Dim bREM As Boolean
        Dim nPos As Integer
        Dim nPos2 As Integer

        Dim szReturn As String

        szReturn = szLine
        szSingleQuotes = ""
        szSingleQuoteHash = "####222####"   'this shouldn't be in the code!
        szREM = ""
        bQuotes = False
        bREM = False

        ' The first quoted string is swapped for a marker and put back after substitution. Only
        ' this one string is masked.
        nPos = InStr(szReturn, """", CompareMethod.Text)
        If nPos > 0 Then
            nPos2 = InStr(nPos + 1, szReturn, """", CompareMethod.Text)
            szSingleQuotes = Mid(szReturn, nPos, nPos2 + 1 - nPos)
            szReturn = Left(szReturn, nPos - 1) + szSingleQuoteHash + Right(szReturn, Len(szReturn) - nPos2)
            bQuotes = True
        End If

        ' Everything from the first rem, matched in any case, is cut off and appended back
        ' unchanged at the end.
        nPos = InStr(szReturn, "rem", CompareMethod.Text)
        If nPos > 0 Then
            szREM = Right(szReturn, Len(szReturn) - nPos + 1)
            szReturn = Left(szReturn, nPos - 1)
            bREM = True
        End If

        Dim tc As tConstant
        For Each tc In m_oBasic.m_cConstants
            szReturn = Replace(szReturn, tc.sConstant, tc.sValue, 1, -1, CompareMethod.Text)
        Next

        If bQuotes Then
            szReturn = Replace(szReturn, szSingleQuoteHash, szSingleQuotes, 1, -1, CompareMethod.Text)
        End If
        If bREM Then
            szReturn = szReturn & szREM
        End If
        Return szReturn
    End Function

    ''' <summary>
    ''' Spaces a line out so TokeniseLine can split it on spaces. Strings, DATA items and REM text
    ''' are swapped for markers first so their content is not touched. The rest is upper-cased and
    ''' padded around the pairs from m_oBasic's hash and token list. The markers are then put back
    ''' and runs of spaces shortened.
    ''' </summary>
    Private Function DelimitLine(ByVal szLine As String) As String

        Dim bFoundFirstDigit As Boolean
        Dim i As Integer
        Dim bRem As Boolean

        Dim szDelimitedLine As String

        Dim nStart As Integer
        Dim nEnd As Integer
        Dim nTokenStart As Integer

        Dim nPrintCount As Integer

        Dim szPrintString(10) As String
        Dim nLength As Integer
        Dim pReplaceString(10) As String
        Dim pReplaceWith(10) As String 'Work array to replace function
        Dim nReplaceCount As Integer

        Dim szEndOfLine As String
        Dim szREM As String = ""
        Dim sToken As String
        Dim sHash As String
        Dim bTemp As Boolean
        Dim szTokenSpace As String

        sToken = ""
        sHash = ""


        szEndOfLine = "zzz#z#zzz"
        bRem = False
        szDelimitedLine = szLine

        ' Puts a space after the leading digits of the line number, so 10PRINT becomes 10 PRINT.
        ' Only the first five characters are examined, so a five-digit number gets no space from
        ' this loop.
        i = 0
        While i < 5 And Not bFoundFirstDigit
            If IsNumeric(szDelimitedLine(i)) = True Then
                i = i + 1
            Else
                szDelimitedLine = InsertSpace(szDelimitedLine, i)
                bFoundFirstDigit = True
            End If
        End While

        ' For PRINT TAB and PRINT SPC, a space is forced after the first ) in the line: 10 PRINT
        ' TAB(5)X becomes 10 PRINT TAB(5) X. A matching line with no ) is reported as a syntax
        ' error and returned unchanged.
        If Not InStr(1, szDelimitedLine, "PRINT TAB", CompareMethod.Text) = 0 Or
            Not InStr(1, szDelimitedLine, "PRINTTAB", CompareMethod.Text) = 0 Or
            Not InStr(1, szDelimitedLine, "PRINTSPC", CompareMethod.Text) = 0 Or
            Not InStr(1, szDelimitedLine, "PRINT SPC", CompareMethod.Text) = 0 Then
            i = 1
            While i <= Len(szDelimitedLine)
                If Mid(szDelimitedLine, i, 1) = ")" Then
                    If Mid(szDelimitedLine, i + 1, 1) = Chr(32) Or i = Len(szDelimitedLine) Then Exit While
                    szDelimitedLine = InsertSpace(szDelimitedLine, i)
                    Exit While
                End If
                i = i + 1
                If i > Len(szDelimitedLine) Then
                    FrmMain.oTrace.TraceError("Line """ & szDelimitedLine & """ syntax error")
                    FrmMain.m_bPrgError = True

                    DelimitLine = szDelimitedLine
                    Exit Function
                End If
            End While
        End If

        nStart = 0
        nTokenStart = 1
        nPrintCount = 0

        ' Each quoted string is replaced by its numbered placeholder from m_sPrintHashes, and the
        ' search restarts at 1 because the placeholder has no quotes. cfgQuotesUCase upper-cases
        ' the saved copy, and Replace still finds the original because the comparison ignores
        ' case.
        Do
            nEnd = InStr(nTokenStart, szDelimitedLine, """", CompareMethod.Text)
            If nEnd <> 0 Then
                nTokenStart = nEnd
                nLength = InStr(nTokenStart + 1, szDelimitedLine, """", CompareMethod.Text)
                szPrintString(nStart) = Mid(szDelimitedLine, nTokenStart, (nLength - nTokenStart + 1))
                If My.Settings.cfgQuotesUCase Then szPrintString(nStart) = szPrintString(nStart).ToUpper
                szDelimitedLine = Replace(szDelimitedLine, szPrintString(nStart), m_sPrintHashes(nStart), 1, -1, CompareMethod.Text)
                nTokenStart = 1
                nPrintCount = nPrintCount + 1
                nStart = nStart + 1
            End If
        Loop While nEnd <> 0

        'get rid of any REMs
        nEnd = InStr(nTokenStart, szDelimitedLine, "REM", CompareMethod.Text)
        ' Everything after the first REM becomes one end marker, and cfgCommentUCase decides
        ' whether the comment is put back upper-cased. Replace swaps every occurrence of that text
        ' in the line.
        If nEnd <> 0 Then
            nTokenStart = nEnd
            szREM = Mid(szDelimitedLine, nTokenStart + 3, 1000)
            If My.Settings.cfgCommentUCase Then szREM = szREM.ToUpper
            szDelimitedLine = Replace(szDelimitedLine, szREM, szEndOfLine, 1, -1, CompareMethod.Text)
            bRem = True
        End If

        ' Markers for up to ten DATA segments. They are inserted after the upper-casing and put
        ' back later with a case-insensitive search.
        pReplaceString(0) = "ccc#a#ccc"
        pReplaceString(1) = "ccc#b#ccc"
        pReplaceString(2) = "ccc#c#ccc"
        pReplaceString(3) = "ccc#d#ccc"
        pReplaceString(4) = "ccc#e#ccc"
        pReplaceString(5) = "ccc#f#ccc"
        pReplaceString(6) = "ccc#g#ccc"
        pReplaceString(7) = "ccc#h#ccc"
        pReplaceString(8) = "ccc#i#ccc"
        pReplaceString(9) = "ccc#j#ccc"

        ' From here on the line is upper-case. The string placeholders hold no letters, and the
        ' REM marker is still found later because the restore ignores case.
        szDelimitedLine = szDelimitedLine.ToUpper

        nStart = 0
        nReplaceCount = 0
        nTokenStart = 1
        Do
            ' Each DATA segment, from five characters after its D up to the next colon or the end
            ' of the line, is swapped for a marker so keyword padding cannot split its items. 10
            ' DATA 1,2:PRINT becomes 10 DATA ccc#a#ccc:PRINT.
            nEnd = InStr(nTokenStart, szDelimitedLine, "DATA", CompareMethod.Text)
            If nEnd <> 0 Then
                nTokenStart = nEnd
                nLength = InStr(nTokenStart + 5, szDelimitedLine, ":", CompareMethod.Text)
                If nLength <> 0 Then
                    pReplaceWith(nStart) = Mid(szDelimitedLine, (nTokenStart + 5), nLength - nTokenStart - 5)
                Else
                    pReplaceWith(nStart) = Mid(szDelimitedLine, (nTokenStart + 5), 1000)
                    nEnd = 0
                End If
                szDelimitedLine = Replace(szDelimitedLine, pReplaceWith(nStart), pReplaceString(nStart), 1, -1, CompareMethod.Text)
                nTokenStart = nLength + 1
                nReplaceCount = nReplaceCount + 1
                nStart = nStart + 1
            End If
        Loop Until nEnd = 0

        'this turned out to be both a blessing and a curse, but I can't figure out 
        'why it still goes wrong. Need to re-think it. It's stll going wrong - 
        'after all this delimits the parts of the line and doesn't completely 
        'delimit it

        m_oBasic.GetFirstHashAndToken(sHash, sToken)
        ' Each pair from m_oBasic is applied in turn: every occurrence of the first string becomes
        ' the second string with a space on each side. The pass ends when GetNextHashAndToken
        ' returns True, and the pair set by that call is not applied.
        Do
            szTokenSpace = " " + sToken + " "
            szDelimitedLine = Replace(szDelimitedLine, sHash, szTokenSpace, 1, -1, CompareMethod.Text)
            bTemp = m_oBasic.GetNextHashAndToken(sHash, sToken)
        Loop Until bTemp

        'do the second pass in case replacing a token with a hash
        'overwrote another token
        m_oBasic.GetFirstHashAndToken(sHash, sToken)
        ' Walks the same pairs again, replacing each pair's second string with its first, padded
        ' with spaces.
        Do
            szTokenSpace = " " + sHash + " "
            szDelimitedLine = Replace(szDelimitedLine, sToken, szTokenSpace, 1, -1, CompareMethod.Text)
            bTemp = m_oBasic.GetNextHashAndToken(sHash, sToken)
        Loop Until bTemp

        ' Two passes shorten runs of up to four spaces to one: four become two, then one.
        szDelimitedLine = Replace(szDelimitedLine, "  ", " ", 1, -1, CompareMethod.Text)
        szDelimitedLine = Replace(szDelimitedLine, "  ", " ", 1, -1, CompareMethod.Text)

        'hack to fix the SPC & TAB token(s)
        szDelimitedLine = Replace(szDelimitedLine, "TAB (", "TAB(", 1, -1, CompareMethod.Text)
        ' TAB( and SPC( are joined back to their bracket after the padding separated them.
        szDelimitedLine = Replace(szDelimitedLine, "SPC (", "SPC(", 1, -1, CompareMethod.Text)

        ' The strings, the DATA items and the REM text are put back. The REM text gets a space on
        ' each side.
        For i = 0 To nPrintCount - 1
            szDelimitedLine = Replace(szDelimitedLine, m_sPrintHashes(i), szPrintString(i), 1, -1, CompareMethod.Text)
        Next

        For i = 0 To nReplaceCount - 1
            szDelimitedLine = Replace(szDelimitedLine, pReplaceString(i), pReplaceWith(i), 1, -1, CompareMethod.Text)
        Next

        If bRem Then
            szTokenSpace = " " + szREM + " "
            szDelimitedLine = Replace(szDelimitedLine, szEndOfLine, szTokenSpace, 1, -1, CompareMethod.Text)
        End If

        ' Trim removes the leading and trailing spaces, including the one after a restored
        ' comment.
        DelimitLine = Trim(szDelimitedLine)

    End Function

    ''' <summary>
    ''' Inserts a space after the first nPos characters unless the character at zero-based nPos is
    ''' already a space, so ("10PRINT", 2) gives "10 PRINT". DelimitLine also passes the one-based
    ''' position of ), which puts the space right after the bracket.
    ''' </summary>
    Private Function InsertSpace(ByVal szLine As String, ByVal nPos As Integer) As String
        Dim szFirstHalf As String
        Dim szSecondHalf As String
        If szLine(nPos) = " " Then
            InsertSpace = szLine
            Exit Function
        End If
        szFirstHalf = Left(szLine, nPos)
        szSecondHalf = Right(szLine, Len(szLine) - nPos)
        InsertSpace = szFirstHalf + " " + szSecondHalf
    End Function

    ''' <summary>
    ''' Finds sToken in the original line from one-based nStart, ignoring case, and reports whether
    ''' the next character is a space. An empty token gives False. An exception is traced and the
    ''' function then returns its default, False.
    ''' </summary>
    Function SpaceAfterToken(ByVal sToken As String, ByVal nStart As Integer, ByVal sOrigLine As String) As Boolean
        Dim nIdx As Integer
        Dim szChar As String

        Try
            If sToken = "" Then
                Return False
            End If
            nIdx = InStr(nStart, sOrigLine, sToken, CompareMethod.Text)
            szChar = Mid(sOrigLine, nIdx + Len(sToken), 1)
            If szChar = " " Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            FrmMain.oTrace.TraceError("General Exception in cC64Prg : " & ex.ToString)

        End Try
    End Function

    ''' <summary>
    ''' Parses the {...} groups of a quoted token, where each group may carry a count, as {3*name}
    ''' or {name*3}. The name, wrapped in braces again, is looked up by m_oBasic.GetScreenCode and
    ''' stored with its count in m_stScreenCodes. Returns -1 on unbalanced braces, a bad count or an
    ''' unknown name, 1 if any group was found, and 0 otherwise.
    ''' </summary>
    Public Function GetScreenCodes(ByVal sLine As String, ByRef sPrint As String) As Integer

        Dim bCodes As Boolean = False
        Dim nReturn As Integer
        Dim nQuote As Integer
        Dim nCount As Integer = 0
        Dim nIdx As Integer
        Dim nStartIdx As Integer
        Dim nSearch As Integer
        Dim szCode As String
        Dim nCode As Integer
        Dim szDisplay As String

        ' Braces are balanced by count only, over positions 1 to Len - 1, so the last character,
        ' normally the closing quote, is not examined.
        For nIdx = 1 To Len(sLine) - 1
            If Mid(sLine, nIdx, 1) = "{" Then
                nCount = nCount + 1
            ElseIf Mid(sLine, nIdx, 1) = "}" Then
                nCount = nCount - 1
            End If
        Next
        If nCount <> 0 Then
            Return -1
        End If

        ' Filling restarts for every token, so m_stScreenCodes only describes the latest string.
        m_nScreenCodeIndex = 0

        For nIdx = 1 To Len(sLine) - 1
            If Mid(sLine, nIdx, 1) = "{" Then
                bCodes = True
                nStartIdx = nIdx
                nSearch = nIdx
                While Mid(sLine, nSearch, 1) <> "}"
                    nSearch = nSearch + 1
                End While
                ' szCode is the text between the braces, such as 2*name from {2*name}.
                szCode = Mid(sLine, nStartIdx + 1, nSearch - nStartIdx - 1)
                nQuote = InStr(szCode, "*", CompareMethod.Text)
                If nQuote <> 0 Then
                    If (Not IsNumeric(nQuote - 1) And Not IsNumeric(nQuote + 1)) Then
                        Trace.WriteLine("error -1")
                        Return -1
                    Else
                        ' A leading digit means the count is written first; otherwise it is
                        ' written after the *.
                        If IsNumeric(szCode(0)) Then
                            If DecodeLeftMultiplier(szCode) Then
                                szCode = m_szScreenCode
                                szDisplay = CStr(m_nMultiplier)
                            Else
                                Trace.WriteLine("error -1")
                                Return -1
                            End If
                        Else
                            If DecodeRightMultiplier(szCode) Then
                                szCode = m_szScreenCode
                                szDisplay = CStr(m_nMultiplier)
                            Else
                                Trace.WriteLine("error -1")
                                Return -1
                            End If
                        End If
                    End If

                Else
                    ' A group without * stands for one copy of the code.
                    szDisplay = CStr(1)
                    nQuote = 1
                End If

                szCode = "{" + szCode + "}"
                ' The name in braces, such as {name}, is what GetScreenCode looks up, and -1 means
                ' the name is unknown.
                nCode = m_oBasic.GetScreenCode(szCode)
                If nCode = -1 Then
                    Return -1
                End If
                m_stScreenCodes(m_nScreenCodeIndex).nCode = CByte(nCode)
                m_stScreenCodes(m_nScreenCodeIndex).nCount = CInt(szDisplay)

                m_nScreenCodeIndex = m_nScreenCodeIndex + 1
                ' nIdx jumps to the closing brace, and the For step then moves past it.
                nIdx = nSearch
            End If
        Next

        ' nSearch still holds the position of the last }, so sPrint gets the text after it. With
        ' no braces nSearch is 0, and the whole token is returned.
        sPrint = Right(sLine, Len(sLine) - nSearch)

        If bCodes Then
            nReturn = 1
        Else
            nReturn = 0
        End If
        Return nReturn

    End Function

    ''' <summary>
    ''' Handles a count written first, as in 12*name. m_szScreenCode gets the text after the *
    ''' (name) and m_nMultiplier the leading digits (12). Always returns True.
    ''' </summary>
    Private Function DecodeLeftMultiplier(ByVal szCode As String) As Boolean
        Dim i As Integer
        Dim szNumber As String = ""

        i = InStr(szCode, "*", CompareMethod.Text)

        m_szScreenCode = Right(szCode, Len(szCode) - i)

        i = 0
        While IsNumeric(szCode(i))
            szNumber = szNumber & szCode(i)
            i = i + 1
            If i = Len(szCode) Then
                Exit While
            End If
        End While
        m_nMultiplier = CInt(Val(szNumber))

        Return True
    End Function

    ''' <summary>
    ''' Handles a count written last, as in name*12. m_szScreenCode gets the text before the *. i,
    ''' the one-based position of *, used as a zero-based index points just past it, so the digits
    ''' there give 12. A * at the very end returns False. A non-digit after it gives a count of 0,
    ''' and TokeniseLine then pushes no bytes for that code.
    ''' </summary>
    Private Function DecodeRightMultiplier(ByVal szCode As String) As Boolean
        Dim i As Integer
        Dim szNumber As String = ""

        i = InStr(szCode, "*", CompareMethod.Text)
        m_szScreenCode = Left(szCode, i - 1)

        If i < Len(szCode) Then
            While IsNumeric(szCode(i))
                szNumber = szNumber & szCode(i)
                i = i + 1
                If i = Len(szCode) Then
                    Exit While
                End If
            End While
            m_nMultiplier = CInt(Val(szNumber))
        Else

            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns 1 when line numbers strictly increase. Otherwise it returns the negated first number
    ''' not above its predecessor, e.g. 10, 20, 15 gives -15 and 10, 10 gives -10. Lines whose Val
    ''' is not positive, such as "!" comments and blanks, are skipped.
    ''' </summary>
    Public Function CheckLineNumberSequence(ByVal sLines() As String) As Integer
        Dim nIdx, nLines As Integer
        ' nCheck starts at -1 so the first numbered line passes. Val reads only the leading number
        ' of each line.
        Dim nCheck As Integer = -1
        Dim nReturn As Integer

        nReturn = 1
        nLines = sLines.GetUpperBound(0) + 1

        For nIdx = 0 To nLines - 1
            If (Not Trim(sLines(nIdx)) = "" And Val(sLines(nIdx)) > 0) Then
                If Val(sLines(nIdx)) > nCheck Then
                    nCheck = Val(sLines(nIdx))
                Else
                    nReturn = (Val(sLines(nIdx)) * -1)
                    Exit For
                End If
            End If
        Next

        Return nReturn

    End Function

    ''' <summary>
    ''' Rejects IF with none of THEN, GOTO or GOSUB, and THEN without IF; every other combination
    ''' passes. 10 IF A=1 PRINT fails, while 10 IF A=1 GOTO 50 and 10 GOSUB 100 pass. The words are
    ''' found as plain case-insensitive substrings, so IF inside a longer name also counts.
    ''' </summary>
    Public Function CheckIfThenGotoGosub(ByVal szLine As String) As Boolean
        Dim szDelimitedLine As String

        Dim nPos As Integer
        Dim nEnd As Integer

        Dim nIf As Integer
        Dim nThen As Integer
        Dim nGoto As Integer
        Dim nGosub As Integer
        Dim bReturn As Boolean

        szDelimitedLine = szLine

        ' Every quoted string is cut out, quotes included, one pair at a time. This pairing relies
        ' on the even quote count that TokeniseLine checks before calling.
        nPos = InStr(szDelimitedLine, """", CompareMethod.Text)
        While nPos > 0
            nEnd = InStr(nPos + 1, szDelimitedLine, """", CompareMethod.Text)
            szDelimitedLine = Left(szDelimitedLine, nPos - 1) + Right(szDelimitedLine, Len(szDelimitedLine) - nEnd)
            nPos = InStr(szDelimitedLine, """", CompareMethod.Text)
        End While

        'need to find where comments start (rem statement)
        nPos = InStr(szDelimitedLine, "rem", CompareMethod.Text)
        If nPos > 0 Then szDelimitedLine = Left(szDelimitedLine, nPos - 1)

        'need to find where data statements start ("data")
        nPos = InStr(szDelimitedLine, "data", CompareMethod.Text)
        If nPos > 0 Then szDelimitedLine = Left(szDelimitedLine, nPos - 1)

        nIf = 0
        nThen = 0
        nGoto = 0
        nGosub = 0
        bReturn = False

        nIf = InStr(szDelimitedLine, "IF", CompareMethod.Text)
        nThen = InStr(szDelimitedLine, "THEN", CompareMethod.Text)
        nGoto = InStr(szDelimitedLine, "GOTO", CompareMethod.Text)
        nGosub = InStr(szDelimitedLine, "GOSUB", CompareMethod.Text)

        If nIf > 0 And (nThen > 0 Or nGoto > 0 Or nGosub > 0) Then
            bReturn = True
        ElseIf nThen > 0 And nIf > 0 Then
            bReturn = True
        ElseIf nGoto > 0 Or nGosub > 0 Then
            bReturn = True
        ElseIf nIf = 0 And nThen = 0 And nGoto = 0 And nGosub = 0 Then
            bReturn = True
        End If

        Return bReturn
    End Function

    ''' <summary>
    ''' Handles a uselib line. The third space-separated field names a library that cLibrary.Load
    ''' must accept, and its file cfgLibPath\name.bin must exist; otherwise "Library Error" is
    ''' returned. The file's bytes go into m_byMemory at the library's start address. The returned
    ''' line keeps the line number and names the library in a REM.
    ''' </summary>
    Private Function LoadLibrary(ByVal szLine As String) As String
        Dim szReturn As String
        Dim szFile As String
        Dim stFs As FileStream
        Dim bgoing As Boolean

        Dim lBinPtr As Integer
        Dim implicitBinReader As BinaryReader
        Dim nBin As Integer
        Dim nLine As Integer
        Dim aParms As String()
        Dim oGenLibCommand As String
        Dim aLibParms As String()

        aLibParms = szLine.Split(" ")

        ' Exactly three fields are needed, as in 10 USELIB name. More or fewer fields is an error.
        If aLibParms.GetUpperBound(0) = 2 Then
            szFile = aLibParms(2)

            m_oLibrary = New cLibrary()
            If (m_oLibrary.Load(szFile)) = False Then
                Return ("Library Error")
            End If
        Else
            Return ("Library Error")
        End If

        szFile = My.Settings.cfgLibPath & "\" & szFile & ".bin"

        If File.Exists(szFile) = False Then
            Return ("Library Error")
        End If

        stFs = New FileStream(szFile, FileMode.Open, FileAccess.Read)
        implicitBinReader = New BinaryReader(stFs)
        bgoing = True
        bgoing = True

        ' Index 0 of m_byMemory is address 2049, so the file lands at StartAddress - 2049. A start
        ' of 49152 gives index 47103.
        lBinPtr = m_oLibrary.StartAddress - 2049    'start reading at 2049

        'get rid of the spacing before the basic 
        'lines and strip them out
        Try

            'ok - messy, but just read in every byte in file
            While bgoing
                ' Bytes are copied one by one until the reader hits the end of the file and
                ' throws, and the handler below turns that into the end of the loop.
                m_byMemory(lBinPtr) = implicitBinReader.ReadByte()
                lBinPtr = lBinPtr + 1
            End While
        Catch eof As EndOfStreamException
            'do nothing here - methods below pick up the catch
            bgoing = False
        End Try


        implicitBinReader.Close()
        stFs.Close()

        aParms = szLine.Split(" ")

        nBin = Val(aLibParms(0))
        oGenLibCommand = ""
        nLine = 0

        ' A library above 32767 gets only the REM. A lower one also gets POKE 55 and 56 with the
        ' low and high byte of its start address, the C64 pointer to the top of BASIC memory. A
        ' start of 20480 gives POKE 55,0 : POKE 56,80.
        If (m_oLibrary.StartAddress > 32767) Then
            'no need to poke as the address is in the upper RAM of
            'the C64
            If My.Settings.cfgUseVarBlockVar And My.Settings.cfgParamMethod = PfdMethod.PRG_VAR_BLOCK Then
                ' With cfgUseVarBlockVar on and the PRG_VAR_BLOCK parameter method, the line also
                ' assigns the library's VarBlockAddress to the variable named by cfgVarBlockVar.
                Dim szVarBlock As String
                szVarBlock = "{0} {1} = {2} : REM USING LIBRARY {3}"
                oGenLibCommand = String.Format(szVarBlock, nBin, My.Settings.cfgVarBlockVar, m_oLibrary.VarBlockAddress, m_oLibrary.Name.ToUpper)
            Else
                oGenLibCommand = String.Format("{0} REM USING LIBRARY {1}", nBin, m_oLibrary.Name.ToUpper)
            End If
        Else
            'address is in lower ram - poke it into BASIC start
            If My.Settings.cfgUseVarBlockVar And My.Settings.cfgParamMethod = PfdMethod.PRG_VAR_BLOCK Then
                Dim szVarBlock2 As String
                szVarBlock2 = "{0} POKE 55,{1} : POKE 56,{2} : {3} = {4} : REM USING LIBRARY {5}"
                oGenLibCommand = String.Format(szVarBlock2, nBin, m_oLibrary.StartAddress And 255, m_oLibrary.StartAddress >> 8, My.Settings.cfgVarBlockVar, m_oLibrary.VarBlockAddress, m_oLibrary.Name.ToUpper)
            Else
                oGenLibCommand = String.Format("{0} POKE 55,{1} : POKE 56,{2} : REM USING LIBRARY {3}", nBin, m_oLibrary.StartAddress And 255, m_oLibrary.StartAddress >> 8, m_oLibrary.Name.ToUpper)
            End If
        End If

        ' Every generated line starts with the line number, so it cannot equal the error text, and
        ' m_bUsingLibrary is set. This turns on procedure scanning for the lines tokenised after
        ' it.
        If (oGenLibCommand <> "Library Error") Then
            m_bUsingLibrary = True
        Else
            m_bUsingLibrary = False
        End If
        szReturn = oGenLibCommand

        Return szReturn
    End Function

End Class
