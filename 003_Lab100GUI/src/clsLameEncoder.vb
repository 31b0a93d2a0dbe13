Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' Wraps the LAME encoder DLL: set WavFile, Mp3File, EncodeQuality and OutputMode, then call
''' Encode. Failures surface through Err.Raise with cErrBase plus the code.
''' </summary>
Class clsLameEncoder

    '--------------------------------------------
    ' enumerated constants as defined in LAME.H
    '--------------------------------------------
    Public Enum ELameBitRate
        eLameBitRate8 = 8
        eLameBitRate16 = 16
        eLameBitRate24 = 24
        eLameBitRate32 = 32
        eLameBitRate40 = 40
        eLameBitRate48 = 48
        eLameBitRate56 = 56
        eLameBitRate64 = 64
        eLameBitRate80 = 80
        eLameBitRate96 = 96
        eLameBitRate112 = 112
        eLameBitRate128 = 128
        eLameBitRate144 = 144
        eLameBitRate160 = 160
        eLameBitRate192 = 192
        eLameBitRate224 = 224
        eLameBitRate256 = 256
        eLameBitRate320 = 320
    End Enum
    Public Enum ELameSampleRate
        eLameSampleRate8000 = 8000
        eLameSampleRate11025 = 11025
        eLameSampleRate12000 = 12000
        eLameSampleRate16000 = 16000
        eLameSampleRate22050 = 22050
        eLameSampleRate24000 = 24000
        eLameSampleRate32000 = 32000
        eLameSampleRate44100 = 44100
        eLameSampleRate48000 = 48000
    End Enum
    ''' <summary>
    ''' These values go to the DLL unchanged, so each must keep the number the library gives it.
    ''' </summary>
    Public Enum ELamePresetEncodingOption

        '//Use these presets for VBR
        LQP_NOPRESET = -1
        LQP_NORMAL_QUALITY = 0
        LQP_LOW_QUALITY = 1
        LQP_HIGH_QUALITY = 2
        LQP_VOICE_QUALITY = 3
        LQP_R3MIX = 4
        LQP_VERYHIGH_QUALITY = 5
        '
        '//Use these presets for ABR (so bitrate-related)
        '//8000 Hz
        LQP_PHONE = 1000
        '//16000 Hz
        LQP_SW = 2000
        '//32000 Hz
        LQP_AM = 3000
        '//48000 Hz
        LQP_FM = 4000
        '//same as studio,
        LQP_VOICE = 5000
        '//same as extreme,
        LQP_RADIO = 6000
        '//same as insane
        '
        LQP_TAPE = 7000
        LQP_HIFI = 8000
        LQP_CD = 9000
        LQP_STUDIO = 10000
        '
        '//New Presets
        LQP_STANDARD = 6
        LQP_FAST_STANDARD = 7
        LQP_EXTREME = 8
        LQP_FAST_EXTREME = 9
        LQP_INSANE = 10
        LQP_ABR = 11
        LQP_CBR = 12
        LQP_MEDIUM = 13
        LQP_FAST_MEDIUM = 14
    End Enum
    ''' <summary>
    ''' The numbering is the DLL's, so MPEG1 is 1 and MPEG2 is 0.
    ''' </summary>
    Public Enum ELameMP3Version
        MPEG1 = 1
        MPEG2 = 0
    End Enum
    Public Enum ELameOutputModeOption
        BE_MP3_MODE_STEREO = 0
        BE_MP3_MODE_JSTEREO = 1
        BE_MP3_MODE_DUALCHANNEL = 2
        BE_MP3_MODE_MONO = 3
    End Enum
    Public Enum ELameVBRMethodOption
        '// no VBR
        VBR_METHOD_NONE = -1
        VBR_METHOD_DEFAULT = 0
        VBR_METHOD_OLD = 1
        VBR_METHOD_NEW = 2
        VBR_METHOD_ABR = 4
    End Enum
    Public Enum ELameVBRQualityOption
        VBR_QUALITY_0_HIGHEST = 0
        VBR_QUALITY_1_HIGH = 1
        VBR_QUALITY_2_HIGH = 2
        VBR_QUALITY_3_MID = 3
        VBR_QUALITY_4_MID = 4
        VBR_QUALITY_5_MID = 5
        VBR_QUALITY_6_MID = 6
        VBR_QUALITY_7_LOW = 7
        VBR_QUALITY_8_LOW = 8
        VBR_QUALITY_9_LOWEST = 9
    End Enum
    ''' <summary>
    ''' Stored in BE_CONFIG.dwConfig to tell the DLL which layout of the format part is filled. Only
    ''' lvh1 is defined here.
    ''' </summary>
    Private Enum EBeConfigFormat
        BE_CONFIG_MP3 = 0
        BE_CONFIG_LAME = 256
    End Enum
    Public Enum ELameErrorCode
        BE_ERR_SUCCESSFUL = 0
        BE_ERR_INVALID_FORMAT = 1
        BE_ERR_INVALID_FORMAT_PARAMETERS = 2
        BE_ERR_NO_MORE_HANDLES = 3
        BE_ERR_INVALID_HANDLE = 4
        BE_ERR_BUFFER_TOO_SMALL = 5
    End Enum

    ''' <summary>
    ''' Raised error numbers are this base plus the code, e.g. BE_ERR_BUFFER_TOO_SMALL gives 29775.
    ''' </summary>
    Private Const cErrBase As Short = 29770

    '--------------------------------------------
    ' LAME DLL function prototyping
    '--------------------------------------------
    <DllImportAttribute("lameencshim.dll", EntryPoint:="beInitStream", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Shared Function beInitStream(ByRef beConfig As BE_CONFIG, ByRef pdwSamples As Integer, ByRef pdwBufferSize As Integer, ByRef phbeStream As Integer) As Integer
    End Function
    <DllImportAttribute("lameencshim.dll", EntryPoint:="beCloseStream", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Shared Function beCloseStream(ByVal hbeStream As Integer) As Integer

    End Function
    <DllImportAttribute("lameencshim.dll", EntryPoint:="beEncodeChunk", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Shared Function beEncodeChunk(ByVal hbeStream As Integer, ByVal nSamples As Integer, ByRef pSamples As Object, ByRef pOutput As Object, ByRef pdwOutput As Integer) As Integer
    End Function
    <DllImportAttribute("lameencshim.dll", EntryPoint:="beDeinitStream", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Shared Function beDeinitStream(ByVal hbeStream As Integer, ByRef pOutput As Object, ByRef pdwOutput As Integer) As Integer
    End Function

    '--------------------------------------------
    ' LAME DLL Structures
    '--------------------------------------------
    <StructLayout(LayoutKind.Sequential)> Private Structure BE_CONFIG_FORMAT_LHV1

        Public dwStructVersion As Integer
        Public dwStructSize As Integer
        Public dwSampleRate As ELameSampleRate
        Public dwReSampleRate As Integer '    //DWORD 0 = User selected reampling of original sample rate 
        Public nMode As ELameOutputModeOption
        Public dwBitRate As ELameBitRate
        Public dwMaxBitrate As Integer  '        //DWORD Used with ABR (kbps)
        Public nPreset As ELamePresetEncodingOption

        Public dwMpegVersion As ELameMP3Version
        Public dwPsyModel As Integer            ' // DWORD 0 = Lame Psycho Model
        Public dwEmphasis As Integer            '/ //DWORD-min 0 max 3, not used by LAME?

        'LAME specific
        Public bPrivate As Integer               '/ //bool
        Public bCRC As Integer                 '  //bool
        Public bCopyright As Integer             ' //bool
        Public bOriginal As Integer              ' //bool
        Public bWriteVBRHeader As Integer       '  // DWORD; 1 = write XING VBR header
        Public bEnableVBR As Integer             ' //bool

        Public nVBRQuality As ELameVBRQualityOption ' //WORD Setting of VBR default = 0 highest? lowest =9
        Public dwVbrAbr_bps As Integer '          //DWORD average number bits per second while ABR is enabled
        Public nVBRMethod As ELameVBRMethodOption
        Public bNoBitRes As Integer             ' //DWORD 0 = Do use bit resevoire
        Public bStrictIso As Integer           '  // DWORD 0 = Do not write according to strict ISO
        ''' <summary>
        ''' Kept Short to match a 16-bit field; widening it moves bPadding.
        ''' </summary>
        Public nQuality As Short '//WORD Quality setting low 0(highest) -9(Lowest) with higher the number lowee the quality, fassed to the actual encoder
        'UPGRADE_WARNING: Arrays in structure bPadding may need to be initialized before they can be used. Click for more: 'ms-help://MS.VSCC.11.0/DFCT/1033/vbup1024.htm
        <VBFixedArray(236)> Public bPadding() As Byte
        ''' <summary>
        ''' ReDim bPadding(236) allocates 237 bytes, indexes 0 to 236.
        ''' </summary>
        Public Sub Initialize()
            ReDim bPadding(236)
        End Sub
    End Structure
    <StructLayout(LayoutKind.Sequential)> Private Structure BE_CONFIG_FORMAT
        Public lvh1 As BE_CONFIG_FORMAT_LHV1
        'put more configuration formats here

        Public Sub Initialize()
            lvh1.Initialize()
        End Sub
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Private Structure BE_CONFIG
        Public dwConfig As Integer '//DWORD BE_CONFIG_XXXXXX configuration type constant   BE_CONFIG_MP3 = 0, BE_CONFIG_LAME = 256
        Public format_Renamed As BE_CONFIG_FORMAT
    End Structure

    '--------------------------------------------
    ' LAME DLL member variables
    '--------------------------------------------
    Private m_tBeConfig As BE_CONFIG
    ''' <summary>
    ''' 0 means no stream is open. Encode, LameClose and LameInitialise test for it.
    ''' </summary>
    Private m_hBeStream As Integer
    ''' <summary>
    ''' Both are filled by beInitStream and size the wav read buffer and the mp3 write buffer. They
    ''' are reset to 0 whenever the stream closes or fails to open.
    ''' </summary>
    Private m_dwSamples As Integer
    Private m_dwBufferSize As Integer
    Private m_sFileIn As String
    Private m_sFileOut As String
    Private m_cVer As clsLameEncoderVersion
    Private m_nChannels As Short
    Private m_bCancelled As Boolean
    Private m_lEncodeQuality As Short
    Private m_sErrDescription As String = ""

    '--------------------------------------------
    ' Lame specific events
    '--------------------------------------------
    Public Event Progress(ByVal samplesDone As Integer, ByVal totalSamples As Integer, ByRef cancel As Boolean)


    '--------------------------------------------
    ' Public Properties
    '--------------------------------------------
    Public Property EncodeQuality() As Short
        Get
            EncodeQuality = m_lEncodeQuality
        End Get
        Set(ByVal lQuality As Short)
            m_lEncodeQuality = lQuality
        End Set
    End Property

    ''' <summary>
    ''' Encode does not clear this flag. Once set, every later Encode stops after its first chunk
    ''' until the flag is set back to False.
    ''' </summary>
    Public Property Cancelled() As Boolean
        Get
            Cancelled = m_bCancelled
        End Get
        Set(ByVal bCancel As Boolean)
            m_bCancelled = bCancel
        End Set
    End Property

    Public ReadOnly Property Version() As clsLameEncoderVersion
        Get
            If m_cVer Is Nothing Then
                m_cVer = New clsLameEncoderVersion
            End If

            Version = m_cVer
        End Get
    End Property

    Public Property WavFile() As String
        Get
            WavFile = m_sFileIn
        End Get
        Set(ByVal strFile As String)
            ' A path that does not exist is ignored and the previous value is kept.
            If FileExists(strFile) Then
                m_sFileIn = strFile
            End If
        End Set
    End Property
    Public Property Mp3File() As String
        Get
            Mp3File = m_sFileOut
        End Get
        Set(ByVal strFile As String)
            m_sFileOut = strFile
        End Set
    End Property

    ' encoding preset
    Public Property EncodingPreset() As ELamePresetEncodingOption
        Get
            EncodingPreset = m_tBeConfig.format_Renamed.lvh1.nPreset
        End Get
        Set(ByVal lFormat As ELamePresetEncodingOption)
            m_tBeConfig.format_Renamed.lvh1.nPreset = lFormat
        End Set

    End Property

    Public Property BitRate() As ELameBitRate
        Get
            BitRate = m_tBeConfig.format_Renamed.lvh1.dwBitRate
        End Get
        Set(ByVal lFormat As ELameBitRate)
            m_tBeConfig.format_Renamed.lvh1.dwBitRate = lFormat
        End Set

    End Property
    Public Property SampleRate() As ELameSampleRate
        Get
            SampleRate = m_tBeConfig.format_Renamed.lvh1.dwSampleRate
        End Get
        Set(ByVal lFormat As ELameSampleRate)
            m_tBeConfig.format_Renamed.lvh1.dwSampleRate = lFormat
        End Set

    End Property
    Public Property OutputMode() As ELameOutputModeOption
        Get
            OutputMode = m_tBeConfig.format_Renamed.lvh1.nMode
        End Get
        Set(ByVal lFormat As ELameOutputModeOption)
            m_tBeConfig.format_Renamed.lvh1.nMode = lFormat
        End Set

    End Property

    Private Function FileExists(ByVal sFile As String) As Boolean
        Dim sTemp$

        ' Dir accepts wildcards, so a pattern counts as existing when any file matches. An empty
        ' result means nothing matched.
        sTemp = Dir(sFile, FileAttribute.Normal)
        FileExists = (Err.Number = 0 And Len(sTemp) > 0)
    End Function
    Private Sub KillFileIfExists(ByVal sFile As String)
        Kill(sFile)
    End Sub

    '--------------------------------------------
    ' Read-Only Properties
    '--------------------------------------------
    Public ReadOnly Property ErrorDescription() As String
        Get
            ErrorDescription = m_sErrDescription
        End Get
    End Property

    '--------------------------------------------
    ' Public Methods
    '--------------------------------------------
    Public Sub Encode()

        '--------------------------------------------
        ' This method does the actually conversion work
        '--------------------------------------------
        m_sErrDescription = ""

        Dim cWavReader As clsWavReader   'used to read data from a .wav file
        Dim cMp3Writer As clsMP3Writer   'used to write .mp3 files from Lames stream
        Dim dwWrote As Integer
        Dim lPos As Integer
        Dim lErr As ELameErrorCode
        Dim bCancel As Boolean
        With m_tBeConfig.format_Renamed.lvh1
            .nMode = OutputMode
            ' Encode overwrites nPreset, dwBitRate and dwSampleRate, so values set through
            ' EncodingPreset, BitRate and SampleRate are replaced here.
            .dwSampleRate = ELameSampleRate.eLameSampleRate32000
            .nPreset = m_lEncodeQuality
            ' LQP_LOW_QUALITY and LQP_STANDARD give 128 kbps and LQP_HIGH_QUALITY gives 192. Every
            ' other value, including LQP_NORMAL_QUALITY, gives 320.
            Select Case m_lEncodeQuality
                Case ELamePresetEncodingOption.LQP_LOW_QUALITY
                    .dwBitRate = ELameBitRate.eLameBitRate128
                Case ELamePresetEncodingOption.LQP_STANDARD
                    .dwBitRate = ELameBitRate.eLameBitRate128
                Case ELamePresetEncodingOption.LQP_HIGH_QUALITY
                    .dwBitRate = ELameBitRate.eLameBitRate192

                Case Else
                    .dwBitRate = ELameBitRate.eLameBitRate320
            End Select
        End With

        'initialise the Lame engine
        LameInitialise()

        ' A failed beInitStream has already raised inside LameInitialise. This branch is reached
        ' only when initialisation reported success without a handle.
        If m_hBeStream = 0 Then
            'stream not initialised
            errHandler("lameConvert", ELameErrorCode.BE_ERR_INVALID_FORMAT, False)
        Else
            '1. load the contents of the .wav file into memory
            cWavReader = createWavReader()
            '2. setup an mp3 writer object to write out the results of the encoding process
            cMp3Writer = createMp3Writer()

            Do While cWavReader.Read() And Not bCancel
                '3. Encode chunks of wav data returned from our wav file reader
                lErr = beEncodeChunk(m_hBeStream, cWavReader.ReadBufferSize * 2, cWavReader.ReadBufferPtr, cMp3Writer.BufferPointer, dwWrote)
                ' Any nonzero code raises here and skips the remaining steps, including LameClose.
                ' The open stream is then closed by the next LameInitialise or by Finalize.
                errHandler("lameConvert", lErr, True)
                '4. Write the chunk of mp3 data from our encoder into a disk file
                cMp3Writer.WriteBufferToFile(dwWrote)
                '5. Keep the user informed of progress during this time consuming operation
                lPos = lPos + (cWavReader.ReadBufferSize * 2)
                RaiseEvent Progress(lPos, cWavReader.AudioLength * 2, bCancel)
                '6. Allow the user to cancel
                bCancel = bCancel Or m_bCancelled
            Loop

            ' A cancelled run skips beDeinitStream and deletes the partial mp3.
            If bCancel = True Then
                'conversion was cancelled so delete the mp3 file
                cMp3Writer.CloseFile()
                KillFileIfExists(cMp3Writer.FileName)
            Else
                '7. Ensure any buffered data is flushed to the .mp3 file
                lErr = beDeinitStream(m_hBeStream, cMp3Writer.BufferPointer, dwWrote)
                errHandler("lameConvert", lErr, True)
                '8. Write any buffer that may have been returned by Lame
                Call cMp3Writer.WriteBufferToFile(dwWrote)
                '9. Report 100% progress
                RaiseEvent Progress(cWavReader.AudioLength * 2, cWavReader.AudioLength * 2, bCancel)
                '10. Close the Mp3 file
                cMp3Writer.CloseFile()
            End If
            '11. Terminate our reference to the Mp3 Writer class
            cMp3Writer = Nothing
            '12. Terminate our reference to the Wav Reader class
            cWavReader = Nothing
            '13. Deallocate resources allocated by Lame
            LameClose()
        End If
    End Sub

    '--------------------------------------------
    ' Private Methods
    '--------------------------------------------
    Private Sub LameInitialise()

        '--------------------------------------------
        ' Attempt to initialise the interface
        '--------------------------------------------
        LameClose()

        Dim lErr As ELameErrorCode

        lErr = beInitStream(m_tBeConfig, m_dwSamples, m_dwBufferSize, m_hBeStream)
        If lErr <> ELameErrorCode.BE_ERR_SUCCESSFUL Then
            'reset these two to be extra safe
            m_dwSamples = 0
            m_dwBufferSize = 0
            m_hBeStream = 0
        End If
        ' Runs after the reset, so the fields are already zero when a failure code raises.
        errHandler("lameInit", lErr, True)
    End Sub
    Private Sub LameClose()
        If m_hBeStream <> 0 Then
            Dim lErr As ELameErrorCode

            '--------------------------------------------
            ' Close the interface
            '--------------------------------------------
            lErr = beCloseStream(m_hBeStream)
            ' Fields are cleared before errHandler, so a raised close error still leaves no handle
            ' to close twice.
            m_hBeStream = 0
            m_dwSamples = 0
            m_dwBufferSize = 0
            errHandler("lameClose", lErr, True)

        End If
    End Sub

    '--------------------------------------------
    ' Helper methods
    '--------------------------------------------
    Private Function createMp3Writer() As clsMP3Writer
        'should always use parameters returned from Lame
        'to ensure enough buffer space is used

        Dim cWriter As clsMP3Writer

        cWriter = New clsMP3Writer
        cWriter.BufferSize = m_dwBufferSize
        cWriter.FileName = m_sFileOut
        createMp3Writer = cWriter
    End Function
    Private Function createWavReader() As clsWavReader
        'should always use parameters returned from Lame
        'to ensure enough buffer space is used

        Dim cReader As clsWavReader

        cReader = New clsWavReader

        ' Integer division: 2305 gives 1152.
        cReader.ReadBufferSize = m_dwSamples \ 2
        cReader.FileName = m_sFileIn
        createWavReader = cReader
    End Function

    '--------------------------------------------
    ' Error handler
    '--------------------------------------------
    Private Sub errHandler(ByVal sProc As String, ByVal lErr As Integer, ByVal bLameError As Boolean)

        'allow for normal errors as well as lame specific errors
        Dim sErr As String

        ' Code 0 returns silently. Every other code raises, and codes not listed raise with an
        ' empty description.
        If bLameError Then
            Select Case lErr
                Case 0
                    '--------------------------------------------
                    ' Success!
                    '--------------------------------------------
                    Exit Sub
                Case ELameErrorCode.BE_ERR_INVALID_FORMAT
                    '--------------------------------------------
                    ' reported by lameInit or lameEncode
                    '--------------------------------------------
                    sErr = "Invalid Format"
                Case ELameErrorCode.BE_ERR_INVALID_FORMAT_PARAMETERS
                    '--------------------------------------------
                    ' reported by lameInit
                    sErr = "Invalid Format Parameters"
                    '--------------------------------------------
                Case ELameErrorCode.BE_ERR_NO_MORE_HANDLES
                    '--------------------------------------------
                    ' reported by lameInit
                    sErr = "Out of LAME handles"
                    '--------------------------------------------
                Case ELameErrorCode.BE_ERR_INVALID_HANDLE
                    '--------------------------------------------
                    ' reported by lameEncode, lameDeinit, lameClose
                    sErr = "LAME handle is invalid"
                    '--------------------------------------------
                Case ELameErrorCode.BE_ERR_BUFFER_TOO_SMALL
                    '--------------------------------------------
                    ' reported by lameEncode, lameDeinit
                    sErr = "Buffer is too small"
            End Select
        Else
            Select Case lErr
                '--------------------------------------------
                ' App specific error messages
                Case 1
                    sErr = "Lame engine not initialised"
            End Select
        End If
        ' The source is the assembly name, a dot and the procedure name.
        Err.Raise(cErrBase + lErr, _
                My.Application.Info.AssemblyName & "." & sProc, sErr)
    End Sub

    '--------------------------------------------
    ' Constructor/destructor
    '--------------------------------------------

    Private Sub Class_Initialize_Renamed()
        'User configurable options can be initialised here
        'Look up the ELameSampleRate and ELameBitRate Enums
        'for available sample rates and bit rates

        'Initialize with Fastest values!

        m_tBeConfig.dwConfig = EBeConfigFormat.BE_CONFIG_LAME
        With m_tBeConfig.format_Renamed.lvh1
            .dwStructVersion = 1
            .dwStructSize = 331
            .dwSampleRate = ELameSampleRate.eLameSampleRate32000
            .dwReSampleRate = 0
            .nMode = ELameOutputModeOption.BE_MP3_MODE_MONO
            ' m_lEncodeQuality is still 0 here, so the initial preset is LQP_NORMAL_QUALITY.
            ' Encode replaces it from EncodeQuality.
            .nPreset = m_lEncodeQuality
            .dwMpegVersion = ELameMP3Version.MPEG1
            .dwPsyModel = 0
            .dwEmphasis = 0
            .bOriginal = 1
            .bWriteVBRHeader = 1
            .bNoBitRes = 1
            .bEnableVBR = 0
        End With
    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        LameClose()
    End Sub

    ''' <summary>
    ''' Closes a stream still open after an aborted Encode. This runs on the finalizer thread at a
    ''' time the garbage collector chooses.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
