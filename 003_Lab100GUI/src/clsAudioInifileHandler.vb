' Stores and reads audio playback bookmarks in a small INI-style text file through the Scripting
' runtime's FileSystemObject. saveAudioBookmark appends one "BID<id>=<position>" line and writes
' the "[bookmarks]" header only when it has just created or recreated the file. getAudioBookmark
' finds an entry by its line position, not by its BID key, so lookups match only when IDs 0, 1, 2
' and so on were saved in order into a fresh file.
Imports Scripting

Class clsAudioInifileHandler

    Public Sub saveAudioBookmark(ByRef bookmarkFileName As String, ByRef audioFileName As String, ByVal bookmarkID As Short, ByRef position As Integer, Optional ByVal delfile As Boolean = False)
        Dim strValue As String
        Dim iFile As TextStream
        Dim fileObj As FileSystemObject
        Dim sValue As String
        Dim bWriteName As Boolean
        strValue = bookmarkFileName
        fileObj = New FileSystemObject
        ' With delfile set, the old file is replaced and gets a new header; without it, lines are
        ' appended after whatever the file already holds.
        If FileExists(strValue) Then
            If delfile = True Then
                DeleteFile((strValue))
                iFile = fileObj.CreateTextFile(strValue, True, False)
                bWriteName = True
            Else
                bWriteName = False
            End If
        Else
            iFile = fileObj.CreateTextFile(strValue, True, False)
            bWriteName = True
        End If
        ' iFile is set only on the create paths; closing it here lets the same file be reopened
        ' for appending below.
        If iFile Is Nothing = False Then
            iFile.Close()
        End If
        iFile = fileObj.OpenTextFile(strValue, Scripting.IOMode.ForAppending, False, Scripting.Tristate.TristateFalse)
        If bWriteName Then
            iFile.WriteLine("[bookmarks]")
        End If
        ' For bookmarkID 3 and position 1500 the line is "BID3=1500".
        sValue = "BID" & CStr(bookmarkID) & "=" & Trim(CStr(position))
        iFile.WriteLine(sValue)
        iFile.Close()
        fileObj = Nothing
    End Sub

    Public Function getAudioBookmark(ByVal bookmarkFileName As String, ByVal bookmarkID As Integer) As String
        Dim strValue As String
        Dim iFile As TextStream

        Dim fileObj As FileSystemObject
        Dim sValue As String
        Dim i As Integer
        strValue = bookmarkFileName
        fileObj = New FileSystemObject
        If fileObj.FileExists(strValue) = True Then
            iFile = fileObj.OpenTextFile((strValue), Scripting.IOMode.ForReading, False, Scripting.Tristate.TristateFalse)
            For i = 0 To bookmarkID + 1
                If iFile.AtEndOfStream Then
                    sValue = Nothing
                    Exit For
                End If
                sValue = iFile.ReadLine
            Next
            iFile.Close()
        End If
        ' "99999" is returned when the file is missing, the line is past the end, or it holds no "=".
        If sValue Is Nothing Then
            getAudioBookmark = "99999"
        Else
            ' make another pair for position and return that

            Dim items() As String = sValue.Split("=")
            If items.Length > 1 Then
                'Return positon
                getAudioBookmark = items(1).Trim()
            Else
                'return max
                getAudioBookmark = "99999"
            End If

        End If

        fileObj = Nothing
        iFile = Nothing
    End Function

End Class
