Option Strict Off
Option Explicit On

''' <summary>
''' Reads the PCM data of a .wav file in chunks into an unmanaged buffer, for clsLameEncoder to hand
''' to the encoder next to clsMP3Writer's output buffer. Sizes count 4-byte units (one 16-bit
''' stereo sample pair, or two mono samples): ReadBufferSize units per Read, AudioLength units in
''' the file.
''' </summary>
Friend Class clsWavReader

    Private m_sFileName As String
    Private m_oStream As System.IO.FileStream
    Private m_lDataLeft As Integer
    Private m_lAudioLength As Integer
    Private m_lBufferSize As Integer
    Private m_ptrMem As IntPtr = IntPtr.Zero

    ''' <summary>
    ''' Opens the file and moves to its "data" chunk. A file without one reads as empty.
    ''' </summary>
    Public Property FileName() As String
        Get
            FileName = m_sFileName
        End Get
        Set(ByVal Value As String)
            Dim oReader As System.IO.BinaryReader
            Dim sChunk As String
            Dim lChunkSize As Integer
            CloseFile()
            m_sFileName = Value
            m_lDataLeft = 0
            m_oStream = New System.IO.FileStream(Value, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            oReader = New System.IO.BinaryReader(m_oStream)
            ' RIFF header: "RIFF", size, "WAVE", then chunks of id + size + data
            m_oStream.Seek(12, System.IO.SeekOrigin.Begin)
            Do While m_oStream.Position + 8 <= m_oStream.Length
                sChunk = System.Text.Encoding.ASCII.GetString(oReader.ReadBytes(4))
                lChunkSize = oReader.ReadInt32()
                If sChunk = "data" Then
                    m_lDataLeft = CInt(Math.Min(CLng(lChunkSize), m_oStream.Length - m_oStream.Position))
                    Exit Do
                End If
                ' chunks are padded to an even length
                m_oStream.Seek(lChunkSize + (lChunkSize And 1), System.IO.SeekOrigin.Current)
            Loop
            m_lAudioLength = m_lDataLeft \ 4
        End Set
    End Property

    Public Property ReadBufferSize() As Integer
        Get
            ReadBufferSize = m_lBufferSize
        End Get
        Set(ByVal Value As Integer)
            FreeBuffer()
            m_lBufferSize = Value
            m_ptrMem = System.Runtime.InteropServices.Marshal.AllocHGlobal(Value * 4)
        End Set
    End Property

    Public ReadOnly Property ReadBufferPtr() As Integer
        Get
            ReadBufferPtr = m_ptrMem.ToInt32()
        End Get
    End Property

    Public ReadOnly Property AudioLength() As Integer
        Get
            AudioLength = m_lAudioLength
        End Get
    End Property

    ''' <summary>
    ''' Fills the buffer with the next chunk, the rest of a short last chunk with silence. False
    ''' when no data is left.
    ''' </summary>
    Public Function Read() As Boolean
        Dim abData() As Byte
        Dim lCount As Integer
        If m_oStream Is Nothing Or m_lDataLeft <= 0 Or m_ptrMem = IntPtr.Zero Then Return False
        ReDim abData(m_lBufferSize * 4 - 1)
        lCount = m_oStream.Read(abData, 0, Math.Min(abData.Length, m_lDataLeft))
        If lCount <= 0 Then Return False
        m_lDataLeft -= lCount
        System.Runtime.InteropServices.Marshal.Copy(abData, 0, m_ptrMem, abData.Length)
        Return True
    End Function

    Private Sub CloseFile()
        If m_oStream IsNot Nothing Then m_oStream.Close()
        m_oStream = Nothing
    End Sub

    Private Sub FreeBuffer()
        If m_ptrMem <> IntPtr.Zero Then System.Runtime.InteropServices.Marshal.FreeHGlobal(m_ptrMem)
        m_ptrMem = IntPtr.Zero
    End Sub

    Protected Overrides Sub Finalize()
        CloseFile()
        FreeBuffer()
        MyBase.Finalize()
    End Sub

End Class
