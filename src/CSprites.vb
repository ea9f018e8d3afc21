Option Compare Text

''' <summary>
''' Option Compare Text makes every "=" and Select Case on strings in this file ignore case, so tag
''' names such as "sdata" or "DATA" match either way. Sprites are addressed by 1-based position in
''' m_oSpritesColl, not by any key.
''' </summary>
Public Class CSprites

    ' array to hold sprites
    Public m_oSpritesColl As New Collection
    ' single sprite to use as copy/paste buffer
    Private m_oSpriteBuffer As New CSprite(99, "copyBuffer", True, False)

    ' delete all the sprites from the collection
    Public Sub DeleteAllSprites()
        Dim nSpriteID As Integer

        ' The loop bound is read once, and removing position 1 shifts the rest down, so Count
        ' removals empty the collection.
        For nSpriteID = 1 To m_oSpritesColl.Count
            m_oSpritesColl.Remove(1)
        Next

    End Sub

    ' load the sprites into the collection from a file
    Public Function LoadSprites() As Boolean
        Dim o As New OpenFileDialog    ' as opposed to save as
        Dim szFilename As String
        Dim sr As System.IO.StreamReader
        Dim szLine As String = ""
        Dim nPos As Integer

        ' init the file dialog
        ' some wierdness, it 'knows' that mydocuments is at a different location 
        ' on different OSs 
        o.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        o.Filter = "Sprite Data Files (*.spt)|*.spt"
        If o.ShowDialog(FrmMain) = Windows.Forms.DialogResult.OK Then
            szFilename = o.FileName
            sr = New System.IO.StreamReader(szFilename)
            szLine = ""

            ' ".spt" may appear anywhere in the path, not only as the extension.
            If InStr(szFilename, ".spt", CompareMethod.Text) Then
                ' detect XML etc here
                szLine = sr.ReadLine()
                sr.Close()
                ' An empty file gives Nothing here, so nothing is loaded and the function still
                ' returns True.
                If Not szLine Is Nothing Then
                    ' The format is decided by the first line only: the text header, or exactly
                    ' the declaration that SaveSprites writes.
                    If InStr(szLine, "## C64PrgGen SPRITE FILE", CompareMethod.Text) Then
                        LoadFromTextFile(szFilename)
                    Else
                        If szLine = "<?xml version=""1.0"" encoding=""utf-8""?>" Then
                            LoadFromXMLFile(szFilename)
                        Else
                            MessageBox.Show("This isn't a valid sprite file.", My.Settings.cfgAppName, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
                            Return (False)
                        End If
                    End If
                End If
            Else
                ' binary raw or basic?
                Trace.WriteLine("RAW/bin")
            End If
            sr.Close()
            Return True
        End If
    End Function

    ' Load from the ascii text format
    Public Function LoadFromTextFile(ByVal szFilename As String) As Boolean
        Dim sr As System.IO.StreamReader
        Dim szLine As String
        Dim nVersion As Integer
        Dim nPos As Integer
        Dim lData As Long
        Dim nByte As Integer
        Dim nSpriteID As Integer
        Dim bSpriteState As Boolean
        Dim bSpriteMulticolor As Boolean
        Dim szSpriteDescription As String
        Dim oSprite As CSprite

        Try
            sr = New System.IO.StreamReader(szFilename)
            ' file format is simple ascii
            szLine = ""


            ' detect version (and filetype specifier)
            szLine = sr.ReadLine()
            ' The version is the single digit after the first "V" in the header, e.g. "##
            ' C64PrgGen SPRITE FILE V2" gives 2. With no "V", InStr returns 0 and the first
            ' character is read. A non-digit makes Val return 0, which is rejected below.
            nPos = InStr(szLine, "V", CompareMethod.Text) + 1
            nVersion = Val(Mid(szLine, nPos, 1))

            ' skip any comments
            Do
                ' Comment lines start with "#". An empty line or end of file stops the skip,
                ' because Nothing equals "" in VB. The line left in szLine is the first sprite's
                ' description.
                szLine = sr.ReadLine()
                If szLine = "" Then Exit Do
            Loop While szLine(0) = "#"

            ' IDs start at 1 so they match the sprites' positions in the collection.
            nSpriteID = 1
            ' clear the old sprites
            If nVersion = 1 Or nVersion = 2 Then m_oSpritesColl.Clear()
            ' and load the lines
            Select Case nVersion
                Case 0
                    MessageBox.Show("Unknown file type.", My.Settings.cfgAppName, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
                    Return (False)

                ' A V1 record is a description line, an include flag ("True"/"False"), then 21 row
                ' values. Multicolour is always off.
                Case 1
                    ' V1 SPRITE FILE
                    Do
                        szSpriteDescription = szLine
                        bSpriteState = sr.ReadLine()
                        oSprite = New CSprite(nSpriteID, szSpriteDescription, bSpriteState, False)
                        ' create new sprite here
                        For nPos = 0 To 20
                            szLine = sr.ReadLine()
                            ' Val reads only the leading number, so trailing text on a row line is
                            ' ignored and a blank line gives 0.
                            lData = Val(szLine)
                            oSprite.SetData(nPos, lData)
                        Next
                        m_oSpritesColl.Add(oSprite)
                        nSpriteID = nSpriteID + 1
                        szLine = sr.ReadLine()
                        If szLine Is Nothing Then Exit Do
                    Loop

                ' A V2 record adds a multicolour flag line after the include flag.
                Case 2
                    ' V2 SPRITE FILE
                    Do
                        szSpriteDescription = szLine
                        bSpriteState = sr.ReadLine()
                        bSpriteMulticolor = sr.ReadLine()
                        oSprite = New CSprite(nSpriteID, szSpriteDescription, bSpriteState, bSpriteMulticolor)
                        For nPos = 0 To 20
                            szLine = sr.ReadLine()
                            lData = Val(szLine)
                            oSprite.SetData(nPos, lData)
                        Next
                        m_oSpritesColl.Add(oSprite)
                        nSpriteID = nSpriteID + 1
                        szLine = sr.ReadLine()
                        If szLine Is Nothing Then Exit Do
                    Loop
            End Select
        Catch ex As Exception
            Return (False)
        Finally
            If Not sr Is Nothing Then sr.Close()
        End Try
        Return True
    End Function

    ' Load in new XML format
    Public Function LoadFromXMLFile(ByVal szFilename As String) As Boolean
        ' The resolver is cleared below so DTDs and external entities in the file are not fetched.
        Dim x As XML.XmlTextReader = New XML.XmlTextReader(szFilename)
        Dim szTag As String
        Dim szInterium As String = ""
        Dim nData As Integer
        Dim nSpriteID As Integer
        Dim poSprite As CSprite
        Dim bIncludeSprite As Boolean
        Dim bMultiColourSprite As Boolean
        Dim szSpriteDescription As String

        ' no external entities
        x.XmlResolver = Nothing

        ' nData indexes the 21 rows of the sprite being read and is reset after each sprite.
        nData = 0
        nSpriteID = 1
        ' clear the old sprites
        m_oSpritesColl.Clear()

        Try
        Do While x.Read()
            Select Case x.NodeType
                ' A sprite is committed only at </sdata>, so description, include and multi must
                ' come before sdata, as SaveSprites writes them. A flag missing from a later
                ' sprite keeps the previous sprite's value.
                Case Xml.XmlNodeType.EndElement
                    ' handle sprite_end 
                    If x.Name = "sdata" Then
                        ' this is a good place to save the data
                        poSprite.m_nSpriteNo = nSpriteID
                        poSprite.SetDescription(szSpriteDescription)
                        If bIncludeSprite Then
                            poSprite.Include()
                        Else
                            poSprite.DontInclude()
                        End If
                        poSprite.SetMultiColour(bMultiColourSprite)
                        ' finally add the thing to the collection, then finish
                        m_oSpritesColl.Add(poSprite)
                        nData = 0
                        ' next sprite
                        nSpriteID = nSpriteID + 1
                    End If
                Case Xml.XmlNodeType.Element

                    ' handle sprite_start
                    If x.Name = "sprite" Then
                        ' create a blank sprite here
                        poSprite = New CSprite(0, "", False, False)
                        szSpriteDescription = ""
                    End If
                    ' tag ready for element text

                    szInterium = x.Name
                ' Text goes to whichever element opened last. Indentation between tags arrives as
                ' whitespace nodes, not Text, so it never reaches this branch.
                Case Xml.XmlNodeType.Text

                    Select Case szInterium
                        Case "description"
                            ' handle description
                            szSpriteDescription = x.Value
                        Case "multi"
                            ' The Boolean conversion accepts "True"/"False", the form
                            ' String.Format writes for a Boolean.
                            bMultiColourSprite = x.Value
                        Case "include"
                            bIncludeSprite = x.Value
                        ' Each <data> holds one 24-bit row as a decimal number.
                        Case "data"
                            ' handle data
                            poSprite.SetData(nData, CLng(x.Value))
                            nData = nData + 1
                    End Select

            End Select
        Loop
        Finally
            x.Close()
        End Try
        Return True
    End Function
    Public Function SaveSprites() As Boolean
        Dim o As New SaveFileDialog     ' as opposed to save as
        Dim szFilename As String
        Dim sr As System.IO.StreamWriter
        Dim nSpriteID As Integer
        Dim nByte As Integer
        Dim szLine As String = "" 
        Dim oSprite As CSprite

        ' init the file dialog
        ' some weirdness, it 'knows' that mydocuments is at a different location 
        'on different OSs
        o.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        o.Filter = "Sprite Data Files (*.spt)|*.spt"
        If o.ShowDialog(FrmMain) = Windows.Forms.DialogResult.OK Then
            szFilename = o.FileName
            sr = New System.IO.StreamWriter(szFilename)
            szLine = ""

            ' The XML declaration must stay byte-for-byte the same, because LoadSprites compares
            ' the first line to it exactly. StreamWriter's default UTF-8 encoding matches the
            ' declared encoding.
            If InStr(szFilename, ".spt", CompareMethod.Text) Then

                ' file writing
                sr.WriteLine("<?xml version=""1.0"" encoding=""utf-8""?>")
                ' THIS FILE WILL CONFORM TO XML 1.0
                ' Do NOT modify unless you know what you are doing!
                sr.WriteLine("<sprites>")
                For Each oSprite In m_oSpritesColl
                    sr.WriteLine("  <sprite>")
                    szLine = String.Format("    <description>{0}</description>", System.Security.SecurityElement.Escape(oSprite.GetDescription))
                    sr.WriteLine(szLine)
                    szLine = String.Format("    <include>{0}</include>", oSprite.IsIncluded)
                    sr.WriteLine(szLine)
                    szLine = String.Format("    <multi>{0}</multi>", oSprite.GetMultiColour)
                    sr.WriteLine(szLine)
                    sr.WriteLine("    <sdata>")
                    ' data output here
                    For nByte = 0 To 20
                        ' 21 rows of 3 bytes each, matching the 24x21 C64 sprite.
                        szLine = String.Format("      <data>{0}</data>", oSprite.GetData(nByte))
                        sr.WriteLine(szLine)
                    Next
                    sr.WriteLine("    </sdata>")
                    sr.WriteLine("   </sprite>")
                Next
                sr.WriteLine("</sprites>")

            Else
                Trace.WriteLine("save bin/raw")
            End If
            sr.Close()
            Return True
        End If
    End Function

    ' add a sprite to the collection
    Public Sub AddSprite(ByVal nSpriteID As Integer)
        Dim oSprite As CSprite
        Dim szDescription As String = ""

        oSprite = New CSprite(nSpriteID, szDescription, True, False)

        ' nasty detail, grrr
        If m_oSpritesColl.Count = 0 Then
            ' Add with an After position throws on an empty collection, so the first sprite is
            ' appended plainly.
            m_oSpritesColl.Add(oSprite)
        Else
            ' The fourth argument is After, so the new sprite is inserted after position
            ' nSpriteID, not keyed by it.
            m_oSpritesColl.Add(oSprite, , , nSpriteID)
        End If
    End Sub

    ' delete a sprite from the collection
    ' depending on where you look delete returns nothing or the count ...
    Public Function DeleteSprite(ByVal nSpriteID As Integer)
        ' Later sprites move down one position, so callers holding higher indices must adjust. The
        ' new count is returned.
        m_oSpritesColl.Remove(nSpriteID)
        Return m_oSpritesColl.Count
    End Function

    ' clear a sprite from the collection
    Public Sub ClearSprite(ByVal nSpriteID As Integer)
        m_oSpritesColl.Item(nSpriteID).Clear()
    End Sub

    ' return the sprite count
    Public Function GetNumSprites() As Integer
        Return m_oSpritesColl.Count
    End Function

    ' return a sprite description
    Public Function GetSpriteDescription(ByVal nSpriteID As Integer) As String
        Return m_oSpritesColl.Item(nSpriteID).GetDescription
    End Function

    ' SET SPRITE DESCR
    Public Sub SetSpriteDescription(ByVal nSpriteID As Integer, ByVal szDescription As String)
        m_oSpritesColl.Item(nSpriteID).SetDescription(szDescription)
    End Sub

    ' return true if the point is set
    Public Function IsBitSet(ByVal nSpriteID, ByVal nXCol, ByVal nYRow) As Boolean
        Return m_oSpritesColl.Item(nSpriteID).IsBitSet(nXCol, nYRow)
    End Function

    ' set or clear a bit
    Public Sub SetBit(ByVal nSpriteID As Integer, ByVal nRow As Integer, ByVal nCol As Integer, _
        ByVal bState As Boolean)
        m_oSpritesColl.Item(nSpriteID).update(nRow, nCol, bState)
    End Sub

    ' return the sprite data as an ascii string
    Public Function GetSpriteDataString(ByVal nSpriteID As Integer, ByVal nLineStart As Integer, ByVal nInc As Integer, ByVal chON As String, ByVal chOFF As String) As String
        Return m_oSpritesColl.Item(nSpriteID).GetDataAsString(nLineStart, nInc, chON, chOFF)
    End Function
    Public Function GetSpriteDataString(ByVal nSpriteID As Integer, ByVal nLineStart As Integer, ByVal nInc As Integer, ByVal nValsPerLine As Integer) As String
        Return m_oSpritesColl.Item(nSpriteID).GetDataAsString(nLineStart, nInc, nValsPerLine)
    End Function

    ' get the current inclusion state of the sprite
    Public Function GetIncluded(ByVal nSpriteID As Integer) As Boolean
        Return m_oSpritesColl.Item(nSpriteID).IsIncluded
    End Function

    ' get the current multicolour state of the sprite
    Public Function GetMultiColour(ByVal nSpriteID As Integer) As Boolean
        Return m_oSpritesColl.Item(nSpriteID).GetMultiColour
    End Function

    ' set the current multicolour state of the sprite
    Public Sub SetMultiColour(ByVal nSpriteID As Integer, ByVal bMulticolour As Boolean)
        m_oSpritesColl.Item(nSpriteID).SetMultiColour(bMulticolour)
    End Sub

    ' set the current inclusion state of the sprite
    Public Sub SetIncluded(ByVal nSpriteID As Integer, ByVal bState As Boolean)
        If bState = True Then
            m_oSpritesColl.Item(nSpriteID).include()
        Else
            m_oSpritesColl.Item(nSpriteID).dontinclude()
        End If
    End Sub

    ' flip the sprite left to right
    Public Sub FlipLeftRight(ByVal nSpriteID As Integer)
        m_oSpritesColl.Item(nSpriteID).FlipLeftRight()
    End Sub

    ' flip the sprite up to down
    Public Sub FlipUpDown(ByVal nSpriteID As Integer)
        Me.m_oSpritesColl.Item(nSpriteID).FlipUpDown()
    End Sub

    ' shift the sprite data up one pixel 
    Public Sub ShiftUp(ByVal nSpriteID As Integer)
        m_oSpritesColl.Item(nSpriteID).ShiftUp()
    End Sub

    ' shift the sprite data down one pixel 
    Public Sub ShiftDown(ByVal nSpriteID As Integer)
        m_oSpritesColl.Item(nSpriteID).ShiftDown()
    End Sub

    ' shift the sprite data right one pixel 
    Public Sub ShiftRight(ByVal nSpriteID As Integer)
        m_oSpritesColl.Item(nSpriteID).ShiftRight()
    End Sub

    ' shift the sprite data left one pixel 
    Public Sub ShiftLeft(ByVal nSpriteID As Integer)
        m_oSpritesColl.Item(nSpriteID).ShiftLeft()

    End Sub

    ' copy the whole sprite image and to the instance buffer
    Public Sub Copy(ByVal nSpriteID As Integer)
        ' just copy all the variables across
        m_oSpriteBuffer = New CSprite(m_oSpritesColl.Item(nSpriteID))
    End Sub

    ' copy the buffer to the sprite
    Public Sub Paste(ByVal nSpriteID As Integer)
        ' Fields are copied into the existing target object rather than replacing it, so the
        ' target keeps its own sprite number.
        Dim nI As Integer
        Dim oSprite As CSprite

        ' set the description
        m_oSpritesColl.Item(nSpriteID).setdescription((m_oSpriteBuffer.GetDescription()))
        ' the display state :) 
        If m_oSpriteBuffer.IsIncluded() Then
            m_oSpritesColl.Item(nSpriteID).include()
        Else
            m_oSpritesColl.Item(nSpriteID).dontinclude()
        End If
        m_oSpritesColl.Item(nSpriteID).SetMultiColour(m_oSpriteBuffer.GetMultiColour)

        ' copy the data over
        For nI = 0 To 21
            m_oSpritesColl.Item(nSpriteID).setdata(nI, m_oSpriteBuffer.GetData(nI))
        Next

        ' profit
    End Sub

    ' store the data for a given byte
    Public Function StoreData(ByVal nSpriteID As Integer, ByVal byData As Byte) As Boolean
        ' set the specified byte
        Return (m_oSpritesColl.Item(nSpriteID).storedata(byData))
    End Function

    ' get the data for a given row
    Public Function GetData(ByVal nSpriteId As Integer, ByVal nRow As Integer) As Long
        Return m_oSpritesColl.Item(nSpriteId).GetData(nRow)
    End Function

    ' get the data for a given row as bytes
    Public Function GetDataRowAsBytes(ByVal nSpriteId As Integer, ByVal nRow As Integer, ByRef byByte1 As Byte, ByRef byByte2 As Byte, ByRef byByte3 As Byte) As Long
        Dim lResult As Long

        lResult = m_oSpritesColl.Item(nSpriteId).GetData(nRow)
        ' A row packs three bytes with the leftmost pixels in the high byte. For example, &HFF0001
        ' gives 255, 0, 1.
        byByte1 = (lResult And &HFF0000) >> 16
        byByte2 = (lResult And &HFF00) >> 8
        byByte3 = (lResult And &HFF)

        Return 0
    End Function

    ' set the data for a given row
    Public Sub SetData(ByVal nSpriteId As Integer, ByVal nRow As Integer, ByVal lData As Long)
        m_oSpritesColl.Item(nSpriteId).SetLData(nRow, lData)
    End Sub
End Class
