' Models a 64 KB byte memory that callers can clear, copy within, fill, and save to or load from
' binary files picked through file dialogs. Every method here that changes the bytes sets Updated
' to True, and a Save whose dialog is confirmed sets it back to False, so the flag tracks unsaved
' changes. Save can put the start address in front of the data as two little-endian bytes. Load
' reads that header back when it is called with a start address of 0, so a file saved with its
' header and loaded at 0 goes back to its original address.
Option Explicit On
Imports System.IO

Public Class CMemory
    ''' <summary>
    ''' Indices 0 to 65535 cover the full 16-bit address space; the public array can also be written
    ''' directly, which leaves Updated untouched.
    ''' </summary>
    Public m_byRAM(65535) As Byte
    Public m_bDisplayed As Boolean

    Private m_bUpdated As Boolean
    Public Property Updated() As Boolean
        Get
            Return Me.m_bUpdated
        End Get
        Set(value As Boolean)
            Me.m_bUpdated = value
        End Set
    End Property

    Public Sub New()
        Dim nIndex As Integer

        For nIndex = 0 To m_byRAM.Length - 1
            m_byRAM(nIndex) = 0
        Next

        m_bUpdated = False
        m_bDisplayed = False
    End Sub

    ''' <summary>
    ''' Returns the array itself rather than a copy, so writes through it land in memory at once but
    ''' do not set Updated.
    ''' </summary>
    Public Function GetBuffer() As Byte()
        Return m_byRAM
    End Function

    Public Sub Clear()
        Dim nIndex As Integer
        For nIndex = 0 To m_byRAM.Length - 1
            m_byRAM(nIndex) = 0
        Next

        Updated = True
    End Sub


    ''' <summary>
    ''' Copies the inclusive range as a whole, so an overlapping destination gets the original bytes.
    ''' An end before the start copies nothing. The destination plus the range length must stay
    ''' within 65535, or Array.Copy throws.
    ''' </summary>
    Public Function Copy(ByVal nStartAddress As Integer, ByVal nEndAddress As Integer, ByVal nDestAddress As Integer) As Integer
        Dim nReturn As Integer


        Array.Copy(m_byRAM, nStartAddress, m_byRAM, nDestAddress, Math.Max(0, nEndAddress - nStartAddress + 1))

        Updated = True
        Return nReturn

    End Function

    ''' <summary>
    ''' Writes nValue into each byte of the inclusive range, so an end before the start changes
    ''' nothing; nValue must lie in 0 to 255 to convert to Byte.
    ''' </summary>
    Public Function SetOrClear(ByVal nStartAddress As Integer, ByVal nEndAddress As Integer, ByVal nValue As Integer) As Integer
        Dim nIndex As Integer
        Dim nReturn As Integer


        For nIndex = nStartAddress To nEndAddress
            m_byRAM(nIndex) = nValue
        Next

        Updated = True
        Return nReturn

    End Function

    Public Function Save(ByVal nStartAddress As Integer, ByVal nEndAddress As Integer, _
                         ByVal bIncludeStartAddress As Boolean) As Integer
        Dim oSaveFile As SaveFileDialog

        oSaveFile = New SaveFileDialog
        oSaveFile.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        oSaveFile.Filter = "Binary files (*.bin)|*.bin|All Files (*.*)|*.*"

        If oSaveFile.ShowDialog() = DialogResult.OK Then
            Dim sFile As String = oSaveFile.FileName
            Dim oBinFileStream As New FileStream(sFile, FileMode.Create, FileAccess.Write)
            Dim nIndex As Integer
            Dim oBinWriter As BinaryWriter = New BinaryWriter(oBinFileStream)
            Dim bWriteSuccess As Boolean

            bWriteSuccess = True
            Try
                If bIncludeStartAddress Then
                    ' The header is little-endian: start &H0801 writes &H01 first, then 8 (&H0801
                    ' \ 256).
                    oBinWriter.Write(CByte(nStartAddress And &HFF))
                    oBinWriter.Write(CByte(nStartAddress \ 256))
                End If
                For nIndex = nStartAddress To nEndAddress
                    oBinWriter.Write(m_byRAM(nIndex))
                Next
            Catch ex As  _
                EndOfStreamException
                bWriteSuccess = False
            Finally
                oBinWriter.Close()

                oBinFileStream.Close()
            End Try
            Trace.WriteLine(nStartAddress.ToString)

            ' Updated is cleared only after a confirmed dialog; a cancelled one leaves it as it
            ' was.
            Me.Updated = False
        End If

        Return 0
    End Function

    Public Function Load(ByVal nStartAddress As Integer) As Integer
        Dim oOpenFile As OpenFileDialog

        oOpenFile = New OpenFileDialog
        oOpenFile.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        oOpenFile.Filter = "Binary files (*.bin)|*.bin|All Files (*.*)|*.*"

        If oOpenFile.ShowDialog() = DialogResult.OK Then
            Dim sFile As String = oOpenFile.FileName
            If My.Computer.FileSystem.FileExists(sFile) = True Then
                Dim oBinFileStream As New FileStream(sFile, FileMode.Open, FileAccess.Read)
                Dim oBinReader As BinaryReader = New BinaryReader(oBinFileStream)
                Dim bReadSuccess As Boolean

                Try
                    bReadSuccess = True
                    Try
                        ' A zero start address means the file supplies its own two-byte address;
                        ' any other start treats every byte as data, so a saved header would be
                        ' stored as memory.
                        If nStartAddress = 0 Then
                            nStartAddress = oBinReader.ReadByte()
                            ' Bytes &H01 then &H08 give 1 Or 8 * 256 = 2049.
                            nStartAddress = nStartAddress Or (oBinReader.ReadByte() * 256)
                        End If
                    Catch ex As EndOfStreamException
                        bReadSuccess = False
                    End Try

                    ' The data loop runs whatever the header read did; after a short header the
                    ' first ReadByte throws at once and nothing is stored.
                    bReadSuccess = True
                    Try
                        ' Reading stops when ReadByte throws EndOfStreamException at the end of
                        ' the file, or when the end of memory is reached. Every remaining byte
                        ' that fits is stored from the start address upward.
                        While bReadSuccess = True AndAlso nStartAddress < m_byRAM.Length
                            m_byRAM(nStartAddress) = oBinReader.ReadByte()
                            nStartAddress = nStartAddress + 1
                        End While
                    Catch ex As EndOfStreamException
                        bReadSuccess = False
                    End Try
                Finally
                    oBinReader.Close()
                    oBinFileStream.Close()
                End Try
                ' nStartAddress now points one past the last byte stored.
                Trace.WriteLine(nStartAddress.ToString)
                Me.Updated = True
            Else
                MessageBox.Show("Can't find requested file.", My.Settings.cfgAppName, _
                               MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' Updated ends up True even when the file was not found.
            Updated = True
        End If

        Return 0
    End Function
End Class
