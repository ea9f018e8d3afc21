Option Compare Text

''' <summary>
''' The most recently used files, shown as numbered items at the foot of the File menu (above its
''' last item) and kept across runs under the application name.
''' </summary>
Public Class MruList

    ''' <summary>
    ''' Raised after a clicked entry has been moved to the top of the list, with the stored path.
    ''' </summary>
    Public Event OpenFile(ByVal file_name As String)

    Private Const SECTION As String = "MRU"

    Private m_szAppName As String
    Private m_oFileMenu As ToolStripMenuItem
    Private m_nMaxEntries As Integer
    ''' <summary>
    ''' Newest first, with blank saved slots skipped on load, so its indexes match the File0, File1
    ''' and later keys written by SaveFiles.
    ''' </summary>
    Private m_colFiles As New List(Of String)
    ''' <summary>
    ''' Holds only the items this class inserted, including the trailing separator, so ShowFiles can
    ''' remove exactly those before rebuilding.
    ''' </summary>
    Private m_colItems As New List(Of ToolStripItem)

    Public Sub New(ByVal szAppName As String, ByVal oFileMenu As ToolStripMenuItem, ByVal nMaxEntries As Integer)
        m_szAppName = szAppName
        m_oFileMenu = oFileMenu
        m_nMaxEntries = nMaxEntries
        For i As Integer = 0 To nMaxEntries - 1
            Dim szFile As String = GetSetting(m_szAppName, SECTION, "File" & i, "")
            If szFile <> "" Then m_colFiles.Add(szFile)
        Next
        ShowFiles()
    End Sub

    ''' <summary>Puts the file at the top of the list, removing an older entry for it.</summary>
    Public Sub Add(ByVal szFileName As String)
        ' The comparison ignores case, so "A.asm" and "a.asm" count as one entry.
        m_colFiles.RemoveAll(Function(sz) String.Compare(sz, szFileName, True) = 0)
        m_colFiles.Insert(0, szFileName)
        ' For example, with a maximum of 4 and 5 entries, RemoveRange(4, 1) drops the oldest.
        If m_colFiles.Count > m_nMaxEntries Then m_colFiles.RemoveRange(m_nMaxEntries, m_colFiles.Count - m_nMaxEntries)
        SaveFiles()
        ShowFiles()
    End Sub

    Private Sub SaveFiles()
        For i As Integer = 0 To m_nMaxEntries - 1
            ' Unused slots are written blank so entries left by a longer earlier list are cleared.
            SaveSetting(m_szAppName, SECTION, "File" & i, If(i < m_colFiles.Count, m_colFiles(i), ""))
        Next
    End Sub

    Private Sub ShowFiles()
        For Each oItem As ToolStripItem In m_colItems
            m_oFileMenu.DropDownItems.Remove(oItem)
        Next
        m_colItems.Clear()
        If m_colFiles.Count = 0 Then Return

        ' Inserting at the index of the last item keeps that item below the recent files and
        ' separator.
        Dim nPos As Integer = m_oFileMenu.DropDownItems.Count - 1
        For i As Integer = 0 To m_colFiles.Count - 1
            Dim oItem As New ToolStripMenuItem("&" & (i + 1) & " " & m_colFiles(i))
            ' Tag keeps the bare path, free of the "&1 " access-key prefix in the text.
            oItem.Tag = m_colFiles(i)
            AddHandler oItem.Click, AddressOf File_Click
            m_colItems.Add(oItem)
        Next
        m_colItems.Add(New ToolStripSeparator)
        For i As Integer = 0 To m_colItems.Count - 1
            m_oFileMenu.DropDownItems.Insert(nPos + i, m_colItems(i))
        Next
    End Sub

    Private Sub File_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim szFile As String = CStr(CType(sender, ToolStripItem).Tag)
        Add(szFile)
        RaiseEvent OpenFile(szFile)
    End Sub

End Class
