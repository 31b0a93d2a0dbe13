''' <summary>
''' Holds the names and copy locations of one media file. Setting FileName derives sibling names
''' with MP3, MP4, WAV and WMA extensions. Copy-source and copy-target names are cut just past their
''' last dot and trimmed. FileCopyFrom joins path and name without doubling a backslash, while
''' FileCopyTo joins them as they are. The constructor sets conversion off and the device id to -1.
''' </summary>
Friend Class clsFile
    Public Enum FILE_TYPE
        MP3 = 0
        WAV = 1
        WMV = 2
        MP4 = 3
    End Enum
    Public bStereo As Boolean
    Public bSaved As Boolean
    Public bSaveTag As Boolean
    Dim m_bConvertfile As Boolean
    Dim lFileDeviceID As Integer
    Dim sFileName As String = vbNullString
    Dim sFileNameCopyFrom As String = vbNullString
    Dim sFileNameCopyTo As String = vbNullString
    Dim sFileNameWAV As String = vbNullString
    Dim sFileNameMP3 As String = vbNullString
    Dim sFileNameMP4 As String = vbNullString
    Dim sFileNameWMA As String = vbNullString
    Dim sFilePathCopyFrom As String = vbNullString
    Dim sFilePathCopyTo As String = vbNullString
    Public sRefKey As String = vbNullString

    Public Property FileDeviceId() As Integer
        Get
            FileDeviceId = lFileDeviceID
        End Get
        Set(ByVal Value As Integer)
            lFileDeviceID = Value
        End Set
    End Property
    Public Property FileName() As String
        Get
            FileName = sFileName
        End Get
        Set(ByVal Value As String)
            sFileName = Value
            ' Drops the last four characters, which assumes a dot plus a three-letter extension:
            ' "track.wav" gives "track.MP3". A name shorter than four characters gives Left a
            ' negative length, and it throws.
            sFileNameMP3 = Left(sFileName, Len(sFileName) - 4) & ".MP3"
            sFileNameMP4 = Left(sFileName, Len(sFileName) - 4) & ".MP4"
            sFileNameWAV = Left(sFileName, Len(sFileName) - 4) & ".WAV"
            sFileNameWMA = Left(sFileName, Len(sFileName) - 4) & ".WMA"
        End Set
    End Property
    Public ReadOnly Property FileNameWAV() As String
        Get
            FileNameWAV = sFileNameWAV
        End Get
    End Property
    Public ReadOnly Property FileNameMP3() As String
        Get
            FileNameMP3 = sFileNameMP3
        End Get
    End Property
    Public ReadOnly Property FileNameMP4() As String
        Get
            FileNameMP4 = sFileNameMP4
        End Get
    End Property
    Public ReadOnly Property FileNameWMA() As String
        Get
            FileNameWMA = sFileNameWMA
        End Get
    End Property
    Public ReadOnly Property FileCopyTo() As String
        Get
            ' Plain concatenation, so the path must already end with its separator for the result
            ' to be a valid full name.
            FileCopyTo = sFilePathCopyTo & sFileNameCopyTo
        End Get
    End Property
    Public ReadOnly Property FileCopyFrom() As String
        Get
            ' A path "C:\Music\" and a name "\a.mp3" give "C:\Music\a.mp3". Every other
            ' combination is joined as is.
            If Right(sFilePathCopyFrom, 1) = "\" And Left(sFileNameCopyFrom, 1) = "\" Then
                FileCopyFrom = Left(sFilePathCopyFrom, Len(sFilePathCopyFrom) - 1) & sFileNameCopyFrom
            Else
                FileCopyFrom = sFilePathCopyFrom & sFileNameCopyFrom
            End If
        End Get
    End Property
    Public Property FileNameCopyFrom() As String
        Get
            FileNameCopyFrom = sFileNameCopyFrom
        End Get
        Set(ByVal Value As String)
            ' The stored name keeps at most three characters after its last dot, so any text after
            ' the extension is dropped.
            sFileNameCopyFrom = StripExtraCharacters(Value)
        End Set
    End Property
    Public Property FileNameCopyTo() As String
        Get
            FileNameCopyTo = sFileNameCopyTo
        End Get
        Set(ByVal Value As String)
            sFileNameCopyTo = StripExtraCharacters(Value)
        End Set
    End Property
    Public Property FilePathCopyFrom() As String
        Get
            FilePathCopyFrom = sFilePathCopyFrom
        End Get
        Set(ByVal Value As String)
            sFilePathCopyFrom = Value
        End Set
    End Property
    Public Property FilePathCopyTo() As String
        Get
            FilePathCopyTo = sFilePathCopyTo
        End Get
        Set(ByVal Value As String)
            sFilePathCopyTo = Value
        End Set
    End Property
    Public Property Convertfile() As Boolean
        Get
            Convertfile = m_bConvertfile
        End Get
        Set(ByVal Value As Boolean)
            m_bConvertfile = Value
        End Set
    End Property

    Private Function StripExtraCharacters(ByRef sString As String) As String
        Dim lPos As Integer
        ' InStrRev gives the 1-based position of the last dot, and Left keeps the text up to it
        ' plus three more characters. For "song.mp3 (1)" the dot is at 5, giving "song.mp3". With
        ' no dot, lPos is 0, so only the first three characters remain.
        lPos = InStrRev(sString, ".")
        StripExtraCharacters = Trim(Left(sString, lPos + 3))
    End Function
    ''' <summary>
    ''' Gives the defaults the constructor relies on: conversion off and device id -1.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        m_bConvertfile = False
        lFileDeviceID = -1
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
End Class
