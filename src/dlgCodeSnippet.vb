' Keeps a library of reusable code snippets for the user to browse, edit, add, delete and insert
' into a program. On load the library comes from snippets.xml, or else from the older
' snippets.txt, or else from a default set that is first written to snippets.xml. The snippets sit
' in m_oSnippetColl, a 1-based Collection of CSnippet objects, and m_nSnippetNo holds the position
' of the one in the preview, or -1 for none. The treeview, the preview box, the delete button and
' the OK handler all read these two fields. OK first rewrites snippets.xml from the whole
' collection, then puts the previewed code on the clipboard: in program mode 1 it gets BASIC line
' numbers and resolved "!n" labels, in any other mode it is copied as it stands.
Imports System.Xml
Imports System.Xml.XPath

Public Class dlgCodeSnippet

    Dim m_oSnippet As CSnippet
    ''' <summary>
    ''' Snippets in load order, with new ones appended at the end; this order sets both the order in
    ''' the saved file and the order under each tree category, and positions start at 1.
    ''' </summary>
    Dim m_oSnippetColl As New Collection
    Dim nSnippetCount As Integer                            ' total number of snippets in the collection
    ''' <summary>
    ''' 1-based index into m_oSnippetColl of the snippet in the preview, or -1. A double-click sets
    ''' it, and Load and Delete reset it. The generators and the TextChanged handler do nothing
    ''' while it is -1.
    ''' </summary>
    Dim m_nSnippetNo As Integer
    '-------------------------------------------------------------------------------------------
    Public Property SnippetNo() As Integer
        Get
            SnippetNo = m_nSnippetNo
        End Get
        Set(ByVal value As Integer)
            m_nSnippetNo = value
        End Set
    End Property
    '-------------------------------------------------------------------------------------------
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Dim ok As Boolean
        Dim nNo As Integer

        ok = True

        ' is the starting line number numeric and between 0-65000
        nNo = CInt(Val(txtStartLine.Text))
        ' Val reads only the leading number, so "12x" gives 12 and text with no digits gives 0,
        ' which passes this check. Both checks run, so the user can see two messages in a row.
        If nNo < 0 Or nNo > 65000 Then
            MessageBox.Show("Enter a valid start line number (0-65000)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            ok = False
        End If
        ' is the increment numeric and between 1-1000
        nNo = CInt(Val(txtIncrement.Text))
        If nNo < 1 Or nNo > 1000 Then
            MessageBox.Show("Enter a valid line number increment (1-100)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            ok = False
        End If
        ' The file is saved before any code is generated, so edits, additions and deletions reach
        ' disk even if generation then fails on a bad label.
        If ok = True Then ok = WriteSnippetXMLFile()

        If ok = True Then
            If FrmMain.ProgramMode = 1 Then        ' normal snippet
                ok = GenerateSnippet()
            Else                                   ' machine code mode
                ok = GenerateMCSnippet()
            End If
        End If
        ' Setting DialogResult to OK tells the caller that the clipboard now holds the generated
        ' code to paste.
        If ok = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Closes without writing the file, so changes made to the collection in this session are not
    ''' saved.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Function GenerateSnippet() As Boolean
        'snippet has a source, destination start line number, destination increment
        'if the snippet line is blank, do nothing
        'if the snippet line starts with a "!" then execute the text to generate another line number
        'get the next line and increment the line number
        Dim sLine As String
        ' Works on the lines of the preview in two passes. The first replaces each "!n" label
        ' reference with the line number of the line that defines "!n". The second puts a line
        ' number before every non-blank line. Line i always gets nStartNo + i * Increment, with i
        ' counting blank lines too, so both passes agree on every number.
        Dim sLine1, sCode As String
        Dim sStartChar As String
        Dim i, j, k, Increment, nStartNo As Integer
        Dim bOK As Boolean
        sCode = ""                                              ' this will contain the final code after generating the target line numbers
        sStartChar = ""

        nStartNo = CInt(Val(txtStartLine.Text))                 ' assemble the various line numbers and start points
        Increment = CInt(Val(txtIncrement.Text))                ' increment value
        ' With nothing selected there is nothing to generate; the method still returns True, so OK
        ' closes the dialog with the clipboard untouched.
        If m_nSnippetNo <> -1 Then
            ' the source snippet code is held as a collection of strings
            Dim snipLines() As String                           ' strings as individual lines
            Dim NumLines As Integer                             ' number of lines in the snippet
            Dim nLabelNo As Integer                             'number of label
            Dim sTargetLabel As String                          ' full target label string !n

            snipLines = txtPreview.Lines
            ' Counts every line of the preview, blank ones included, because blank lines still use
            ' up a line number.
            NumLines = txtPreview.Lines.GetUpperBound(0) + 1

            ' count the labels in the source
            For i = 0 To NumLines - 1
                sLine = Trim(snipLines(i))                                      'remove leading and trailing spaces
                ' The search begins at the third character of the trimmed line, so a definition's
                ' leading "!" is never read as a reference. InStr gives 0 when there is no match
                ' and at least 3 when there is. Only the first "!" from that point on is handled.
                j = InStr(3, sLine, "!", CompareMethod.Binary)                  'the "!" must be at least position 3
                If j > 1 Then
                    ' found a label
                    If j < Len(sLine) - 1 Then
                        ' sLine(j) indexes Chars from 0, so with InStr's 1-based j it is the
                        ' character just after the "!". Example: "IF A THEN !2 :REM" has "!" at
                        ' 11, so the chars are "2" and " ", and Val gives 2.
                        nLabelNo = CInt(Val(sLine(j) & sLine(j + 1)))           ' next 2 chars are 2-digit label number
                    Else
                        ' Here the "!" is one of the last two characters of the line. Example: in
                        ' "GOTO !3" the "!" is at 6 of 7, so Mid reads "3" as the label.
                        nLabelNo = CInt(Val(Mid(sLine, j + 1, 1)))               ' one more char is a 1-digit label number
                    End If
                    ' Only single-digit labels 1 to 9 are accepted. "!12" gives 12 and stops
                    ' generation with nothing copied.
                    If nLabelNo < 1 Or nLabelNo > 9 Then
                        ' invalid label don't know what to do with it
                        MessageBox.Show("Labels must be numbered 1 to 9", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Return False
                    End If
                    ' The label text is rebuilt from the parsed number, and that text is what gets
                    ' searched for in definitions and replaced in the reference line.
                    sTargetLabel = "!" & nLabelNo
                    bOK = False
                    ' find the target label line number and substitute it
                    For k = 0 To NumLines - 1
                        sLine1 = snipLines(k)
                        ' Skips empty lines, because indexing character 0 of an empty string
                        ' throws.
                        If sLine1 <> "" Then
                            If sLine1(0) = "!" Then                                                 ' first char "!"
                                If sTargetLabel = "!" & sLine1(1) Then                              ' second char is the label number
                                    bOK = True
                                    ' Replace with count -1 swaps every copy of this label in the
                                    ' reference line. The edit is written into snipLines, which
                                    ' the second pass reads.
                                    snipLines(i) = Replace(snipLines(i), sTargetLabel, CStr(nStartNo + k * Increment), 1, -1, CompareMethod.Binary)
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    ' this point is reached with bOK False if the target label is undefined
                    If bOK = False Then
                        ' An undefined label stops everything: nothing goes to the clipboard and
                        ' the dialog stays open, though snippets.xml has already been rewritten.
                        MessageBox.Show("Can't find target label (" & sTargetLabel & ")", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Return (False)
                    End If
                End If
            Next
            ' transfer the code lines from the initial collection to a final text string
            For i = 0 To NumLines - 1
                ' Second pass. The line is trimmed only to test for blanks and definitions;
                ' ordinary lines are written from the untrimmed text, so their leading spaces are
                ' kept.
                sLine = Trim(snipLines(i))                                      'remove leading and trailing spaces
                If sLine <> "" Then
                    ' For a definition line the first three characters of the trimmed line are
                    ' dropped: the "!", the digit and one separator. So "!2 PRINT X" at index 3
                    ' becomes "1030 PRINT X".
                    If sLine(0) = "!" Then
                        sCode = sCode & CStr(nStartNo + i * Increment) & " " & Mid(sLine, 4) & vbCrLf
                    Else
                        ' Example: start 1000, increment 10, index 2 holding "PRINT X" gives "1020
                        ' PRINT X"; a blank line at index 1 gives no output, leaving a gap at
                        ' 1010.
                        sCode = sCode & CStr(nStartNo + i * Increment) & " " & snipLines(i) & vbCrLf
                    End If
                End If
            Next
            ' Place the result in the invisible buffer and copy-paste it into the source text
            txtSnipBuffer.Text = sCode
            ' The result reaches the caller only through the clipboard, by selecting all the text
            ' in the hidden box and copying it; Clear first removes whatever was on the clipboard
            ' before.
            txtSnipBuffer.SelectAll()
            Clipboard.Clear()
            txtSnipBuffer.Copy()

        End If
        Return (True)
    End Function
    '-------------------------------------------------------------------------------------------
    Private Function GenerateMCSnippet() As Boolean
        ' Machine code mode: the previewed text is copied as it stands, with no line numbers and
        ' no label handling.
        Dim sLine As String
        Dim sCode As String
        sCode = ""
        sLine = ""

        ' With no snippet selected the clipboard is left alone and True is still returned.
        If m_nSnippetNo <> -1 Then
            ' copy the previewed code unchanged to the clipboard
            txtSnipBuffer.Text = txtPreview.Text
            txtSnipBuffer.SelectAll()
            Clipboard.Clear()
            txtSnipBuffer.Copy()
        End If
        Return (True)
    End Function
    '-------------------------------------------------------------------------------------------
    Private Function WriteSnippetFile() As Boolean
        ' Writes the collection in the older text format: "##START##", the type as an integer, the
        ' description, the code lines, "##END##", then an empty separator line. The text reader in
        ' dlgCodeSnippet_Load expects this layout, including the separator.
        Dim sStr As String
        Dim i, nLine As Integer
        ' The relative path is resolved against the process's current directory, and the file is
        ' replaced each time.
        Dim sw As New IO.StreamWriter("snippets.txt")
        sStr = ""
        For i = 1 To m_oSnippetColl.Count
            sw.WriteLine("##START##")
            sw.WriteLine(CInt(m_oSnippetColl(i).eType))
            sw.WriteLine(m_oSnippetColl(i).sDescription)
            For nLine = 0 To m_oSnippetColl(i).nLines - 1
                sw.WriteLine(m_oSnippetColl(i).sCodeLine(nLine))
            Next
            sw.WriteLine("##END##")
            sw.WriteLine("")                                        ' separator
        Next
        sw.Close()
        Return True
    End Function
    '-------------------------------------------------------------------------------------------
    Private Function WriteSnippetXMLFile() As Boolean
        ' Replaces snippets.xml with the whole collection as snippets/snippet/(type, description,
        ' code/line), the same element names and nesting that ReadXML looks for.
        Dim sStr As String
        Dim i, nLine As Integer
        Dim settings As XmlWriterSettings = New XmlWriterSettings()
        sStr = ""

        settings.Indent = True
        settings.IndentChars = ("  ")
        ' Using disposes the writer, so the file is closed even if writing throws.
        Using w As XmlWriter = XmlWriter.Create("snippets.xml", settings)
            w.WriteStartElement("snippets")
            For i = 1 To m_oSnippetColl.Count
                w.WriteStartElement("snippet")
                ' ReadXML converts this text back with CInt, so the type must come out as a
                ' number.
                w.WriteElementString("type", m_oSnippetColl(i).eType)
                w.WriteElementString("description", m_oSnippetColl(i).sDescription)
                w.WriteStartElement("code")
                For nLine = 0 To m_oSnippetColl(i).nLines - 1
                    ' Every code line gets its own element, empty ones included, so blank lines
                    ' survive a save and reload.
                    w.WriteElementString("line", m_oSnippetColl(i).sCodeLine(nLine))
                Next
                ' The first end tag closes "code", the second closes "snippet".
                w.WriteEndElement()
                w.WriteEndElement()
            Next
            w.WriteEndElement()
            ' Flushes the buffered output before Using disposes the writer.
            w.Flush()
        End Using
        Return True
    End Function
    '-------------------------------------------------------------------------------------------
    Private Sub dlgCodeSnippet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '       read the snippet file
        Dim snip As CSnippet
        ' Resets the selection and the collection, loads snippets from the first source that
        ' exists, sets the default numbering values, then builds the tree from what was loaded.
        Dim sLine As String

        nSnippetCount = 0                       ' number of snippets defined in the snippet file
        m_nSnippetNo = -1                       ' no snippet is selected in the treeview
        m_oSnippetColl.Clear()                  ' empty the collection
        ' read all the snippets from the XML file
        If My.Computer.FileSystem.FileExists("snippets.xml") Then
            ' When snippets.xml exists, snippets.txt is never read.
            ReadXML()
        Else
            If My.Computer.FileSystem.FileExists("snippets.txt") Then
                ' Reads the older text format. Its snippets are written out as XML the next time
                ' OK saves.
                Dim sr As New System.IO.StreamReader("snippets.txt")
                sLine = ""
                sLine = sr.ReadLine
                ' In VB a String compared with Nothing is treated as "", so this loop ends at end
                ' of file and also at the first empty line read at this level.
                While sLine <> Nothing
                    snip = New CSnippet
                    If sLine = "##START##" Then     ' first symbol start of snippet
                        sLine = sr.ReadLine
                        ' Val gives 0 for a type line that is not a number.
                        snip.eType = CInt(Val(sLine))

                        sLine = sr.ReadLine
                        snip.sDescription = sLine

                        sLine = sr.ReadLine
                        While sLine <> "##END##"     ' collect lines of code until the end of the snippet
                            ' Each code line goes into the next free slot, and the count grows
                            ' with it.
                            snip.sCodeLine(snip.nLines) = sLine
                            snip.nLines += 1
                            sLine = sr.ReadLine
                        End While
                        m_oSnippetColl.Add(snip)
                        sLine = sr.ReadLine
                        ' After "##END##" the next ReadLine returns the empty separator line,
                        ' which would end the outer loop. Reading once more moves on to the next
                        ' "##START##", or to Nothing at end of file.
                        sLine = sr.ReadLine         'KLUDGE for error in snippets file
                    End If
                End While
                sr.Close()
            Else
                ' With neither file present, the default set is written as XML and then loaded
                ' through the same reader as a normal file.
                GenerateSnippetsXMLFile()
                ReadXML()                           ' load the default snippets just generated
            End If
        End If
        ' No snippet is selected yet; since m_nSnippetNo is -1, the TextChanged this raises
        ' changes nothing.
        txtPreview.Text = ""                        ' no snippet selected in the visual list


        ' Defaults that give numbers 1000, 1010, 1020 and so on when generating.
        txtStartLine.Text = "1000"                  ' default start line number
        txtIncrement.Text = "10"                    ' default increment value


        ' Line numbering and increment only apply in mode 1, so their controls are disabled in any
        ' other mode.
        If FrmMain.ProgramMode = 1 Then             ' enable/disable the code generation group
            GroupBox2.Enabled = True
        Else
            GroupBox2.Enabled = False
        End If
        ' Called last, because the tree is built from the collection loaded above.
        DisplaySnippetsInTreeView()
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub ReadXML()
        ' Streaming parse that remembers the name of the most recent start element in sNode and
        ' routes each Text node by that name. A "snippet" start tag creates a new CSnippet, and
        ' its end tag adds it to the collection.
        Dim reader As XmlTextReader
        Dim snip As CSnippet
        Dim sNode As String
        reader = New XmlTextReader("snippets.xml")
        ' DTD declarations in the file are ignored rather than processed.
        reader.DtdProcessing = DtdProcessing.Ignore
        sNode = ""
        ' read all the snippets from the XML file
        While (reader.Read())

            Select Case reader.NodeType
                Case XmlNodeType.EndElement
                    ' A snippet is added only when its end tag is reached, after all of its child
                    ' text has been read.
                    If reader.Name = "snippet" Then                             ' end of current snippet
                        m_oSnippetColl.Add(snip)
                    End If
                Case XmlNodeType.Element
                    ' sNode keeps this name until the next start element, so any text is credited
                    ' to the element opened most recently.
                    sNode = reader.Name
                    If reader.Name = "snippet" Then                             ' new snippet
                        snip = New CSnippet
                    ElseIf reader.Name = "line" Then
                        ' The slot is reserved and counted at the start tag, so an empty line
                        ' element still produces a blank code line.
                        snip.sCodeLine(snip.nLines) = ""
                        snip.nLines += 1
                    End If
                ' Whitespace between elements arrives as Whitespace nodes, not Text, so
                ' indentation is never taken as code. An empty line element gives no Text node at
                ' all, so each code line is counted at its start tag and its text filled in later.
                Case XmlNodeType.Text
                    Select Case sNode
                        Case "type"
                            ' CInt throws on a type that is not numeric, which aborts the load.
                            snip.eType = CInt(reader.Value)
                        Case "description"
                            snip.sDescription = reader.Value
                        Case "line"
                            ' Fills the slot reserved when this line element opened.
                            snip.sCodeLine(snip.nLines - 1) = reader.Value
                    End Select
            End Select
        End While
        reader.Close()
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub DisplaySnippetsInTreeView(Optional ByVal eType As Constants.SnippetTypes = Constants.SnippetTypes.snpTerm)
        ' Rebuilds the whole tree from the collection. Each snippet's eType is used directly as
        ' the index of its category, so 0 to 5 map to Sprites, Characters, Hi-Res, Sound, Misc and
        ' Machine Code in the order added below, and a type outside 0 to 5 has no category node.
        ' Node text is the description, which the double-click handler matches against.
        Dim i As Integer
        ' The tree is cleared before BeginUpdate, so clearing repaints once; the additions below
        ' repaint only at EndUpdate.
        tvSnippet.Nodes.Clear()
        tvSnippet.BeginUpdate()

        ' This will add a root node in the TreeView
        tvSnippet.Nodes.Add("Code Snippets")

        ' This will add 6 child nodes to the root node.
        tvSnippet.Nodes(0).Nodes.Add("Sprites")
        tvSnippet.Nodes(0).Nodes.Add("Characters")
        tvSnippet.Nodes(0).Nodes.Add("Hi-Res")
        tvSnippet.Nodes(0).Nodes.Add("Sound")
        tvSnippet.Nodes(0).Nodes.Add("Misc")
        tvSnippet.Nodes(0).Nodes.Add("Machine Code")

        For i = 1 To m_oSnippetColl.Count
            tvSnippet.Nodes(0).Nodes.Item(m_oSnippetColl.Item(i).eType).Nodes.Add(m_oSnippetColl.Item(i).sDescription)
        Next
        ' The default snpTerm means no category is expanded; any other value opens that category,
        ' such as the one a new snippet was just added to.
        If eType <> Constants.SnippetTypes.snpTerm Then tvSnippet.Nodes(0).Nodes.Item((eType)).Expand()

        ' The root is always expanded, so the six categories are visible.
        tvSnippet.Nodes(0).Expand()
        tvSnippet.EndUpdate()
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' Copies the new snippet's description, type and lines into a fresh CSnippet, appends it
        ' and redraws the tree. It reaches disk only when OK saves.
        Dim dlgNew As New dlgNewSnippet 'create an instance
        Dim i As Integer
        Dim snip As CSnippet

        If dlgNew.ShowDialog() = Windows.Forms.DialogResult.OK Then

            snip = New CSnippet
            snip.sDescription = dlgNew.m_oSnippet.sDescription
            snip.nLines = dlgNew.m_oSnippet.nLines
            snip.eType = dlgNew.m_oSnippet.eType
            For i = 0 To dlgNew.m_oSnippet.nLines
                snip.sCodeLine(i) = dlgNew.m_oSnippet.sCodeLine(i)
            Next
            m_oSnippetColl.Add(snip)

            ' apply the slection to the treeview
            DisplaySnippetsInTreeView(dlgNew.m_oSnippet.eType)

        End If

    End Sub
    ''' <summary>
    ''' Writes the built-in default snippets in the older text format, in the same layout that
    ''' WriteSnippetFile produces and the text reader in dlgCodeSnippet_Load expects.
    ''' </summary>
    Private Sub GenerateSnippetsFile()
        Dim sStr As String
        Dim sw As New IO.StreamWriter("snippets.txt")

        sStr = ""
        sw.WriteLine("##START##")
        ' The type is written from the SnippetTypes value, and the reader parses it back with Val.
        sw.WriteLine(Constants.SnippetTypes.snpSprites)
        sStr = "Set pointer for the Nth sprite to PTR"
        sw.WriteLine(sStr)
        sw.WriteLine("POKE(2040 + N, PTR)")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator


        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpSprites)
        sStr = "POKE data for the Nth sprite to PTR block"
        sw.WriteLine(sStr)
        sw.WriteLine("FOR G = 0 TO 62")
        sw.WriteLine("READ(H)")
        sw.WriteLine("POKE(64 * PTR + G, H)")
        sw.WriteLine("NEXT G")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator

        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpSprites)
        sStr = "Enable Nth sprite"
        sw.WriteLine(sStr)
        sw.WriteLine("REM V = 53248, START OF DISPLAY CHIP")
        sw.WriteLine("POKE(V + 21, (PEEK(V + 21)) OR 2 ^ N)")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator

        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpSprites)
        sStr = "Disable Nth sprite"
        sw.WriteLine(sStr)
        sw.WriteLine("REM V = 53248, START OF DISPLAY CHIP")
        sw.WriteLine("POKE(V + 21, (PEEK(V + 21)) AND (255 - 2 ^ N))")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator

        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpSprites)
        sStr = "Set Nth sprite to colour CR"
        sw.WriteLine(sStr)
        sw.WriteLine("REM V = 53248, START OF DISPLAY CHIP")
        sw.WriteLine("POKE(V + 39 + N, CR)")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator

        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpSprites)
        sStr = "Position Nth sprite at row Y, column X"
        sw.WriteLine(sStr)
        sw.WriteLine("REM V = 53248, START OF DISPLAY CHIP")
        sw.WriteLine("POKE(V + 2 * N + 1, Y)")
        sw.WriteLine("IF X>255 THEN OF = 1")
        sw.WriteLine("POKE V+2*N,X-256*OF")
        sw.WriteLine("IF OF = 1 THEN POKE V+16,PEEK(V+16) OR 2^N")
        sw.WriteLine("IF OF = 0 THEN POKE V+16,PEEK(V+16) AND (255-2^N)")
        sw.WriteLine("OF = 0")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator

        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpSprites)
        sStr = "Expand Nth sprite in horizontal direction"
        sw.WriteLine(sStr)
        sw.WriteLine("REM V = 53248, START OF DISPLAY CHIP")
        sw.WriteLine("POKE(V + 29, PEEK(V + 29) OR 2 ^ N)")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator

        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpSprites)
        sStr = "Contract Nth sprite in horizontal direction"
        sw.WriteLine(sStr)
        sw.WriteLine("REM V = 53248, START OF DISPLAY CHIP")
        sw.WriteLine("POKE(V + 29, PEEK(V + 29) AND (255 - 2 ^ N))")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator

        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpSprites)
        sStr = "Expand Nth sprite in vertical direction"
        sw.WriteLine(sStr)
        sw.WriteLine("REM V = 53248, START OF DISPLAY CHIP")
        sw.WriteLine("POKE(V + 23, PEEK(V + 23) OR 2 ^ N)")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator

        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpSprites)
        sStr = "Contract Nth sprite in vertical direction"
        sw.WriteLine(sStr)
        sw.WriteLine("REM V = 53248, START OF DISPLAY CHIP")
        sw.WriteLine("POKE(V + 23, PEEK(V + 23) AND (255 - 2 ^ N))")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator

        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpSprites)
        sStr = "Detect collision between sprite N and any other sprite"
        sw.WriteLine(sStr)
        sw.WriteLine("REM V = 53248, START OF DISPLAY CHIP")
        sw.WriteLine("REM 30000 IS A SUBROUTINE TO TAKE ACTION IF THE COLLISION HAPPENS")
        sw.WriteLine("IF (PEEK(V+30) AND 2^N) = 2^N THEN GOSUB 30000")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator

        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpSprites)
        sStr = "Detect collision between sprites N and S"
        sw.WriteLine(sStr)
        sw.WriteLine("REM V = 53248, START OF DISPLAY CHIP")
        sw.WriteLine("REM 30000 IS A SUBROUTINE TO TAKE ACTION IF THE COLLISION HAPPENS")
        sw.WriteLine("IF (PEEK(V+30) AND (2^N + 2^S)) = 2^N + 2^S THEN 30000")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator

        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpSprites)
        sStr = "Detect collision between sprite N and TEXT"
        sw.WriteLine(sStr)
        sw.WriteLine("REM V = 53248, START OF DISPLAY CHIP")
        sw.WriteLine("REM 30000 IS A SUBROUTINE TO TAKE ACTION IF THE COLLISION HAPPENS")
        sw.WriteLine("IF (PEEK(V+31) AND 2^N) = 2^N THEN GOSUB 30000")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator


        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpSound)
        sStr = "Clear SID chip"
        sw.WriteLine(sStr)
        sw.WriteLine("REM S = 54272, START OF SID CHIP")
        sw.WriteLine("FOR L = S TO S+24:POKE L,0:NEXT")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator


        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpMisc)
        sStr = "Produce random number between LOWER_LIMIT and UPPER_LIMIT"
        sw.WriteLine(sStr)
        sw.WriteLine("N = RND(1) * (UPPER_LIMIT - LOWER_LIMIT) + LOWER_LIMIT")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator


        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpCharacters)
        sStr = "Initialise User characters"
        sw.WriteLine(sStr)
        sw.WriteLine("PRINTCHR$(142)              :REM SWITCH TO UPPER CASE")
        sw.WriteLine("POKE52,48:POKE 56,48:CLR    :REM RESERVE MEMORY FOR CHARACTERS")
        sw.WriteLine("POKE56334,PEEK(56334)AND254 :REM TURN OFF KEYSCAN INTERRUPT TIMER")
        sw.WriteLine("POKE1,PEEK(1)AND251         :REM SWITCH IN CHARACTER")
        sw.WriteLine("FORI=0TO511:POKEI+12288,PEEK(I+53248):NEXT")
        sw.WriteLine("POKE1,PEEK(1)OR4            :REM SWITCH IN I/O")
        sw.WriteLine("POKE56334,PEEK(56334)OR1    :REM RESTART KEYSCAN INTERRUPT TIMER")
        sw.WriteLine("POKE 53272, (PEEK(53272)AND240)+12")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator


        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpHiRes)
        sStr = "Initialise Hires Screen"
        sw.WriteLine(sStr)
        sw.WriteLine("REM HI-RES INITIALISATION")
        sw.WriteLine("POKE 53265, PEEK(53265) OR 32")
        sw.WriteLine("POKE 53272, PEEK(53272) OR 8")
        sw.WriteLine("BM = 8192")
        sw.WriteLine("FOR U = BM TO BM + 7999")
        sw.WriteLine("POKE U,0")
        sw.WriteLine("NEXT U")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator


        sw.WriteLine("##START##")
        sw.WriteLine(Constants.SnippetTypes.snpHiRes)
        sStr = "Plot a point at X,Y"
        sw.WriteLine(sStr)
        sw.WriteLine("REM PLOT X,Y")
        sw.WriteLine("BY = BM + 320*INT(Y/8)+8*INT(X/8)+(Y AND 7)")
        sw.WriteLine("BT = 7 - (X AND 7)")
        sw.WriteLine("POKE BY, PEEK(BY) OR (2^BT)")
        sw.WriteLine("RETURN")
        sw.WriteLine("##END##")
        sw.WriteLine("")                                        ' separator
        sw.Close()
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub GenerateSnippetsXMLFile()
        ' Writes the built-in default snippets straight to snippets.xml as literal text. The
        ' numeric types follow the category order of the tree and of DecodeSnippetTypes: 0
        ' sprites, 1 characters, 2 hi-res, 3 sound, 4 misc.
        Dim sw As New IO.StreamWriter("snippets.xml")

        ' Chr(34) supplies the double quotes of the XML declaration. A StreamWriter opened on a
        ' path writes UTF-8, which matches the declared encoding.
        sw.WriteLine(("<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>"))
        sw.WriteLine("<snippets>")
        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>0</type>")
        sw.WriteLine("    <description>Set pointer for the Nth sprite to PTR</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>POKE(2040 + N, PTR)</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")

        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>0</type>")
        sw.WriteLine("    <description>POKE data for the Nth sprite to PTR block</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>FOR G = 0 TO 62</line>")
        sw.WriteLine("      <line>READ(H)</line>")
        sw.WriteLine("      <line>POKE(64 * PTR + G, H)</line>")
        sw.WriteLine("      <line>NEXT G</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")

        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>0</type>")
        sw.WriteLine("    <description>Enable Nth sprite</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>REM V = 53248, START OF DISPLAY CHIP</line>")
        sw.WriteLine("      <line>POKE(V + 21, (PEEK(V + 21)) OR 2 ^ N)</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")

        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>0</type>")
        sw.WriteLine("    <description>Disable Nth sprite</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>REM V = 53248, START OF DISPLAY CHIP</line>")
        sw.WriteLine("      <line>POKE(V + 21, (PEEK(V + 21)) AND (255 - 2 ^ N))</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")

        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>0</type>")
        sw.WriteLine("    <description>Set Nth sprite to colour CR</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>REM V = 53248, START OF DISPLAY CHIP</line>")
        sw.WriteLine("      <line>POKE(V + 39 + N, CR)</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")

        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>0</type>")
        sw.WriteLine("    <description>Position Nth sprite at row Y, column X</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>REM V = 53248, START OF DISPLAY CHIP</line>")
        sw.WriteLine("      <line>POKE(V + 2 * N + 1, Y)</line>")
        ' A literal ">" is allowed in XML text content, so this line needs no escaping; a "<"
        ' would have to be escaped.
        sw.WriteLine("      <line>IF X>255 THEN OF = 1</line>")
        sw.WriteLine("      <line>POKE V+2*N,X-256*OF</line>")
        sw.WriteLine("      <line>IF OF = 1 THEN POKE V+16,PEEK(V+16) OR 2^N</line>")
        sw.WriteLine("      <line>IF OF = 0 THEN POKE V+16,PEEK(V+16) AND (255-2^N)</line>")
        sw.WriteLine("      <line>OF = 0</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")

        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>0</type>")
        sw.WriteLine("    <description>Expand Nth sprite in horizontal direction</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>REM V = 53248, START OF DISPLAY CHIP</line>")
        sw.WriteLine("      <line>POKE(V + 29, PEEK(V + 29) OR 2 ^ N)</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")

        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>0</type>")
        sw.WriteLine("    <description>Contract Nth sprite in horizontal direction</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>REM V = 53248, START OF DISPLAY CHIP</line>")
        sw.WriteLine("      <line>POKE(V + 29, PEEK(V + 29) AND (255 - 2 ^ N))</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")

        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>0</type>")
        sw.WriteLine("    <description>Expand Nth sprite in vertical direction</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>REM V = 53248, START OF DISPLAY CHIP</line>")
        sw.WriteLine("      <line>POKE(V + 23, PEEK(V + 23) OR 2 ^ N)</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")

        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>0</type>")
        sw.WriteLine("    <description>Contract Nth sprite in vertical direction</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>REM V = 53248, START OF DISPLAY CHIP</line>")
        sw.WriteLine("      <line>POKE(V + 23, PEEK(V + 23) AND (255 - 2 ^ N))</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")

        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>0</type>")
        sw.WriteLine("    <description>Detect collision between sprite N and any other sprite</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>REM V = 53248, START OF DISPLAY CHIP</line>")
        sw.WriteLine("      <line>REM 30000 IS A SUBROUTINE TO TAKE ACTION IF THE COLLISION HAPPENS</line>")
        sw.WriteLine("      <line>IF (PEEK(V+30) AND 2^N) = 2^N THEN GOSUB 30000</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")

        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>0</type>")
        sw.WriteLine("    <description>Detect collision between sprites N and S</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>REM V = 53248, START OF DISPLAY CHIP</line>")
        sw.WriteLine("      <line>REM 30000 IS A SUBROUTINE TO TAKE ACTION IF THE COLLISION HAPPENS</line>")
        sw.WriteLine("      <line>IF (PEEK(V+30) AND (2^N + 2^S)) = 2^N + 2^S THEN 30000</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")

        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>0</type>")
        sw.WriteLine("    <description>Detect collision between sprite N and TEXT</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>REM V = 53248, START OF DISPLAY CHIP</line>")
        sw.WriteLine("      <line>REM 30000 IS A SUBROUTINE TO TAKE ACTION IF THE COLLISION HAPPENS</line>")
        sw.WriteLine("      <line>IF (PEEK(V+31) AND 2^N) = 2^N THEN GOSUB 30000</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")


        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>3</type>")
        sw.WriteLine("    <description>Clear SID chip</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>REM S = 54272, START OF SID CHIP</line>")
        sw.WriteLine("      <line>FOR L = S TO S+24:POKE L,0:NEXT</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")


        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>4</type>")
        sw.WriteLine("    <description>Produce random number between LOWER_LIMIT and UPPER_LIMIT</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>N = RND(1) * (UPPER_LIMIT - LOWER_LIMIT) + LOWER_LIMIT</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")


        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>1</type>")
        sw.WriteLine("    <description>Initialise User characters</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>PRINTCHR$(142)              :REM SWITCH TO UPPER CASE</line>")
        sw.WriteLine("      <line>POKE52,48:POKE 56,48:CLR    :REM RESERVE MEMORY FOR CHARACTERS</line>")
        sw.WriteLine("      <line>POKE56334,PEEK(56334)AND254 :REM TURN OFF KEYSCAN INTERRUPT TIMER</line>")
        sw.WriteLine("      <line>POKE1,PEEK(1)AND251         :REM SWITCH IN CHARACTER</line>")
        sw.WriteLine("      <line>FORI=0TO511:POKEI+12288,PEEK(I+53248):NEXT</line>")
        sw.WriteLine("      <line>POKE1,PEEK(1)OR4            :REM SWITCH IN I/O</line>")
        sw.WriteLine("      <line>POKE56334,PEEK(56334)OR1    :REM RESTART KEYSCAN INTERRUPT TIMER</line>")
        sw.WriteLine("      <line>POKE 53272, (PEEK(53272)AND240)+12</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")

        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>2</type>")
        sw.WriteLine("    <description>Initialise Hires Screen</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>REM HI-RES INITIALISATION</line>")
        sw.WriteLine("      <line>POKE 53265, PEEK(53265) OR 32</line>")
        sw.WriteLine("      <line>POKE 53272, PEEK(53272) OR 8</line>")
        sw.WriteLine("      <line>BM = 8192</line>")
        sw.WriteLine("      <line>FOR U = BM TO BM + 7999</line>")
        sw.WriteLine("      <line>POKE U,0</line>")
        sw.WriteLine("      <line>NEXT U</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")

        sw.WriteLine("  <snippet>")
        sw.WriteLine("    <type>2</type>")
        sw.WriteLine("    <description>Plot a point at X,Y</description>")
        sw.WriteLine("    <code>")
        sw.WriteLine("      <line>REM PLOT X,Y</line>")
        sw.WriteLine("      <line>BY = BM + 320*INT(Y/8)+8*INT(X/8)+(Y AND 7)</line>")
        sw.WriteLine("      <line>BT = 7 - (X AND 7)</line>")
        sw.WriteLine("      <line>POKE BY, PEEK(BY) OR (2^BT)</line>")
        sw.WriteLine("      <line>RETURN</line>")
        sw.WriteLine("    </code>")
        sw.WriteLine("  </snippet>")

        ' Closes the root element opened at the top; the file must end here for ReadXML to read it
        ' as well-formed.
        sw.WriteLine("</snippets>")
        sw.Close()
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub tvSnippet_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvSnippet.MouseDoubleClick
        ' Finds the snippet whose description matches the selected node's text and shows its lines
        ' in the preview. Root and category nodes match nothing, so they leave m_nSnippetNo at -1
        ' with an empty preview. With duplicate descriptions, the earliest one in the collection
        ' is always the one selected.
        Dim i, j As Integer
        Dim sText As String
        Dim tNode As New TreeNode
        sText = ""

        tNode = tvSnippet.SelectedNode
        If tNode IsNot Nothing Then
            For j = 1 To m_oSnippetColl.Count
                If tNode.Text = m_oSnippetColl(j).sDescription Then
                    ' a snippet was selected
                    m_nSnippetNo = j
                    ' set the contents of the form fields from the selected snippet
                    For i = 0 To m_oSnippetColl(j).nLines - 1
                        ' Lines are joined with CrLf and no trailing newline, so the preview has
                        ' exactly nLines lines.
                        sText = sText + m_oSnippetColl(j).sCodeLine(i)
                        If i < m_oSnippetColl(j).nLines - 1 Then
                            sText += (vbCrLf)
                        End If
                    Next
                    ' Setting Text raises TextChanged, but the preview is not focused here, so the
                    ' collection is not rewritten.
                    txtPreview.Text = sText
                    btnDelete.Enabled = True
                    Exit For
                Else
                    ' Runs for every non-matching snippet before the match, and a later match
                    ' overrides it; if nothing matches, it leaves the cleared state.
                    m_nSnippetNo = -1
                    txtPreview.Text = ""
                    btnDelete.Enabled = False
                End If
            Next
        Else
            m_nSnippetNo = -1
        End If
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub txtPreview_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPreview.TextChanged
        ' get the changes to the code as the Preview is edited
        Dim i As Integer

        ' Copies edits back only while the user is typing in the preview; programmatic Text
        ' changes happen without focus and are skipped.
        If m_nSnippetNo <> -1 And txtPreview.Focused Then
            ' The stored line count is reset to the preview's current count, so lines deleted in
            ' the preview are dropped from the snippet.
            m_oSnippetColl(m_nSnippetNo).nLines = txtPreview.Lines.GetUpperBound(0) + 1
            For i = 0 To m_oSnippetColl(m_nSnippetNo).nLines - 1
                m_oSnippetColl(m_nSnippetNo).sCodeLine(i) = txtPreview.Lines(i)
            Next
        End If
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Function DecodeSnippetTypes(ByVal sLine As Object) As Object
        ' Maps a category name to its number in the 0 to 4 order used by the tree; any other name
        ' returns 0, the Integer default.
        Dim nSnippetType As Integer
        Select Case sLine
            Case "snpSprites"
                nSnippetType = 0
            Case "snpCharacters"
                nSnippetType = 1
            Case "snpHiRes"
                nSnippetType = 2
            Case "snpSound"
                nSnippetType = 3
            Case "snpMisc"
                nSnippetType = 4
        End Select
        Return (nSnippetType)
    End Function

    '-------------------------------------------------------------------------------------------
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Does nothing when no snippet is selected.
        If m_nSnippetNo <> -1 Then
            If MessageBox.Show("Delete the selected snippet?", My.Settings.cfgAppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Removing from a Collection shifts later snippets down one position, so
                ' m_nSnippetNo is reset below, leaving no index that points at the wrong snippet.
                m_oSnippetColl.Remove(m_nSnippetNo)
                btnDelete.Enabled = False
                txtPreview.Text = ""

                m_nSnippetNo = -1                       ' no snippet is selected in the treeview

                ' The tree is rebuilt with every category collapsed. The deletion reaches disk
                ' only when OK saves.
                DisplaySnippetsInTreeView()
            End If
        End If
    End Sub

    '-------------------------------------------------------------------------------------------
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The first value is overwritten at once; help opens at the keyword index on the "Code
        ' Snippet" entry of the application's help file.
        Dim eType As HelpNavigator = HelpNavigator.TableOfContents
        eType = HelpNavigator.KeywordIndex
        Help.ShowHelp(Me, "C64PrgGen.chm", eType, "Code Snippet")
    End Sub
End Class
