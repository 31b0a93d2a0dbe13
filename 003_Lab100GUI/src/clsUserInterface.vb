' Keeps program-wide settings, paths, window flags and keyed collections as public fields, with a
' few properties that derive state from them. The active-tab key selects entries from cSessions,
' cStatusBars and cMethodForms, so it must be set to a key present in those collections before
' ActiveStatusbar or ActiveMethodForm is read. Setting lLastClickedStudent resolves and caches a
' group member, which LastClickedStudent later returns. Test-file saving is tracked through size,
' position and state properties, and TestFileSavedPercent is computed from them on demand. The
' constructor starts both student indexes at 99 and the call mode at none.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
'--------------------------------------------------------------------------------------------
' Module       : clsUserInterface
' Description  : Contains data for the User Interface
'--------------------------------------------------------------------------------------------
''' <summary>
''' Shared teacher-console state, reached elsewhere through UI. It also wires the active tab, the
''' last clicked student and test-file saving progress to the form and to the group.
''' </summary>
Friend Class clsUserInterface

    Public sUserName As String
    Public sHelpPath As String = Nothing
    Public sKnowledgeBasePath As String = Nothing


    Public bLoginEnabled As Boolean
    Public bAutomonitorStarted As Boolean
    Public bAllCallConnected As Boolean
    Public bSACallConnected As Boolean

    Public bMixerControl As Boolean
    Public bEnableAutomaticFolderCreation As Boolean
    Public bEnableDeleteOriginalWavs As Boolean

    Public bAttendanceWindowVisible As Boolean

    Public bCheckMSUMapping As Boolean
    Public bConvertDllLoaded As Boolean
    Public bDemoStop As Boolean
    Public bIntercomConnected As Boolean
    Public bMenuWindowVisible As Boolean
    Public bMenuWindowLoaded As Boolean
    Public bSPMenuWindowVisible As Boolean
    Public bSPMenuWindowLoaded As Boolean
    Public bMonitorWindowVisible As Boolean
    Public bInfinityProgressbarVisible As Boolean
    Public bShowRecStatuses As Boolean
    Public bSystemUsageWindowVisible As Boolean
    Public bSettingsWindowVisible As Boolean
    Public bRSSFeedManagerWindowVisible As Boolean
    Public bRSSMasterTrackWindowVisible As Boolean
    Public bRSSNewRSSWindowVisible As Boolean
    Public bSourceControlsWindowVisible As Boolean
    Public bStudRecWindowVisible As Boolean
    Public bWindowMinimized As Boolean
    Public bDevMode As Boolean
    Public bRightToLeft As Boolean
    Public bPCStudentControlWindowVisible As Boolean
    Public bScreenToStudentsActive As Boolean
    Public bIsModelStudentOn As Boolean

    ''' <summary>
    ''' These are VB Collections, whose indexes start at 1 and whose items can be fetched by string
    ''' key. The Active properties below look up cSessions, cStatusBars and cMethodForms by the
    ''' active-tab key.
    ''' </summary>
    Public cDuplicateIDs As New Microsoft.VisualBasic.Collection
    Public cGraphWindows As New Microsoft.VisualBasic.Collection
    Public cGroups As New Microsoft.VisualBasic.Collection
    Public cMethodForms As New Microsoft.VisualBasic.Collection
    Public cProgramSources As New Microsoft.VisualBasic.Collection
    Public cProgramSourceList As New Microsoft.VisualBasic.Collection
    Public cReportWindows As New Microsoft.VisualBasic.Collection
    Public cSeatingPlans As New Microsoft.VisualBasic.Collection
    Public cSessions As New Microsoft.VisualBasic.Collection
    Public cStatusBars As New Microsoft.VisualBasic.Collection
    Public cSourceControlWindows As New Microsoft.VisualBasic.Collection
    Public cCDPlayerWindows As New Microsoft.VisualBasic.Collection
    Public cFiles As New Microsoft.VisualBasic.Collection
    Public cSaveFileForms As New Microsoft.VisualBasic.Collection

    Public lAutoMonitorInterval As Integer
    Public lComPort As Integer
    Public lFixedFileLength As Integer
    ''' <summary>
    ''' This is set only through the lLastClickedStudent property, whose setter also resolves the
    ''' matching student. The value 99 means no student is selected.
    ''' </summary>
    Private iLastClickedStudent As Integer
    Public lLastErrorType As Integer
    ''' <summary>
    ''' Starts at 99 in the constructor, the same no-student value used for the last clicked
    ''' student.
    ''' </summary>
    Public lModelStudent As Integer
    Public lOperMode As Integer
    Public lConfigOperMode As Integer
    ''' <summary>
    ''' These back the TestFile properties below; the size and the save position together give the
    ''' saved percentage.
    ''' </summary>
    Private lTestFileError As Integer
    Private lTestFileSize As Integer
    Private lTestFileSavePos As Integer
    Private lTestFileSavedPercent As Integer
    Private lTestFileSavingState As Integer
    Private m_iGradetype As Integer

    Public sAppVersion As String = Nothing
    Public sAppRegVersion As String = Nothing
    Public sTeacherName As String = Nothing
    Public sSeatingPlanFolderRoot As String = Nothing
    Public sSeatingPlanFolder As String = Nothing
    Public sStudentTracksFolder As String = Nothing
    Public cVideoSources As New Microsoft.VisualBasic.Collection
    Public lVideoComPortNr As Integer
    Public bIsVDSystemConfigured As Boolean
    Public sVDVersion As String

    Public bStudentLogin As Boolean
    Public bStudentLoginShowInAttendance As Boolean


    Public cFileCopyInProgress As New Collection

    Public bEnableBackgroundCollection As Boolean
    Public lBackgroundCollectionDestFileType As clsFile.FILE_TYPE

    Public bEnableDefaultSession As Boolean
    Public bDefaultSessionLoaded As Boolean
    Public bDefSesCond1 As Boolean
    Public bDefSesCond2 As Boolean
    Public bDefSesCond3 As Boolean

    Public eStudentCallMode As modSystemManager.STUDENT_CALL_MODE
    Public sReplicationFolder As String = Nothing
    Public sQuizFolder As String = Nothing

    Public bEnableTeacherCallOrder As Boolean
    Public bModelGroup As Boolean
    Public bSaveSessionCall As Boolean
    Public bFreeTimeAsk As Boolean

    Public iScreenSize As Short  '800 x 600, 1024 x 768, ...
    Public iIconSize As Short '20x20 or 25x25

    Public iAppLeft As Integer
    Public iAppTop As Integer
    Public iAppWidth As Integer
    Public iAppHeight As Integer
    Public CurrentScreenBounds As Rectangle
    Public bAppMaximized As Boolean
    Public bNoNamesDefined As Boolean
    Public iDefaultSaveFormat As Integer
    Public iTempSaveFormat As Integer
    Public bSaveToOneFile As Boolean
    Public bDelegateSaveOneFile As Boolean 'The save to one file option was being reset to Student when you change into delegate

    Public bDetailedFileNames As Boolean
    Public sDefaultSeatingPlan As String = Nothing

    Public sMediaPlayer As String

    ' Settings for Podcasting feature
    Public bPodcastFeature As Boolean
    Public bPodcastSecure As Boolean
    Public sPodcastServerAddress As String = Nothing
    Public sPodcastServerPort As String = Nothing
    Public sPodcastLoginName As String = Nothing
    Public sPodcastLoginPassword As String = Nothing
    Public sPodcastRSSPath As String = Nothing
    Public sPodcastDirs1 As String
    Public sPodcastDirs2 As String
    Public sPodcastDirs3 As String
    Public sPodcastDirs4 As String
    Public sPodcastDirs5 As String
    Public sPodcastDirs6 As String
    Public sPodcastDirs7 As String
    Public sPodcastDirs8 As String

    'Screen transfer settings
    Public iScreenBitRate As integer = 6000
    Public iScreenCaptureDevice As integer = 0
    Public iScreenFullUpdateOnError As integer = 0
    Public iScreenHighQualityDelay As integer = 1000
    Public iScreenMaxFPS As integer = 15
    Public iScreenParity As Integer = 0
    Public iScreenQualityHigh As integer = 80
    Public iScreenQualityLow As integer = 35
    Public iScreenQualityVideo As integer = 35
    Public iScreenTimeToFallFromVideoMode As Integer = 1000
    Public iScreenTimeToVideoMode As Integer = 5000

    ''' <summary>
    ''' Builds a new dictionary on every read, so changing the returned entries never alters the
    ''' fields. Each of the eleven screen settings is written under its own numeric key, as text
    ''' formatted with the invariant culture so it does not depend on regional settings. With the
    ''' defaults, key 3 holds "6000" and key 4 holds "15".
    ''' </summary>
    Public ReadOnly Property ScreenProperties As Dictionary(Of Short, String)

        Get
            Dim ret As Dictionary(Of Short, String)
            ret = New Dictionary(Of Short, String)()


            ret(3) = System.Convert.ToString(iScreenBitRate, Globalization.CultureInfo.InvariantCulture)
            'keys are the property ids in the dll - they shall not be translated to human readable ones       
            ret(19) = System.Convert.ToString(iScreenCaptureDevice, Globalization.CultureInfo.InvariantCulture)
            ret(14) = System.Convert.ToString(iScreenFullUpdateOnError, Globalization.CultureInfo.InvariantCulture)
            ret(15) = System.Convert.ToString(iScreenHighQualityDelay, Globalization.CultureInfo.InvariantCulture)
            ret(4) = System.Convert.ToString(iScreenMaxFPS, Globalization.CultureInfo.InvariantCulture)
            ret(8) = System.Convert.ToString(iScreenParity, Globalization.CultureInfo.InvariantCulture)
            ret(2) = System.Convert.ToString(iScreenQualityHigh, Globalization.CultureInfo.InvariantCulture)
            ret(1) = System.Convert.ToString(iScreenQualityLow, Globalization.CultureInfo.InvariantCulture)
            ret(16) = System.Convert.ToString(iScreenQualityVideo, Globalization.CultureInfo.InvariantCulture)
            ret(18) = System.Convert.ToString(iScreenTimeToFallFromVideoMode, Globalization.CultureInfo.InvariantCulture)
            ret(17) = System.Convert.ToString(iScreenTimeToVideoMode, Globalization.CultureInfo.InvariantCulture)

            Return ret
        End Get
    End Property


    Public ResetWindowPositions As Integer = 0
    Public AutoAttendance As Integer = 0 '0 = no auto attendance, 1 = auto attendance

    ''' <summary>
    ''' Holds the key of the current tab, used as the lookup key into cSessions, cStatusBars and
    ''' cMethodForms.
    ''' </summary>
    Private m_sActiveTab As String = Nothing

    Public sMediaFileOpenPath As String = Nothing
    Public sMSUFileCollectPath As String = Nothing
    Public sMSUFileOpenPath As String = Nothing
    Public sMSUFileSavePath As String = Nothing
    Public sMSUFileCollectPath2 As String = Nothing
    Public sMSUFileOpenPath2 As String = Nothing
    Public sMSUFileSavePath2 As String = Nothing
    Public sMSUFileCollectPath3 As String = Nothing
    Public sMSUFileOpenPath3 As String = Nothing
    Public sMSUFileSavePath3 As String = Nothing
    Public sMSUFileCollectPath4 As String = Nothing
    Public sMSUFileOpenPath4 As String = Nothing
    Public sMSUFileSavePath4 As String = Nothing
    Public sMSURootPath As String = Nothing
    Public sQUIZReportPath As String = Nothing
    Public sSelectedFolder As String = Nothing

    Public lMP3EncodeQuality As Short

    Private oStud As clsStudent = Nothing
    Private sTestFileErrorDiscr As String = Nothing
    ''' <summary>
    ''' Backing store for PresentCount, which the setter fills by adding to the assigned base value.
    ''' </summary>
    Private Count As Integer = 0

    ''' <summary>
    ''' The new key is stored first. Then, only when IsTherePCStudents(99) reports PC students, the
    ''' PC operations controls on frmDigiLab are enabled for key "1" or Nothing and disabled for any
    ''' other key. Otherwise the controls are left as they are.
    ''' </summary>
    Public Property sActiveTab() As String
        Get
            Return m_sActiveTab
        End Get
        Set(ByVal Value As String)
            m_sActiveTab = Value
            If My.Forms.frmDigiLab.IsTherePCStudents(99) Then
                If Value = "1" Or IsNothing(Value) Then
                    My.Forms.frmDigiLab.SetPCOperationsGUIEnabled(True)
                Else
                    My.Forms.frmDigiLab.SetPCOperationsGUIEnabled(False)
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property Lab90() As Boolean
        Get
            ' Both comparisons are always evaluated because Or does not short-circuit. The mode is
            ' read as UI.lOperMode, not from Me.
            Return nMaxMSU = 0 Or UI.lOperMode = 1
        End Get
    End Property

    ''' <summary>
    ''' Assigning a value uses it as a base and adds one for each group member that is connected,
    ''' present and not on self access. With two such members, assigning 0 yields 2 and assigning 5
    ''' yields 7. Members are counted afresh on each assignment, never when reading.
    ''' </summary>
    Public Property PresentCount() As Integer
        Get
            Return Count
        End Get
        Set(ByVal Value As Integer)
            Count = Value
            For Each oMember As clsStudent In GROUP.cGroupMembers
                If oMember.bConnected And oMember.Present And Not oMember.bSelfAccess Then
                    Count += 1
                End If
            Next
        End Set
    End Property


    Private m_licenseHolder As LicenseHolder = Nothing
    Private m_bOnTheAirLight As Boolean

    Private m_AudioCDDrive As System.IO.DriveInfo = Nothing

    Public Property AudioCDDrive() As System.IO.DriveInfo
        Get
            Return m_AudioCDDrive
        End Get
        Set(ByVal NewValue As System.IO.DriveInfo)
            m_AudioCDDrive = NewValue
        End Set
    End Property

    Public Property OnTheAirLight() As Boolean
        Get
            Return m_bOnTheAirLight
        End Get
        Set(ByVal Value As Boolean)
            m_bOnTheAirLight = Value
        End Set
    End Property

    Public Property AppLicenseHolder() As LicenseHolder
        Get
            Return m_licenseHolder
        End Get
        Set(ByVal Value As LicenseHolder)
            m_licenseHolder = Value
        End Set
    End Property


    ''' <summary>
    ''' The value 99 clears the cached student. Any other value below the group's member count is
    ''' turned into text and used as the key into GROUP.cGroupMembers, so the lookup relies on
    ''' members being stored under their number as key. Values at or above the count cache Nothing.
    ''' With three members, 2 looks up key "2" and 3 gives Nothing.
    ''' </summary>
    Public Property lLastClickedStudent() As Integer
        Get
            lLastClickedStudent = iLastClickedStudent
        End Get
        Set(ByVal Value As Integer)
            iLastClickedStudent = Value
            If Value = 99 Then
                oStud = Nothing
            Else
                If Value < GROUP.cGroupMembers.Count Then
                    oStud = GROUP.cGroupMembers.Item(iLastClickedStudent.ToString())
                Else
                    oStud = Nothing
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns the student cached by the last lLastClickedStudent assignment without looking it up
    ''' again, so later changes to the group do not show until the index is set again.
    ''' </summary>
    Public ReadOnly Property LastClickedStudent() As clsStudent
        Get
            LastClickedStudent = oStud
        End Get
    End Property

    ''' <summary>
    ''' Any failure in the lookup, such as a tab key with no session, yields Nothing instead of an
    ''' error, so callers must check for Nothing.
    ''' </summary>
    Public ReadOnly Property ActiveSession() As clsSession
        Get
            Try
                ActiveSession = UI.cSessions.Item(sActiveTab)
            Catch ex As Exception
                ActiveSession = Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Unlike ActiveSession, this lookup has no handler, so an active tab with no status bar entry
    ''' raises an error to the caller.
    ''' </summary>
    Public ReadOnly Property ActiveStatusbar() As frmStatusBar
        Get
            ActiveStatusbar = UI.cStatusBars.Item(sActiveTab)
        End Get
    End Property

    ''' <summary>
    ''' Same unguarded lookup as ActiveStatusbar, here against cMethodForms.
    ''' </summary>
    Public ReadOnly Property ActiveMethodForm() As frmTMethod
        Get
            ActiveMethodForm = UI.cMethodForms.Item(sActiveTab)
        End Get
    End Property

    Public Property TestFileError() As Integer
        Get
            TestFileError = lTestFileError
        End Get
        Set(ByVal Value As Integer)
            lTestFileError = Value
            ' After storing the code, the setter passes it to SetConvertErrorDescription, so the
            ' error code and its description are updated in one assignment.
            SetConvertErrorDescription(lTestFileError)
        End Set
    End Property

    Public Property GradeType() As Integer
        Get
            Return m_iGradetype
        End Get
        Set(ByVal Value As Integer)
            m_iGradetype = Value
        End Set
    End Property


    Public Property TestFileErrorDiscription() As String
        Get
            TestFileErrorDiscription = sTestFileErrorDiscr
        End Get
        Set(ByVal Value As String)
            sTestFileErrorDiscr = Value
        End Set
    End Property

    Public Property TestFileSavingState() As Integer
        Get
            TestFileSavingState = lTestFileSavingState
        End Get
        Set(ByVal Value As Integer)
            lTestFileSavingState = Value
        End Set
    End Property

    Public Property TestFileSize() As Integer
        Get
            TestFileSize = lTestFileSize
        End Get
        Set(ByVal Value As Integer)
            lTestFileSize = Value
            ' Assigning any size, even the same one, also resets TestFileSavingState to 0. A state
            ' for the new save must therefore be set after the size.
            lTestFileSavingState = 0
        End Set
    End Property

    Public Property TestFileSavePos() As Integer
        Get
            TestFileSavePos = lTestFileSavePos
        End Get
        Set(ByVal Value As Integer)
            lTestFileSavePos = Value
        End Set
    End Property

    Public ReadOnly Property TestFileSavedPercent() As Integer
        Get
            ' A size of 0 or less skips the division by size and reports 0.
            If lTestFileSize > 0 Then
                Dim dAux As Double
                ' The result equals the save position as a share of the size: size 2000 and
                ' position 500 give 100 - 75 = 25. Math.Round rounds half to even, so 12.5 becomes
                ' 12. The result is not clamped, so a position past the size gives more than 100.
                dAux = Math.Round(100 - ((lTestFileSize - lTestFileSavePos) / lTestFileSize) * 100, 0)
                TestFileSavedPercent = CInt(dAux)
            Else
                TestFileSavedPercent = 0
            End If
        End Get
    End Property

    Private Sub Class_Initialize_Renamed()
        ' Assigning 99 through the property rather than the field takes the setter branch that
        ' only clears the cached student, so construction does not touch GROUP.
        lLastClickedStudent = 99
        lModelStudent = 99
        eStudentCallMode = STUDENT_CALL_MODE.SM_CALL_MODE_NONE
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    Private Sub Class_Terminate_Renamed()
        Dim col As Microsoft.VisualBasic.Collection
    End Sub
    ''' <summary>
    ''' Empties cSeatingPlans in place, so references held elsewhere to the same collection also see
    ''' it empty.
    ''' </summary>
    Public Sub ClearSeatingPlans()
        ClearCollection(cSeatingPlans)
    End Sub

   
    ''' <summary>
    ''' The loop bound is fixed at the starting count, and index 1 is removed on each pass because
    ''' later items shift down after every removal. Three items take three passes, an empty
    ''' collection takes none, and Nothing returns at once.
    ''' </summary>
    Public Sub ClearCollection(ByRef cColl As Microsoft.VisualBasic.Collection)
        Dim i As Integer
        If cColl Is Nothing Then Exit Sub

        For i = 1 To cColl.Count
            cColl.Remove(1)
        Next
    End Sub

End Class
