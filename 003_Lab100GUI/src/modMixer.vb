' Drives a Windows multimedia mixer device through winmm.dll so the program can read and set
' volume and mute levels on the speaker output and on the line-in, microphone, auxiliary, CD,
' synthesizer and wave-out lines. OpenMixer opens a device and caches one MIXERCONTROL per volume
' and mute line in uMixerControls. The public Get and Set methods index that cache by enum value
' and go through SetControlValue and GetControlValue, which pass each value to the mixer API
' through globally allocated memory. The MediaSource property counts active sessions and, while
' any is active, keeps line-in and microphone muted, restoring their earlier states once the last
' one ends. The Get and Set calls rely on the shared hMixerHandle and cached control IDs, so
' OpenMixer must have succeeded first.
Option Explicit On

Imports System.Runtime.InteropServices

Module modMixer

    ''' <summary>
    ''' Return code of the winmm mixer calls on success; GetMixerControl and SetControlValue compare
    ''' against it.
    ''' </summary>
    Private Const MMSYSERR_NOERROR As Short = 0
    Private Const MIXER_SHORT_NAME_CHARS As Short = 16
    Private Const MIXER_LONG_NAME_CHARS As Short = 64
    Private Const MAXPNAMELEN As Short = 32
    Private Const MAXERRORLENGTH As Short = 128
    Private Const MM_MIXM_LINE_CHANGE As Integer = &H3D0
    Private Const MM_MIXM_CONTROL_CHANGE As Integer = &H3D1

    ''' <summary>
    ''' Mixer-specific error codes start at 1024, so invalid line, control and value come out as
    ''' 1024, 1025 and 1026.
    ''' </summary>
    Private Const MIXERR_BASE As Short = 1024
    Private Const MIXERR_INVALLINE As Integer = (MIXERR_BASE)
    Private Const MIXERR_INVALCONTROL As Integer = (MIXERR_BASE + 1)
    Private Const MIXERR_INVALVALUE As Integer = (MIXERR_BASE + 2)
    Private Const MIXERR_LASTERROR As Integer = (MIXERR_BASE + 2)

    ''' <summary>
    ''' Written as a hex literal, &amp;H80000000 is a negative Integer in VB with only the top bit
    ''' set; the device-type flags below use values 1 to 5 in the top four bits.
    ''' </summary>
    Private Const MIXER_OBJECTF_HANDLE As Integer = &H80000000
    Private Const MIXER_OBJECTF_MIXER As Integer = &H0
    Private Const MIXER_OBJECTF_HMIXER As Boolean = (MIXER_OBJECTF_HANDLE Or MIXER_OBJECTF_MIXER)
    Private Const MIXER_OBJECTF_WAVEOUT As Integer = &H10000000
    Private Const MIXER_OBJECTF_HWAVEOUT As Boolean = (MIXER_OBJECTF_HANDLE Or MIXER_OBJECTF_WAVEOUT)
    Private Const MIXER_OBJECTF_WAVEIN As Integer = &H20000000
    Private Const MIXER_OBJECTF_HWAVEIN As Boolean = (MIXER_OBJECTF_HANDLE Or MIXER_OBJECTF_WAVEIN)
    Private Const MIXER_OBJECTF_MIDIOUT As Integer = &H30000000
    Private Const MIXER_OBJECTF_HMIDIOUT As Boolean = (MIXER_OBJECTF_HANDLE Or MIXER_OBJECTF_MIDIOUT)
    Private Const MIXER_OBJECTF_MIDIIN As Integer = &H40000000
    Private Const MIXER_OBJECTF_HMIDIIN As Boolean = (MIXER_OBJECTF_HANDLE Or MIXER_OBJECTF_MIDIIN)
    Private Const MIXER_OBJECTF_AUX As Integer = &H50000000

    Private Const MIXERLINE_LINEF_ACTIVE As Integer = &H1
    Private Const MIXERLINE_LINEF_DISCONNECTED As Integer = &H8000
    Private Const MIXERLINE_LINEF_SOURCE As Integer = &H80000000

    ''' <summary>
    ''' Destination component types count up from 0, so speakers, the only destination OpenMixer
    ''' reads, is 4.
    ''' </summary>
    Private Const MIXERLINE_COMPONENTTYPE_DST_FIRST As Integer = &H0
    Private Const MIXERLINE_COMPONENTTYPE_DST_UNDEFINED As Decimal = (MIXERLINE_COMPONENTTYPE_DST_FIRST + 0)
    Private Const MIXERLINE_COMPONENTTYPE_DST_DIGITAL As Decimal = (MIXERLINE_COMPONENTTYPE_DST_FIRST + 1)
    Private Const MIXERLINE_COMPONENTTYPE_DST_LINE As Decimal = (MIXERLINE_COMPONENTTYPE_DST_FIRST + 2)
    Private Const MIXERLINE_COMPONENTTYPE_DST_MONITOR As Decimal = (MIXERLINE_COMPONENTTYPE_DST_FIRST + 3)
    Private Const MIXERLINE_COMPONENTTYPE_DST_SPEAKERS As Decimal = (MIXERLINE_COMPONENTTYPE_DST_FIRST + 4)
    Private Const MIXERLINE_COMPONENTTYPE_DST_HEADPHONES As Decimal = (MIXERLINE_COMPONENTTYPE_DST_FIRST + 5)
    Private Const MIXERLINE_COMPONENTTYPE_DST_TELEPHONE As Decimal = (MIXERLINE_COMPONENTTYPE_DST_FIRST + 6)
    Private Const MIXERLINE_COMPONENTTYPE_DST_WAVEIN As Decimal = (MIXERLINE_COMPONENTTYPE_DST_FIRST + 7)
    Private Const MIXERLINE_COMPONENTTYPE_DST_VOICEIN As Decimal = (MIXERLINE_COMPONENTTYPE_DST_FIRST + 8)
    Private Const MIXERLINE_COMPONENTTYPE_DST_LAST As Decimal = (MIXERLINE_COMPONENTTYPE_DST_FIRST + 8)

    ''' <summary>
    ''' Source component types count up from &amp;H1000, so line-in is &amp;H1002, the microphone
    ''' &amp;H1003, wave-out &amp;H1008 and auxiliary &amp;H1009.
    ''' </summary>
    Private Const MIXERLINE_COMPONENTTYPE_SRC_FIRST As Integer = &H1000
    Private Const MIXERLINE_COMPONENTTYPE_SRC_UNDEFINED As Decimal = (MIXERLINE_COMPONENTTYPE_SRC_FIRST + 0)
    Private Const MIXERLINE_COMPONENTTYPE_SRC_DIGITAL As Decimal = (MIXERLINE_COMPONENTTYPE_SRC_FIRST + 1)
    Private Const MIXERLINE_COMPONENTTYPE_SRC_LINE As Decimal = (MIXERLINE_COMPONENTTYPE_SRC_FIRST + 2)
    Private Const MIXERLINE_COMPONENTTYPE_SRC_MICROPHONE As Decimal = (MIXERLINE_COMPONENTTYPE_SRC_FIRST + 3)
    Private Const MIXERLINE_COMPONENTTYPE_SRC_SYNTHESIZER As Decimal = (MIXERLINE_COMPONENTTYPE_SRC_FIRST + 4)
    Private Const MIXERLINE_COMPONENTTYPE_SRC_COMPACTDISC As Decimal = (MIXERLINE_COMPONENTTYPE_SRC_FIRST + 5)
    Private Const MIXERLINE_COMPONENTTYPE_SRC_TELEPHONE As Decimal = (MIXERLINE_COMPONENTTYPE_SRC_FIRST + 6)
    Private Const MIXERLINE_COMPONENTTYPE_SRC_PCSPEAKER As Decimal = (MIXERLINE_COMPONENTTYPE_SRC_FIRST + 7)
    Private Const MIXERLINE_COMPONENTTYPE_SRC_WAVEOUT As Decimal = (MIXERLINE_COMPONENTTYPE_SRC_FIRST + 8)
    Private Const MIXERLINE_COMPONENTTYPE_SRC_AUXILIARY As Decimal = (MIXERLINE_COMPONENTTYPE_SRC_FIRST + 9)
    Private Const MIXERLINE_COMPONENTTYPE_SRC_ANALOG As Decimal = (MIXERLINE_COMPONENTTYPE_SRC_FIRST + 10)
    Private Const MIXERLINE_COMPONENTTYPE_SRC_LAST As Decimal = (MIXERLINE_COMPONENTTYPE_SRC_FIRST + 10)

    Private Const MIXERLINE_TARGETTYPE_UNDEFINED As Short = 0
    Private Const MIXERLINE_TARGETTYPE_WAVEOUT As Short = 1
    Private Const MIXERLINE_TARGETTYPE_WAVEIN As Short = 2
    Private Const MIXERLINE_TARGETTYPE_MIDIOUT As Short = 3
    Private Const MIXERLINE_TARGETTYPE_MIDIIN As Short = 4
    Private Const MIXERLINE_TARGETTYPE_AUX As Short = 5

    ''' <summary>
    ''' These values select how mixerGetLineInfo finds a line; GetMixerControl uses the
    ''' component-type mode (3), which matches on the dwComponentType it fills in.
    ''' </summary>
    Private Const MIXER_GETLINEINFOF_DESTINATION As Integer = &H0
    Private Const MIXER_GETLINEINFOF_SOURCE As Integer = &H1
    Private Const MIXER_GETLINEINFOF_LINEID As Integer = &H2
    Private Const MIXER_GETLINEINFOF_COMPONENTTYPE As Integer = &H3
    Private Const MIXER_GETLINEINFOF_TARGETTYPE As Integer = &H4
    Private Const MIXER_GETLINEINFOF_QUERYMASK As Integer = &HF

    Private Const MIXERCONTROL_CONTROLF_UNIFORM As Integer = &H1
    Private Const MIXERCONTROL_CONTROLF_MULTIPLE As Integer = &H2
    Private Const MIXERCONTROL_CONTROLF_DISABLED As Integer = &H80000000

    ''' <summary>
    ''' A control type packs a class into the top four bits, a subclass into the next four and units
    ''' into the next eight, and these masks pull those parts apart.
    ''' </summary>
    Private Const MIXERCONTROL_CT_CLASS_MASK As Integer = &HF0000000
    Private Const MIXERCONTROL_CT_CLASS_CUSTOM As Integer = &H0
    Private Const MIXERCONTROL_CT_CLASS_METER As Integer = &H10000000
    Private Const MIXERCONTROL_CT_CLASS_SWITCH As Integer = &H20000000
    Private Const MIXERCONTROL_CT_CLASS_NUMBER As Integer = &H30000000
    Private Const MIXERCONTROL_CT_CLASS_SLIDER As Integer = &H40000000
    Private Const MIXERCONTROL_CT_CLASS_FADER As Integer = &H50000000
    Private Const MIXERCONTROL_CT_CLASS_TIME As Integer = &H60000000
    Private Const MIXERCONTROL_CT_CLASS_LIST As Integer = &H70000000

    Private Const MIXERCONTROL_CT_SUBCLASS_MASK As Integer = &HF000000

    Private Const MIXERCONTROL_CT_SC_SWITCH_BOOLEAN As Integer = &H0
    Private Const MIXERCONTROL_CT_SC_SWITCH_BUTTON As Integer = &H1000000

    Private Const MIXERCONTROL_CT_SC_METER_POLLED As Integer = &H0

    Private Const MIXERCONTROL_CT_SC_TIME_MICROSECS As Integer = &H0
    Private Const MIXERCONTROL_CT_SC_TIME_MILLISECS As Integer = &H1000000

    Private Const MIXERCONTROL_CT_SC_LIST_SINGLE As Integer = &H0
    Private Const MIXERCONTROL_CT_SC_LIST_MULTIPLE As Integer = &H1000000

    Private Const MIXERCONTROL_CT_UNITS_MASK As Integer = &HFF0000
    Private Const MIXERCONTROL_CT_UNITS_CUSTOM As Integer = &H0
    Private Const MIXERCONTROL_CT_UNITS_BOOLEAN As Integer = &H10000
    Private Const MIXERCONTROL_CT_UNITS_SIGNED As Integer = &H20000
    Private Const MIXERCONTROL_CT_UNITS_UNSIGNED As Integer = &H30000
    Private Const MIXERCONTROL_CT_UNITS_DECIBELS As Integer = &H40000    '// in 10ths
    Private Const MIXERCONTROL_CT_UNITS_PERCENT As Integer = &H50000    '// in 10ths

    Private Const MIXERCONTROL_CONTROLTYPE_CUSTOM As Boolean = (MIXERCONTROL_CT_CLASS_CUSTOM Or MIXERCONTROL_CT_UNITS_CUSTOM)

    Private Const MIXERCONTROL_CONTROLTYPE_BOOLEANMETER As Boolean = (MIXERCONTROL_CT_CLASS_METER Or MIXERCONTROL_CT_SC_METER_POLLED Or MIXERCONTROL_CT_UNITS_BOOLEAN)
    Private Const MIXERCONTROL_CONTROLTYPE_SIGNEDMETER As Boolean = (MIXERCONTROL_CT_CLASS_METER Or MIXERCONTROL_CT_SC_METER_POLLED Or MIXERCONTROL_CT_UNITS_SIGNED)
    Private Const MIXERCONTROL_CONTROLTYPE_PEAKMETER As Boolean = (MIXERCONTROL_CONTROLTYPE_SIGNEDMETER + 1)
    Private Const MIXERCONTROL_CONTROLTYPE_UNSIGNEDMETER As Boolean = (MIXERCONTROL_CT_CLASS_METER Or MIXERCONTROL_CT_SC_METER_POLLED Or MIXERCONTROL_CT_UNITS_UNSIGNED)
    ''' <summary>
    ''' Switch class Or boolean units gives &amp;H20010000, so the mute type below, which adds 2, is
    ''' &amp;H20010002; that is the type OpenMixer looks up for each mute line.
    ''' </summary>
    Private Const MIXERCONTROL_CONTROLTYPE_BOOLEAN As Integer = (MIXERCONTROL_CT_CLASS_SWITCH Or MIXERCONTROL_CT_SC_SWITCH_BOOLEAN Or MIXERCONTROL_CT_UNITS_BOOLEAN)
    Private Const MIXERCONTROL_CONTROLTYPE_ONOFF As Boolean = (MIXERCONTROL_CONTROLTYPE_BOOLEAN + 1)
    Private Const MIXERCONTROL_CONTROLTYPE_MUTE As Integer = (MIXERCONTROL_CONTROLTYPE_BOOLEAN Or &H2)
    Private Const MIXERCONTROL_CONTROLTYPE_MONO As Boolean = (MIXERCONTROL_CONTROLTYPE_BOOLEAN Or &H3)
    Private Const MIXERCONTROL_CONTROLTYPE_LOUDNESS As Boolean = (MIXERCONTROL_CONTROLTYPE_BOOLEAN Or &H4)
    Private Const MIXERCONTROL_CONTROLTYPE_STEREOENH As Boolean = (MIXERCONTROL_CONTROLTYPE_BOOLEAN Or &H5)
    Private Const MIXERCONTROL_CONTROLTYPE_BUTTON As Boolean = (MIXERCONTROL_CT_CLASS_SWITCH Or MIXERCONTROL_CT_SC_SWITCH_BUTTON Or MIXERCONTROL_CT_UNITS_BOOLEAN)

    Private Const MIXERCONTROL_CONTROLTYPE_DECIBELS As Boolean = (MIXERCONTROL_CT_CLASS_NUMBER Or MIXERCONTROL_CT_UNITS_DECIBELS)
    Private Const MIXERCONTROL_CONTROLTYPE_SIGNED As Boolean = (MIXERCONTROL_CT_CLASS_NUMBER Or MIXERCONTROL_CT_UNITS_SIGNED)
    Private Const MIXERCONTROL_CONTROLTYPE_UNSIGNED As Boolean = (MIXERCONTROL_CT_CLASS_NUMBER Or MIXERCONTROL_CT_UNITS_UNSIGNED)
    Private Const MIXERCONTROL_CONTROLTYPE_PERCENT As Boolean = (MIXERCONTROL_CT_CLASS_NUMBER Or MIXERCONTROL_CT_UNITS_PERCENT)

    Private Const MIXERCONTROL_CONTROLTYPE_SLIDER As Boolean = (MIXERCONTROL_CT_CLASS_SLIDER Or MIXERCONTROL_CT_UNITS_SIGNED)
    Private Const MIXERCONTROL_CONTROLTYPE_PAN As Boolean = (MIXERCONTROL_CONTROLTYPE_SLIDER + 1)
    Private Const MIXERCONTROL_CONTROLTYPE_QSOUNDPAN As Boolean = (MIXERCONTROL_CONTROLTYPE_SLIDER Or &H2)
    ''' <summary>
    ''' Fader class Or unsigned units is &amp;H50030000, so the volume type that OpenMixer requests
    ''' for every volume line is &amp;H50030001.
    ''' </summary>
    Private Const MIXERCONTROL_CONTROLTYPE_FADER As Integer = (MIXERCONTROL_CT_CLASS_FADER Or MIXERCONTROL_CT_UNITS_UNSIGNED)
    Private Const MIXERCONTROL_CONTROLTYPE_VOLUME As Integer = (MIXERCONTROL_CONTROLTYPE_FADER + 1)
    Private Const MIXERCONTROL_CONTROLTYPE_BASS As Boolean = (MIXERCONTROL_CT_CLASS_FADER Or MIXERCONTROL_CT_UNITS_SIGNED Or &H2)
    Private Const MIXERCONTROL_CONTROLTYPE_TREBLE As Boolean = (MIXERCONTROL_CT_CLASS_FADER Or MIXERCONTROL_CT_UNITS_SIGNED Or &H3)
    Private Const MIXERCONTROL_CONTROLTYPE_EQUALIZER As Boolean = (MIXERCONTROL_CT_CLASS_FADER Or MIXERCONTROL_CT_UNITS_SIGNED Or &H4)
    Private Const MIXERCONTROL_CONTROLTYPE_SINGLESELECT As Boolean = (MIXERCONTROL_CT_CLASS_LIST Or MIXERCONTROL_CT_SC_LIST_SINGLE Or MIXERCONTROL_CT_UNITS_BOOLEAN)
    Private Const MIXERCONTROL_CONTROLTYPE_MUX As Boolean = (MIXERCONTROL_CONTROLTYPE_SINGLESELECT + 1)
    Private Const MIXERCONTROL_CONTROLTYPE_MULTIPLESELECT As Boolean = (MIXERCONTROL_CT_CLASS_LIST Or MIXERCONTROL_CT_SC_LIST_MULTIPLE Or MIXERCONTROL_CT_UNITS_BOOLEAN)
    Private Const MIXERCONTROL_CONTROLTYPE_MIXER As Boolean = (MIXERCONTROL_CONTROLTYPE_MULTIPLESELECT + 1)

    Private Const MIXERCONTROL_CONTROLTYPE_MICROTIME As Boolean = (MIXERCONTROL_CT_CLASS_TIME Or MIXERCONTROL_CT_SC_TIME_MICROSECS Or MIXERCONTROL_CT_UNITS_UNSIGNED)
    Private Const MIXERCONTROL_CONTROLTYPE_MILLITIME As Boolean = (MIXERCONTROL_CT_CLASS_TIME Or MIXERCONTROL_CT_SC_TIME_MILLISECS Or MIXERCONTROL_CT_UNITS_UNSIGNED)

    ''' <summary>
    ''' GetMixerControl asks for one control of a given type on a line (mode 2) rather than the full
    ''' list of controls.
    ''' </summary>
    Private Const MIXER_GETLINECONTROLSF_ALL As Integer = &H0
    Private Const MIXER_GETLINECONTROLSF_ONEBYID As Integer = &H1
    Private Const MIXER_GETLINECONTROLSF_ONEBYTYPE As Integer = &H2
    Private Const MIXER_GETLINECONTROLSF_QUERYMASK As Integer = &HF

    ''' <summary>
    ''' Value mode (0) reads or writes the control's current value rather than its list text;
    ''' GetControlValue uses it here and SetControlValue uses the matching set flag.
    ''' </summary>
    Private Const MIXER_GETCONTROLDETAILSF_VALUE As Integer = &H0
    Private Const MIXER_GETCONTROLDETAILSF_LISTTEXT As Integer = &H1
    Private Const MIXER_GETCONTROLDETAILSF_QUERYMASK As Integer = &HF

    Private Const MIXER_SETCONTROLDETAILSF_VALUE As Integer = &H0
    Private Const MIXER_SETCONTROLDETAILSF_CUSTOM As Integer = &H1
    Private Const MIXER_SETCONTROLDETAILSF_QUERYMASK As Integer = &HF

    Private Const CALLBACK_WINDOW As Integer = &H10000
    Private Const GWL_WNDPROC As Short = -4


    ''' <summary>
    ''' Volume lines are numbered 0 to 6; the values are slots in uMixerControls, not winmm
    ''' constants.
    ''' </summary>
    Enum VOL_CONTROL
        SPEAKER = 0
        LINEIN = 1
        MICROPHONE = 2
        SYNTHESIZER = 3
        COMPACTDISC = 4
        WAVEOUT = 5
        AUXILIARY = 6
    End Enum

    ''' <summary>
    ''' Mute lines continue the numbering from 7 to 13, so they share uMixerControls with the volume
    ''' slots without overlapping them.
    ''' </summary>
    Enum MUTE_CONTROL
        SPEAKER_MUTE = 7
        LINEIN_MUTE = 8
        MICROPHONE_MUTE = 9
        SYNTHESIZER_MUTE = 10
        COMPACTDISC_MUTE = 11
        WAVEOUT_MUTE = 12
        AUXILIARY_MUTE = 13
    End Enum


    ''' <summary>
    ''' winmm entry points; the A aliases are the ANSI variants, which fit the Char and Byte name
    ''' fields in the structures below.
    ''' </summary>
    Private Declare Function mixerGetNumDevs Lib "winmm.dll" () As Integer
    Private Declare Function mixerGetDevCaps Lib "winmm.dll" Alias "mixerGetDevCapsA" (ByVal uMxId As Integer, ByRef pmxcaps As MIXERCAPS, ByVal cbmxcaps As Integer) As Integer
    Private Declare Function mixerOpen Lib "winmm.dll" (ByRef phmx As Integer, ByVal uMxId As Integer, ByVal dwCallback As Integer, ByVal dwInstance As Integer, ByVal fdwOpen As Integer) As Integer
    Private Declare Function mixerClose Lib "winmm.dll" (ByVal hmx As Integer) As Integer
    Private Declare Function mixerMessage Lib "winmm.dll" (ByVal hmx As Integer, ByVal uMsg As Integer, ByVal dwParam1 As Integer, ByVal dwParam2 As Integer) As Integer
    Private Declare Function mixerGetLineInfo Lib "winmm.dll" Alias "mixerGetLineInfoA" (ByVal hmxobj As Integer, ByRef pmxl As MIXERLINE, ByVal fdwInfo As Integer) As Integer
    Private Declare Function mixerGetID Lib "winmm.dll" (ByVal hmxobj As Integer, ByRef pumxID As Integer, ByVal fdwId As Integer) As Integer
    Private Declare Function mixerGetLineControls Lib "winmm.dll" Alias "mixerGetLineControlsA" (ByVal hmxobj As Integer, ByRef pmxlc As MIXERLINECONTROLS, ByVal fdwControls As Integer) As Integer
    Private Declare Function mixerGetControlDetails Lib "winmm.dll" Alias "mixerGetControlDetailsA" (ByVal hmxobj As Integer, ByRef pmxcd As MIXERCONTROLDETAILS, ByVal fdwDetails As Integer) As Integer
    Private Declare Function mixerSetControlDetails Lib "winmm.dll" Alias "mixerSetControlDetails" (ByVal hmxobj As Integer, ByRef pmxcd As MIXERCONTROLDETAILS, ByVal fdwDetails As Integer) As Integer

    ''' <summary>
    ''' Overloads of RtlMoveMemory that copy cb bytes between a structure and an unmanaged address;
    ''' GetMixerControl and the two value helpers use them to move data into and out of the
    ''' GlobalAlloc buffer.
    ''' </summary>
    Private Declare Sub CopyStructFromPtr Lib "Kernel32" Alias "RtlMoveMemory" (ByRef struct As Object, ByVal ptr As Integer, ByVal cb As Integer)
    Private Declare Sub CopyPtrFromStruct Lib "Kernel32" Alias "RtlMoveMemory" (ByVal ptr As Integer, ByRef struct As Object, ByVal cb As Integer)
    Private Declare Sub CopyStructFromPtr Lib "Kernel32" Alias "RtlMoveMemory" (ByRef struct As MIXERCONTROL, ByVal ptr As Integer, ByVal cb As Integer)
    Private Declare Sub CopyStructFromPtr Lib "Kernel32" Alias "RtlMoveMemory" (ByRef struct As MIXERCONTROLDETAILS_UNSIGNED, ByVal ptr As Integer, ByVal cb As Integer)
    Private Declare Sub CopyPtrFromStruct Lib "Kernel32" Alias "RtlMoveMemory" (ByVal ptr As Integer, ByRef struct As MIXERCONTROLDETAILS_UNSIGNED, ByVal cb As Integer)

    ''' <summary>
    ''' GlobalAlloc returns a handle, GlobalLock turns it into the address placed in pamxctrl or
    ''' paDetails, and GlobalFree releases it once the data has been copied.
    ''' </summary>
    Private Declare Function GlobalAlloc Lib "Kernel32" (ByVal wFlags As Integer, ByVal dwBytes As Integer) As Integer
    Private Declare Function GlobalLock Lib "Kernel32" (ByVal hMem As Integer) As Integer
    Private Declare Function GlobalFree Lib "Kernel32" (ByVal hMem As Integer) As Integer

    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hWnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Private Declare Function CallWindowProc Lib "user32" Alias "CallWindowProcA" (ByVal lpPrevWndFunc As Integer, ByVal hWnd As Integer, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' These structures mirror winmm layouts field for field; the fixed-size array attributes give
    ''' each name field the length the API expects.
    ''' </summary>
    Private Structure MIXERCAPS
        Dim wMid As Short
        Dim wPid As Short
        Dim vDriverVersion As Integer
        <VBFixedString(MAXPNAMELEN), MarshalAs(UnmanagedType.ByValArray, SizeConst:=MAXPNAMELEN)> Dim szPname() As Char
        Dim fdwSupport As Integer
        Dim cDestinations As Integer
    End Structure


    Private Structure MIXERCONTROLDETAILS_BOOLEAN
        Dim fValue As Integer
    End Structure

    Private Structure MIXERCONTROLDETAILS_LISTTEXT
        Dim dwParam1 As Integer
        Dim dwParam2 As Integer
        <VBFixedString(MIXER_LONG_NAME_CHARS), MarshalAs(UnmanagedType.ByValArray, SizeConst:=MIXER_LONG_NAME_CHARS)> Dim szName() As Char
    End Structure

    Private Structure MIXERCONTROLDETAILS_SIGNED
        Dim lValue As Integer
    End Structure

    Private Structure MIXERCONTROLDETAILS_UNSIGNED
        Dim dwValue As Integer
    End Structure

    ''' <summary>
    ''' Describes one value transfer: the control ID, the channel count, and paDetails, an address
    ''' holding cbDetails bytes per channel with the value itself.
    ''' </summary>
    Private Structure MIXERCONTROLDETAILS
        Dim cbStruct As Integer
        Dim dwControlID As Integer
        Dim cChannels As Integer
        Dim item As Integer
        Dim cbDetails As Integer
        Dim paDetails As Integer
    End Structure

    ''' <summary>
    ''' Embedded in MIXERLINE as tTarget, so its size counts toward the length written to cbStruct.
    ''' </summary>
    Private Structure Target
        Dim dwType As Integer
        Dim dwDeviceID As Integer
        Dim wMid As Short
        Dim wPid As Short
        Dim vDriverVersion As Integer
        <VBFixedString(MAXPNAMELEN), MarshalAs(UnmanagedType.ByValArray, SizeConst:=MAXPNAMELEN)> Dim szPname() As Char
    End Structure

    ''' <summary>
    ''' Filled by mixerGetLineInfo; GetMixerControl sets only cbStruct and dwComponentType and reads
    ''' back only dwLineID.
    ''' </summary>
    Private Structure MIXERLINE
        Dim cbStruct As Integer
        Dim dwDestination As Integer
        Dim dwSource As Integer
        Dim dwLineID As Integer
        Dim fdwLine As Integer
        Dim dwUser As Integer
        Dim dwComponentType As Integer
        Dim cChannels As Integer
        Dim cConnections As Integer
        Dim cControls As Integer
        <VBFixedString(MIXER_SHORT_NAME_CHARS), MarshalAs(UnmanagedType.ByValArray, SizeConst:=MIXER_SHORT_NAME_CHARS)> Dim szShortName() As Char
        <VBFixedString(MIXER_LONG_NAME_CHARS), MarshalAs(UnmanagedType.ByValArray, SizeConst:=MIXER_LONG_NAME_CHARS)> Dim szName() As Char
        Dim tTarget As Target
    End Structure


    ''' <summary>
    ''' Kept per line in uMixerControls; later calls address the control by dwControlID and use
    ''' lMinimum and lMaximum to scale and clamp values.
    ''' </summary>
    Private Structure MIXERCONTROL
        Dim cbStruct As Integer        ' size in bytes of MIXERCONTROL
        Dim dwControlID As Integer   ' unique control id for mixer device
        Dim dwControlType As Integer   ' MIXERCONTROL_CONTROLTYPE_xxx
        Dim fdwControl As Integer   ' MIXERCONTROL_CONTROLF_xxx
        Dim cMultipleItems As Integer   ' if MIXERCONTROL_CONTROLF_MULTIPLE set
        <VBFixedArray(MIXER_SHORT_NAME_CHARS - 1), MarshalAs(UnmanagedType.ByValArray, SizeConst:=MIXER_SHORT_NAME_CHARS)> Dim szShortName() As Byte     ' short name of control
        <VBFixedArray(MIXER_LONG_NAME_CHARS - 1), MarshalAs(UnmanagedType.ByValArray, SizeConst:=MIXER_LONG_NAME_CHARS)> Dim szName() As Byte
        Dim lMinimum As Integer  ' Minimum value
        Dim lMaximum As Integer   ' Maximum value
        <VBFixedArray(9), MarshalAs(UnmanagedType.ByValArray, SizeConst:=10)> Dim RESERVED() As Integer

        ''' <summary>
        ''' Allocates the three array fields, which are Nothing in a freshly declared structure
        ''' value.
        ''' </summary>
        Public Sub Initialize()
            ReDim szShortName(MIXER_SHORT_NAME_CHARS)
            ReDim szName(MIXER_LONG_NAME_CHARS)
            ReDim RESERVED(10)
        End Sub
    End Structure

    ''' <summary>
    ''' Query for controls on one line: dwControl holds the wanted control type, and pamxctrl points
    ''' to cControls buffers of cbmxctrl bytes each, which the call fills.
    ''' </summary>
    Private Structure MIXERLINECONTROLS
        Dim cbStruct As Integer
        Dim dwLineID As Integer
        Dim dwControl As Integer
        Dim cControls As Integer
        Dim cbmxctrl As Integer
        Dim pamxctrl As Integer
    End Structure


    ''' <summary>
    ''' Twenty-one slots, indexed by the VOL_CONTROL values 0 to 6 and the MUTE_CONTROL values 7 to
    ''' 13.
    ''' </summary>
    Private uMixerControls(20) As MIXERCONTROL
    ''' <summary>
    ''' Handle from mixerOpen, shared by every Get and Set call; zero means no mixer is open, and
    ''' MediaSource checks for that before reopening.
    ''' </summary>
    Private hMixerHandle As Integer
    ''' <summary>
    ''' On/off flag per media session, indexed 1 to 3; slot 0 is not used.
    ''' </summary>
    Private mediaSources(3) As Boolean
    ''' <summary>
    ''' Number of sessions currently flagged on; line-in and microphone stay muted while it is above
    ''' zero.
    ''' </summary>
    Private mediaSourceCounter As Int16
    ''' <summary>
    ''' Mute states read just before the first session turned on, written back when the count
    ''' returns to zero.
    ''' </summary>
    Private lineInState As Boolean
    Private microphoneState As Boolean

    ''' <summary>
    ''' Reference-counts active media sessions: the first session turned on saves and mutes line-in
    ''' and microphone, and the last one turned off restores them. Nothing happens unless
    ''' UI.bMixerControl is True.
    ''' </summary>
    Public WriteOnly Property MediaSource(ByVal lsessId As Integer) As Boolean
        Set(ByVal Value As Boolean)
            Dim i As MUTE_CONTROL
            Dim currentState As Boolean

            If UI.bMixerControl = True Then
                ' Only slots 1 to 3 exist. Setting a flag to the value it already holds is
                ' ignored, so a session turned off without ever being on cannot push the counter
                ' below zero.
                If lsessId < 1 Or lsessId > 3 Then Exit Property

                ' If the status doesn't change, don't act!
                If mediaSources(lsessId) = Value Then Exit Property

                ' Now record the change
                mediaSources(lsessId) = Value

                ' Example: turning sessions 1 and 2 on gives a count of 2 with the mutes applied
                ' once; turning 2 off leaves 1, and only turning 1 off as well restores the saved
                ' states.
                If Value = True Then
                    ' One more
                    If mediaSourceCounter = 0 Then
                        ' At least one source is on - so mute linein and microphone, but memorize their current states first
                        If hMixerHandle = 0 Then OpenMixer(0)
                        ' The mixer is opened on demand first because GetMute and SetMute need
                        ' hMixerHandle and the cached controls. The states are read before muting
                        ' so that the restore brings back what was set before, not the forced
                        ' mute.
                        i = MUTE_CONTROL.LINEIN_MUTE
                        lineInState = GetMute(i)
                        i = MUTE_CONTROL.MICROPHONE_MUTE
                        microphoneState = GetMute(i)
                        ' Mute the items, so they don't disturb
                        i = MUTE_CONTROL.LINEIN_MUTE
                        ' SetMute returns False when mixerSetControlDetails fails; this is logged,
                        ' but the count still rises below.
                        currentState = SetMute(i, True)
                        If currentState <> True Then APPLOG.WriteLine("Cannot mute Line In")
                        i = MUTE_CONTROL.MICROPHONE_MUTE
                        currentState = SetMute(i, True)
                        If currentState <> True Then APPLOG.WriteLine("Cannot mute Microphone")
                    End If
                    mediaSourceCounter += 1
                Else
                    ' One less
                    mediaSourceCounter -= 1
                    ' Check if we close mixer
                    If mediaSourceCounter = 0 Then
                        ' restore mixer input levels
                        i = MUTE_CONTROL.LINEIN_MUTE
                        ' Restores the states saved when the first session came on.
                        SetMute(i, lineInState)
                        i = MUTE_CONTROL.MICROPHONE_MUTE
                        SetMute(i, microphoneState)
                    End If
                End If
            End If
        End Set
    End Property


    ' Opens the mixer device
    Public Function OpenMixer(ByVal MixerNumber As Integer) As Integer
        ' Returns -1 once mixerOpen succeeds, and 0 if the device number is out of range or the
        ' open fails. A line the device lacks leaves its slot in uMixerControls as it was, because
        ' GetMixerControl only copies on success.
        Dim returnValue As Integer

        ' Valid numbers run from 0 to mixerGetNumDevs minus 1; with no devices, every number is
        ' rejected.
        If MixerNumber < 0 Or MixerNumber > mixerGetNumDevs() - 1 Then Exit Function

        ' mixerOpen writes the handle straight into the module-level hMixerHandle; on a nonzero
        ' result the function exits with its default value of 0.
        returnValue = mixerOpen(hMixerHandle, MixerNumber, 0, 0, 0)
        If returnValue <> 0 Then Exit Function
        ' Get the MAIN volume controls
        returnValue = GetMixerControl(hMixerHandle, MIXERLINE_COMPONENTTYPE_DST_SPEAKERS, MIXERCONTROL_CONTROLTYPE_VOLUME, uMixerControls(VOL_CONTROL.SPEAKER))
        returnValue = GetMixerControl(hMixerHandle, MIXERLINE_COMPONENTTYPE_SRC_MICROPHONE, MIXERCONTROL_CONTROLTYPE_VOLUME, uMixerControls(VOL_CONTROL.MICROPHONE))
        returnValue = GetMixerControl(hMixerHandle, MIXERLINE_COMPONENTTYPE_SRC_AUXILIARY, MIXERCONTROL_CONTROLTYPE_VOLUME, uMixerControls(VOL_CONTROL.AUXILIARY))
        returnValue = GetMixerControl(hMixerHandle, MIXERLINE_COMPONENTTYPE_SRC_COMPACTDISC, MIXERCONTROL_CONTROLTYPE_VOLUME, uMixerControls(VOL_CONTROL.COMPACTDISC))
        returnValue = GetMixerControl(hMixerHandle, MIXERLINE_COMPONENTTYPE_SRC_SYNTHESIZER, MIXERCONTROL_CONTROLTYPE_VOLUME, uMixerControls(VOL_CONTROL.SYNTHESIZER))
        returnValue = GetMixerControl(hMixerHandle, MIXERLINE_COMPONENTTYPE_SRC_WAVEOUT, MIXERCONTROL_CONTROLTYPE_VOLUME, uMixerControls(VOL_CONTROL.WAVEOUT))
        returnValue = GetMixerControl(hMixerHandle, MIXERLINE_COMPONENTTYPE_SRC_LINE, MIXERCONTROL_CONTROLTYPE_VOLUME, uMixerControls(VOL_CONTROL.LINEIN))

        ' Get the MAIN mute controls
        returnValue = GetMixerControl(hMixerHandle, MIXERLINE_COMPONENTTYPE_DST_SPEAKERS, MIXERCONTROL_CONTROLTYPE_MUTE, uMixerControls(MUTE_CONTROL.SPEAKER_MUTE))
        returnValue = GetMixerControl(hMixerHandle, MIXERLINE_COMPONENTTYPE_SRC_MICROPHONE, MIXERCONTROL_CONTROLTYPE_MUTE, uMixerControls(MUTE_CONTROL.MICROPHONE_MUTE))
        returnValue = GetMixerControl(hMixerHandle, MIXERLINE_COMPONENTTYPE_SRC_AUXILIARY, MIXERCONTROL_CONTROLTYPE_MUTE, uMixerControls(MUTE_CONTROL.AUXILIARY_MUTE))
        returnValue = GetMixerControl(hMixerHandle, MIXERLINE_COMPONENTTYPE_SRC_COMPACTDISC, MIXERCONTROL_CONTROLTYPE_MUTE, uMixerControls(MUTE_CONTROL.COMPACTDISC_MUTE))
        returnValue = GetMixerControl(hMixerHandle, MIXERLINE_COMPONENTTYPE_SRC_SYNTHESIZER, MIXERCONTROL_CONTROLTYPE_MUTE, uMixerControls(MUTE_CONTROL.SYNTHESIZER_MUTE))
        returnValue = GetMixerControl(hMixerHandle, MIXERLINE_COMPONENTTYPE_SRC_WAVEOUT, MIXERCONTROL_CONTROLTYPE_MUTE, uMixerControls(MUTE_CONTROL.WAVEOUT_MUTE))
        returnValue = GetMixerControl(hMixerHandle, MIXERLINE_COMPONENTTYPE_SRC_LINE, MIXERCONTROL_CONTROLTYPE_MUTE, uMixerControls(MUTE_CONTROL.LINEIN_MUTE))

        ' -1 is the VB value of True, so callers can treat the result as a Boolean.
        OpenMixer = -1
    End Function


    ' Close the mixer device
    Public Function CloseMixer() As Integer
        ' Logs the handle and the return code of mixerClose, then zeroes the handle so that
        ' MediaSource reopens the device on its next use.
        APPLOG.WriteLine("-> mixerClose(" & CStr(hMixerHandle) & ")")
        CloseMixer = mixerClose(hMixerHandle)
        APPLOG.WriteLine("   Return value = " & CStr(CloseMixer))
        ' CInt(False) is 0.
        hMixerHandle = CInt(False)
    End Function

    ' Set the new volume
    Public Function SetVolume(ByRef Control As VOL_CONTROL, ByVal NewVolume As Integer) As Integer
        ' For controls whose maximum exceeds 100, NewVolume is on a 0 to 100 scale.
        ' SetControlValue scales and clamps it, and CInt turns its True or False into -1 or 0.
        SetVolume = CInt(SetControlValue(hMixerHandle, uMixerControls(Control), NewVolume))
    End Function

    ' Check the volume
    Public Function GetVolume(ByRef Control As VOL_CONTROL) As Integer
        ' For wide-range controls the result is on the same 0 to 100 scale that SetVolume takes;
        ' otherwise it is the raw control value.
        GetVolume = GetControlValue(hMixerHandle, uMixerControls(Control))
    End Function

    Public Function SetMute(ByRef Control As MUTE_CONTROL, ByVal MuteState As Boolean) As Boolean
        Dim NewMute As Integer

        ' CInt maps True to -1 and False to 0; SetControlValue then clamps that number to the
        ' control's lMinimum to lMaximum range before sending it.
        NewMute = CInt(MuteState)
        SetMute = SetControlValue(hMixerHandle, uMixerControls(Control), NewMute)
    End Function

    Public Function GetMute(ByRef Control As MUTE_CONTROL) As Boolean
        ' Any nonzero control value counts as muted; zero compares equal to False and gives False.
        GetMute = (-(GetControlValue(hMixerHandle, uMixerControls(Control))) <> False)
    End Function

    ''' <summary>
    ''' Finds the line of the given component type, then asks for its one control of ctrlType
    ''' through a global memory buffer and copies the record into mxc. Returns -1 on success and 0
    ''' if either lookup fails; apart from cbStruct, mxc is only overwritten on success.
    ''' </summary>
    Private Function GetMixerControl(ByVal hMixer As Integer, ByVal componentType As Integer, ByVal ctrlType As Integer, ByRef mxc As MIXERCONTROL) As Integer
        Dim mxlc As MIXERLINECONTROLS
        Dim mxl As MIXERLINE
        Dim returnValue As Integer
        Dim hMem As Integer

        ' cbStruct tells the API the structure size, and dwComponentType is the search key in
        ' component-type mode.
        mxl.cbStruct = Len(mxl)
        mxl.dwComponentType = componentType
        returnValue = mixerGetLineInfo(hMixer, mxl, MIXER_GETLINEINFOF_COMPONENTTYPE)
        If returnValue = MMSYSERR_NOERROR Then
            mxlc.cbStruct = Len(mxlc)
            mxlc.dwLineID = mxl.dwLineID
            mxlc.dwControl = ctrlType
            ' Exactly one control of one type is requested, so the buffer only needs room for a
            ' single MIXERCONTROL.
            mxlc.cControls = 1
            mxlc.cbmxctrl = Len(mxc)
            ' The control record is written into unmanaged memory at pamxctrl, not into mxc, so it
            ' has to be copied back afterwards.
            hMem = GlobalAlloc(&H40, Len(mxc))
            mxlc.pamxctrl = GlobalLock(hMem)
            mxc.cbStruct = Len(mxc)
            returnValue = mixerGetLineControls(hMixer, mxlc, MIXER_GETLINECONTROLSF_ONEBYTYPE)
            If returnValue = MMSYSERR_NOERROR Then
                GetMixerControl = -1
                CopyStructFromPtr(mxc, mxlc.pamxctrl, Len(mxc))
            Else
                GetMixerControl = 0
            End If
            ' The buffer is freed whether or not the control query succeeded, and only after the
            ' copy.
            GlobalFree(hMem)
        Else
            ' A failed line lookup is logged with the error code, handle and component type, so a
            ' missing line on a device shows up in the log.
            APPLOG.WriteLine("Error in mixerGetLineInfo API function. Error: " & CStr(returnValue) & ", Params: hMixer: " _
                    & CStr(hMixer) & " mxl.dwComponentType: " & CStr(componentType))
            GetMixerControl = 0
        End If
    End Function

    ''' <summary>
    ''' Writes a single value to the control. When the maximum exceeds 100, the input is taken as a
    ''' percentage and multiplied by lMaximum \ 100 using integer division; on a 0 to 65535 control,
    ''' 50 becomes 50 * 655 = 32750 and 100 becomes 65500. The result is then clamped, so 120 gives
    ''' 78600 and is cut to 65535. Returns True only if mixerSetControlDetails succeeds.
    ''' </summary>
    Private Function SetControlValue(ByVal hMixer As Integer, ByRef mxc As MIXERCONTROL, ByVal NewVolume As Integer) As Boolean
        Dim mxcd As MIXERCONTROLDETAILS
        Dim dwValue As MIXERCONTROLDETAILS_UNSIGNED
        Dim returnValue As Integer
        Dim hMem As Integer

        ' Item 0 with a channel count of 1 sends one value for the whole control.
        mxcd.item = 0
        mxcd.dwControlID = mxc.dwControlID
        mxcd.cbStruct = Len(mxcd)
        mxcd.cbDetails = Len(dwValue)
        hMem = GlobalAlloc(&H40, Len(dwValue))
        mxcd.paDetails = GlobalLock(hMem)
        mxcd.cChannels = 1
        If mxc.lMaximum > 100 Then
            dwValue.dwValue = NewVolume * (mxc.lMaximum \ 100)
        Else
            dwValue.dwValue = NewVolume
        End If
        If dwValue.dwValue > mxc.lMaximum Then
            dwValue.dwValue = mxc.lMaximum
        End If
        If dwValue.dwValue < mxc.lMinimum Then
            dwValue.dwValue = mxc.lMinimum
        End If
        ' The value must be in the unmanaged buffer before the call, since the mixer reads it
        ' through paDetails.
        CopyPtrFromStruct(mxcd.paDetails, dwValue, Len(dwValue))
        returnValue = mixerSetControlDetails(hMixer, mxcd, MIXER_SETCONTROLDETAILSF_VALUE)
        ' The buffer is freed before the result is examined, because the return code is already
        ' held in returnValue.
        GlobalFree(hMem)
        If returnValue = MMSYSERR_NOERROR Then
            SetControlValue = True
        End If
    End Function

    ''' <summary>
    ''' Reads a single value and, when the maximum exceeds 100, converts it back to a percentage;
    ''' the division happens before lMinimum is subtracted. On a 0 to 65535 control, a raw 32750
    ''' gives 3275000 / 65535, about 49.97, which rounds to 50 when assigned to the Integer result,
    ''' matching what SetVolume(50) wrote.
    ''' </summary>
    Private Function GetControlValue(ByVal hMixer As Integer, ByRef mxc As MIXERCONTROL) As Integer
        Dim mxcd As MIXERCONTROLDETAILS
        Dim dwValue As MIXERCONTROLDETAILS_UNSIGNED
        Dim returnValue As Integer
        Dim hMem As Integer

        mxcd.item = 0
        mxcd.dwControlID = mxc.dwControlID
        mxcd.cbStruct = Len(mxcd)
        mxcd.cbDetails = Len(dwValue)
        hMem = GlobalAlloc(&H40, Len(dwValue))
        mxcd.paDetails = GlobalLock(hMem)
        mxcd.cChannels = 1
        returnValue = mixerGetControlDetails(hMixer, mxcd, MIXER_GETCONTROLDETAILSF_VALUE)
        ' The mixer wrote the value into the global buffer, so it is copied into dwValue before
        ' the buffer is freed below.
        CopyStructFromPtr(dwValue, mxcd.paDetails, Len(dwValue))
        If mxc.lMaximum > 100 Then
            GetControlValue = (dwValue.dwValue * 100) / mxc.lMaximum - mxc.lMinimum
        Else
            GetControlValue = dwValue.dwValue
        End If
        GlobalFree(hMem)
    End Function

End Module
