Option Strict Off
Option Explicit On

''' <summary>
''' Reads and writes an INI-format file (Lab100.ECF, the .ecf settings files, the .CLF seating
''' plans): [section] lines and key=value lines, names compared without case. The whole file is
''' read in New; SetValue changes the copy in memory and SaveIniFile writes it back in the encoding
''' the file was read in (the seating plans are Unicode).
''' </summary>
Friend Class clsIniFileHandler
    Implements IDisposable

    Private m_sFileName As String
    Private m_oEncoding As System.Text.Encoding = System.Text.Encoding.Default
    ''' <summary>
    ''' The lines of the file, in order, so that a save keeps comments and unknown lines.
    ''' </summary>
    Private m_cLines As New List(Of String)

    Public Sub New(ByVal sFileName As String)
        m_sFileName = sFileName
        If System.IO.File.Exists(sFileName) Then
            Using oReader As New System.IO.StreamReader(sFileName, System.Text.Encoding.Default, True)
                Do While oReader.Peek() >= 0
                    m_cLines.Add(oReader.ReadLine())
                Loop
                m_oEncoding = oReader.CurrentEncoding
            End Using
        End If
    End Sub

    Private Shared Function IsSection(ByVal sLine As String, ByRef sName As String) As Boolean
        Dim s As String = Trim(sLine)
        If s.StartsWith("[") And s.EndsWith("]") Then
            sName = s.Substring(1, s.Length - 2).Trim()
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Index of the line of key in section, or -1; lSectionEnd gets the index after the section's
    ''' last line (-1 when the section is missing).
    ''' </summary>
    Private Function FindKey(ByVal sSection As String, ByVal sKey As String, ByRef lSectionEnd As Integer) As Integer
        Dim i As Integer
        Dim sName As String = ""
        Dim bInSection As Boolean = False
        Dim iPos As Integer
        lSectionEnd = -1
        For i = 0 To m_cLines.Count - 1
            If IsSection(m_cLines(i), sName) Then
                If bInSection Then Exit For
                bInSection = (String.Compare(sName, sSection, True) = 0)
                If bInSection Then lSectionEnd = i + 1
            ElseIf bInSection Then
                iPos = m_cLines(i).IndexOf("="c)
                If iPos > 0 AndAlso String.Compare(m_cLines(i).Substring(0, iPos).Trim(), sKey, True) = 0 Then
                    Return i
                End If
                If Trim(m_cLines(i)) <> "" Then lSectionEnd = i + 1
            End If
        Next i
        Return -1
    End Function

    ''' <summary>
    ''' The value of key in section, or Nothing when either is missing (the readers of modFileIO test
    ''' for Nothing). Surrounding quotes are removed.
    ''' </summary>
    Public Function GetValue(ByVal sSection As String, ByVal sKey As String) As String
        Dim lEnd As Integer
        Dim i As Integer = FindKey(sSection, sKey, lEnd)
        Dim sValue As String
        If i < 0 Then Return Nothing
        sValue = m_cLines(i).Substring(m_cLines(i).IndexOf("="c) + 1).Trim()
        If sValue.Length >= 2 AndAlso sValue.StartsWith("""") AndAlso sValue.EndsWith("""") Then
            sValue = sValue.Substring(1, sValue.Length - 2)
        End If
        Return sValue
    End Function

    ''' <summary>
    ''' Sets key in section, adding either when missing. With bSaveNow the file is written at once.
    ''' Returns False only when that write fails.
    ''' </summary>
    Public Function SetValue(ByVal sSection As String, ByVal sKey As String, ByVal sValue As String, ByVal bSaveNow As Boolean) As Boolean
        Dim lEnd As Integer
        Dim i As Integer = FindKey(sSection, sKey, lEnd)
        Dim sLine As String = sKey & "=" & sValue
        If i >= 0 Then
            ' the key keeps the spelling it has in the file
            m_cLines(i) = m_cLines(i).Substring(0, m_cLines(i).IndexOf("="c)).Trim() & "=" & sValue
        ElseIf lEnd >= 0 Then
            m_cLines.Insert(lEnd, sLine)
        Else
            m_cLines.Add("[" & sSection & "]")
            m_cLines.Add(sLine)
        End If
        If bSaveNow Then Return SaveIniFile()
        Return True
    End Function

    Public Function SaveIniFile() As Boolean
        Try
            Using oWriter As New System.IO.StreamWriter(m_sFileName, False, m_oEncoding)
                For Each sLine As String In m_cLines
                    oWriter.WriteLine(sLine)
                Next
            End Using
            Return True
        Catch ex As Exception
            If APPLOG IsNot Nothing Then APPLOG.WriteLine("clsIniFileHandler: cannot write " & m_sFileName & ": " & ex.Message)
            Return False
        End Try
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_cLines.Clear()
    End Sub

End Class
