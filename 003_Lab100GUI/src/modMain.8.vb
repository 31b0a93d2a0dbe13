Option Strict Off
Option Explicit On

''' <summary>
''' Names of the main module that the other files use and no piece of modMain declares.
''' </summary>
Partial Module modMain

    Public Declare Function GetForegroundWindow Lib "user32" () As Integer
    ''' <summary>
    ''' Milliseconds since Windows started (32 bits, wraps after about 49.7 days).
    ''' </summary>
    Public Declare Function timeGetTime Lib "winmm.dll" () As Integer

    ' SHChangeNotify: file associations changed; item arguments are ID lists
    Public Const SHCNE_ASSOCCHANGED As Integer = &H8000000
    Public Const SHCNF_IDLIST As Integer = &H0

    ' Seat states of the intercom lists (clsStudent.lStudentState / lStudentStateOld), drawn as in
    ' modGraphics.RefreshStudentIcons: 0 normal, 1 active, 2 speaking, 7 intercom.
    Public Const eSTUDENT_NOTHING As Integer = 0
    Public Const eSTUDENT_IDLE As Integer = 0
    Public Const eSTUDENT_AUTHORIZED As Integer = 1
    Public Const eSTUDENT_CONNECT As Integer = 2
    Public Const eSTUDENT_BREAK As Integer = 7
    Public Const eERR_NO_ERROR As Integer = 0

    ' States of frmTMethod.UpdateActivityButton and the Tag of ucBtnFileOptions
    Public Const BUTTON_STATE_ENABLED As Integer = 0
    Public Const BUTTON_STATE_PRESSED As Integer = 2
    Public Const BUTTON_STATE_DISABLED As Integer = 3
    Public Const FILE_CONTROL_BUTTON_STATE_ENABLED As Short = 0
    Public Const FILE_CONTROL_BUTTON_STATE_DISABLED As Short = 3

    ' Tag of the answer buttons of the quiz panel
    Public Const AN_NOTCLICKED As Integer = 0
    Public Const AN_CLICKED As Integer = 1

    ' Indices into frmDigiLab.imgFree / imgLock (0 normal, 1 down, 2 grey, 3 grey down, 4 disabled)
    Public Const FORMFREEGREY As Short = 2
    Public Const FORMFREEGREYDOWN As Short = 3
    Public Const FORMLOCKGREY As Short = 2
    Public Const FORMLOCKGREYDOWN As Short = 3
    Public Const FORMLOCKDISABLED As Short = 4

    ' Device IDs of the media storage units (MSU, MSU2 .. MSU4)
    Public Const MSU_DEVICE_MASTER As Integer = 0
    Public Const MSU_DEVICE_SLAVE_1 As Integer = 1
    Public Const MSU_DEVICE_SLAVE_2 As Integer = 2
    Public Const MSU_DEVICE_SLAVE_3 As Integer = 3

    ' Operating modes (UI.lOperMode): demonstration without units, and the MSU modes whose
    ' recordings are saved as WAV files
    Public Const MODE_DEMONSTRATION As Integer = 0
    Public Const MODE_RECORD As Integer = 2
    Public Const MODE_BROADCAST_WITH_PLAY As Integer = 8

    ' Activity types with their own file naming in frmTestFiles
    Public Const INTERPRETATION_MODE As Integer = 2010
    Public Const FREE_MODE As Integer = 2014
    Public Const LAB_SUPERVISION_MODE As Integer = 2015
    Public Const SPEECH_RECOGNITION_MODE As Integer = 2016
    Public Const SIX_HATS_MODE As Integer = 2017
    Public Const GEPT As Integer = 2020

    ''' <summary>
    ''' Set by the Cancel button of frmCreateWav; frmCollect reads it after the save.
    ''' </summary>
    Public m_CreateWavCancelPressed As Boolean
    ''' <summary>
    ''' The 7-segment text last shown in the student recorder window.
    ''' </summary>
    Public lStudentsLCD As String

    ''' <summary>
    ''' Shows a diagnostic line in the classroom window's event viewer (Shift+F12); 0 when shown.
    ''' </summary>
    Public Function display_string(ByVal sText As String) As Integer
        frmDigiLab.txtEventViewer.AppendText(sText & vbCrLf)
        Return 0
    End Function

End Module
