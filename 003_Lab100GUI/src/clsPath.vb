''' <summary>
''' Wraps the ANSI shlwapi path functions. Each call works on the string held in Path.
''' </summary>
Friend Class clsPath

    Private m_sPath As String
    Private m_lPathFileAttribute As String

    ' Constants
    Private Const FILE_SHARE_READ As Integer = &H1
    Private Const FILE_SHARE_WRITE As Integer = &H2
    Private Const FILE_ATTRIBUTE_READONLY As Integer = &H1
    Private Const FILE_ATTRIBUTE_HIDDEN As Integer = &H2
    Private Const FILE_ATTRIBUTE_SYSTEM As Integer = &H4
    Private Const FILE_ATTRIBUTE_DIRECTORY As Integer = &H10
    Private Const FILE_ATTRIBUTE_ARCHIVE As Integer = &H20
    Private Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
    Private Const FILE_ATTRIBUTE_TEMPORARY As Integer = &H100
    Private Const FILE_ATTRIBUTE_COMPRESSED As Integer = &H800
    Private Const MAX_PATH As Short = 260

    ' DLL function declarations
    Private Declare Function PathRelativePathTo Lib "shlwapi" Alias "PathRelativePathToA" (ByVal pszPath As String, ByVal pszFrom As String, ByVal dwAttrFrom As Integer, ByVal pszTo As String, ByVal dwAttrTo As Integer) As Integer
    Private Declare Function PathIsURL Lib "shlwapi" Alias "PathIsURLA" (ByVal pszPath As String) As Integer
    Private Declare Function PathIsUNC Lib "shlwapi" Alias "PathIsUNCA" (ByVal pszPath As String) As Integer
    Private Declare Function PathIsUNCServer Lib "shlwapi" Alias "PathIsUNCServerA" (ByVal pszPath As String) As Integer
    Private Declare Function PathIsUNCServerShare Lib "shlwapi" Alias "PathIsUNCServerShareA" (ByVal pszPath As String) As Integer
    Private Declare Function PathCompactPathEx Lib "shlwapi" Alias "PathCompactPathExA" (ByVal pszOut As String, ByVal pszSrc As String, ByVal lMaxFit As Integer, ByVal dwFlags As Integer) As Integer
    Private Declare Function PathCanonicalize Lib "shlwapi" Alias "PathCanonicalizeA" (ByVal sDest As String, ByVal sSrc As String) As Integer

    ' Returns a canonicalized path. This is a path that doesn't include any '../, './' or double '\\' elements
    Public Function CanonicalizedPath() As String
        Dim ret As Integer
        Dim strTarget As String

        strTarget = m_sPath
        Dim lTarget As Integer
        Dim sTarget As String
        ' PathCanonicalize fills this 260-character (MAX_PATH) buffer in place. The text is then
        ' cut at its first null.
        sTarget = New String(vbNullChar, MAX_PATH)
        ret = (PathCanonicalize(sTarget, strTarget))

        ' If the API call succeeded...
        If ret <> 0 Then
            ' The buffer is null-padded, so the text ends at the first null. For example,
            ' "C:\a\..\b" comes back as "C:\b".
            lTarget = InStr(sTarget, vbNullChar)
            If lTarget > 0 Then
                CanonicalizedPath = Left(sTarget, lTarget - 1)
            Else
                CanonicalizedPath = sTarget
            End If
        Else
            ' If the call fails, the stored path is returned unchanged.
            CanonicalizedPath = m_sPath
        End If
    End Function

    ' Shorten a path with ellipses to fit in the display lMaxDisplayChars characters wide.
    Public Function CompactPath(ByVal lMaxDisplayChars As Integer) As String
        Dim ret As Integer
        Dim strTarget As String

        strTarget = m_sPath
        Dim lTarget As Integer
        Dim sTarget As String
        ' lMaxFit counts the terminating null, hence the +1. With 20, up to 20 visible characters
        ' fit.
        sTarget = New String(vbNullChar, lMaxDisplayChars + 1)
        ret = (PathCompactPathEx(sTarget, strTarget, lMaxDisplayChars + 1, 0))

        If ret <> 0 Then
            ' The buffer is null-padded, so the text ends at the first null.
            CompactPath = Left(sTarget, InStr(sTarget & vbNullChar, vbNullChar) - 1)
        Else
            ' On failure the result is an empty string, not the original path.
            CompactPath = ""
        End If
    End Function

    ' Returns true if the path supplied represents a URL
    Public Function IsURL() As Boolean
        Dim ret As Integer
        Dim strTarget As String

        strTarget = m_sPath

        ret = (PathIsURL(strTarget))

        ' If the API call succeeded...
        IsURL = ret <> 0
    End Function

    ' Returns true if the path is in UNC format
    Public Function IsUNC() As Boolean
        Dim ret As Integer
        Dim strTarget As String

        strTarget = m_sPath

        ret = (PathIsUNC(strTarget))

        ' If the API call succeeded...
        IsUNC = ret <> 0
    End Function

    ' Returns true if the path supplied represents a UNC Server
    Public Function IsUNCServer() As Boolean
        Dim ret As Integer
        Dim strTarget As String

        strTarget = m_sPath

        ret = (PathIsUNCServer(strTarget))

        ' If the API call succeeded...
        IsUNCServer = ret <> 0
    End Function

    ' Returns true if the path supplied represents a UNC server share
    Public Function IsUNCServerShare() As Boolean
        Dim ret As Integer
        Dim strTarget As String

        strTarget = m_sPath

        ret = (PathIsUNCServerShare(strTarget))

        ' If the API call succeeded...
        IsUNCServerShare = ret <> 0
    End Function

    ' Accepts 2 paths, sPath and sPathInRelationTo. sPath is converted to a path that works relative
    ' to sPathInRelationTo. e.g.
    ' RelativePath("C:\winnt\kernel32.dll", "winnt")

    Public Property Path As String
        Set(ByVal Value As String)
            m_sPath = Value
        End Set
        Get
            Path = m_sPath
        End Get
    End Property
    Public Property FileAttribute_Renamed As Integer
        Set(ByVal Value As Integer)
            ' The attribute is stored as text and converted back with CInt. RelativePath passes it
            ' as the attribute of Path.
            m_lPathFileAttribute = CStr(Value)
        End Set
        Get
            FileAttribute_Renamed = CInt(m_lPathFileAttribute)
        End Get
    End Property

    ''' <summary>
    ''' Builds a path leading from Path (with FileAttribute_Renamed) to sPathInrelation (with
    ''' lFileAttribute). FILE_ATTRIBUTE_DIRECTORY marks a side as a folder. Any other value treats
    ''' it as a file.
    ''' </summary>
    Public Function RelativePath(ByRef sPathInrelation As Object, ByRef lFileAttribute As Object) As String
        Dim ret As Integer
        Dim strBuff As String
        strBuff = New String(vbNullChar, MAX_PATH)
        ret = (PathRelativePathTo(strBuff,
                                  m_sPath, CInt(m_lPathFileAttribute),
                                  CStr(sPathInrelation), CInt(lFileAttribute)))

        ' If the API call succeeded...
        If ret <> 0 Then
            ' The MAX_PATH buffer is null-padded, so the text ends at the first null.
            RelativePath = Left(strBuff, InStr(strBuff & vbNullChar, vbNullChar) - 1)
        Else
            RelativePath = ""
        End If
    End Function

End Class
