' Reads the encoder DLL's version record once, in the constructor, through beVersion and exposes
' its fields as read-only properties. The release date and homepage string are decoded from the
' record's byte array into fields at construction. AlphaLevel, BetaLevel and MMXEnabled read fixed
' offsets of that same array on each access. clsLameEncoder creates one of these lazily through
' its Version property.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Class clsLameEncoderVersion

    ''' <summary>
    ''' Filled in place by beVersion, so its field order and the inline array sizes define the
    ''' layout read from the DLL. VBFixedArray(133) gives indices 0 to 133, matching the 134 bytes
    ''' marshalled inline. Bytes 0 and 1 hold the year, 2 to 130 hold the zero-terminated homepage,
    ''' and 131 to 133 hold the alpha, beta and MMX bytes.
    ''' </summary>
    Private Structure BE_VERSION
        Public byDLLMajorVersion As Byte
        Public byDLLMinorVersion As Byte
        '
        Public byMajorVersion As Byte
        Public byMinorVersion As Byte
        '
        Public byDay As Byte
        Public byMonth As Byte
        '
        <VBFixedArray(133), MarshalAs(UnmanagedType.ByValArray, SizeConst:=134)> Public btYearHomepageDetail() As Byte
        ' reserved for future use
        <VBFixedArray(124), MarshalAs(UnmanagedType.ByValArray, SizeConst:=125)> Public btReserved() As Byte ' [125]
        Public Sub Initialize()
            ReDim btYearHomepageDetail(133)
            ReDim btReserved(124)
        End Sub

    End Structure

    Private Const BE_MAX_HOMEPAGE As Integer = 128

    '--------------------------------------------
    ' LAME DLL function prototyping
    '--------------------------------------------
    <DllImportAttribute("lameencshim.dll", EntryPoint:="beVersion", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> Private Shared Sub beVersion(ByRef beVersion As BE_VERSION)
    End Sub

    '--------------------------------------------
    ' class member variables
    '--------------------------------------------
    Private m_tBeVer As BE_VERSION
    Private m_dReleaseDate As Date
    Private m_sHomePage As String

    '--------------------------------------------
    ' Public properties
    '--------------------------------------------
    Public ReadOnly Property DllMajorVersion() As Byte
        Get
            DllMajorVersion = m_tBeVer.byDLLMajorVersion
        End Get
    End Property
    Public ReadOnly Property DllMinorVersion() As Byte
        Get
            DllMinorVersion = m_tBeVer.byDLLMinorVersion
        End Get
    End Property
    Public ReadOnly Property MajorVersion() As Byte
        Get
            MajorVersion = m_tBeVer.byMajorVersion
        End Get
    End Property
    Public ReadOnly Property MinorVersion() As Byte
        Get
            MinorVersion = m_tBeVer.byMinorVersion
        End Get
    End Property
    Public ReadOnly Property ReleaseDate() As Date
        Get
            ReleaseDate = m_dReleaseDate
        End Get
    End Property
    Public ReadOnly Property HomePage() As String
        Get
            HomePage = m_sHomePage
        End Get
    End Property
    '
    Public ReadOnly Property AlphaLevel() As Byte
        Get
            ' Offsets 131 to 133 sit after the homepage bytes, which decodeHomePage stops reading
            ' after index 130.
            AlphaLevel = m_tBeVer.btYearHomepageDetail(131)
        End Get
    End Property
    Public ReadOnly Property BetaLevel() As Byte
        Get
            BetaLevel = m_tBeVer.btYearHomepageDetail(132)
        End Get
    End Property
    Public ReadOnly Property MMXEnabled() As Byte
        Get
            MMXEnabled = m_tBeVer.btYearHomepageDetail(133)
        End Get
    End Property

    '--------------------------------------------
    ' private methods
    '--------------------------------------------
    Private Sub decodeReleaseDate()
        Dim lYear As Integer
        lYear = m_tBeVer.btYearHomepageDetail(0)
        ' The year is a little-endian 16-bit value: a low byte of 0x10 and a high byte of 0x02
        ' give 16 + 512 = 528.
        lYear = lYear Or (m_tBeVer.btYearHomepageDetail(1) * 256)
        m_dReleaseDate = DateSerial(lYear, m_tBeVer.byMonth, m_tBeVer.byDay)
    End Sub
    Private Sub decodeHomePage()
        Dim lChar As Integer

        lChar = 2
        ' Stops at the first zero byte or after index 130, so the homepage is at most 129
        ' characters long. And evaluates both tests, which stays in range because index 131
        ' exists.
        Do While m_tBeVer.btYearHomepageDetail(lChar) > 0 And lChar <= 130
            ' Chr maps each byte to a character, using the current code page for values above 127.
            m_sHomePage = m_sHomePage & (Chr(m_tBeVer.btYearHomepageDetail(lChar)))
            lChar = lChar + 1
        Loop
    End Sub

    '--------------------------------------------
    ' private methods
    '--------------------------------------------
    Private Sub Class_Initialize_Renamed()
        ' Must run before the decode calls, because they read only the structure that beVersion
        ' fills.
        beVersion(m_tBeVer)

        decodeReleaseDate()
        decodeHomePage()
    End Sub

    '--------------------------------------------
    ' Constructor/destructor
    '--------------------------------------------
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
End Class
