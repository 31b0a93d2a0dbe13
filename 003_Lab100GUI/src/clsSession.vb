' Holds the state of one lab session and passes changes on to the session DLL and the UI as
' properties are set. The setters for ActivityType, ActivityState and MasterRecState call sm
' functions keyed by lSessionID and show a DLL error window on a nonzero return. They can also
' refresh the source-control window or student video. The setters for ProgSourceName,
' ProgSourceFileName and ActivityType recompute the free-file, free-mode and replay flags, partly
' through setFreeMode. lSessionID and the source name must therefore be set before the activity
' type, state and file name, because those setters read them. Duration is a counter advanced by
' AddDuration and formatted when read.
Option Strict Off
Option Explicit On

Friend Class clsSession
    ''' <summary>
    ''' Requests of frmTMethod.SetSessionState. STOPPED, ARMED and PAUSE_BLOCK_REC are also the
    ''' values that SessionState holds (0, 1 and 2 are the states with display text).
    ''' </summary>
    Public Enum SessionStates As Integer
        SESSION_STOPPED = 0
        SESSION_ARMED = 1
        SESSION_PAUSE_BLOCK_REC = 2
        SESSION_ON = 3
        SESSION_BLOCK_REC = 4
        SESSION_RESUME = 5
        SESSION_RESUME_BLOCK_REC = 6
    End Enum

    '- Config
    Public bEditMode As Boolean
    Public bMixMode As Boolean
    Public lMixSave As Short
    Public bFeedbackSound As Boolean
    '- Session state
    Public bFreeModePossible As Boolean
    Public bFreeFilePossible As Boolean
    Public bFreeModeIsOn As Boolean
    Public bRecordStudentTrack As Boolean
    Public bRecordMasterTrack As Boolean
    Public bReplayPossible As Boolean
    Public bStudRecorderLocked As Boolean
    Public bTeacherConnected As Boolean
    Public bStudentTracksChanged As Boolean
    Public bStudentTracksSaved As Boolean
    Public sStudentTrackFolder As String
    Public bMasterTrackSaved As Boolean
    '- Shortcuts
    Public bDirectFreeModePossible As Boolean
    Public bEnableBackgroundCollection As Boolean
    '- Preview
    Public lSessionColor As Integer
    Public lSessionColorShade As Integer
    Public lSessionColorOrg As Integer
    ''' <summary>
    ''' Passed to the session-level sm calls, and used as the key of this session's source-control
    ''' window and to pick this session's students from GROUP.cGroupMembers.
    ''' </summary>
    Public lSessionID As Integer
    Public lSourceStudentID As Integer
    Public sRefKey As String
    Public sSessionMethod As String
    ''' <summary>
    ''' Count advanced by AddDuration; the Duration getter reads it as seconds.
    ''' </summary>
    Private m_lDuration As Integer
    Private m_lErrCode As Integer
    Private m_lMasterRecState As Integer
    ''' <summary>
    ''' Return code of the latest sm call; where it is checked, zero means success.
    ''' </summary>
    Private m_lRetVal As Integer
    Private m_lSessionState As Integer
    Private m_lActivityType As Integer
    Private m_lActivityState As Integer
    Private m_sSessionStateText As String
    Private m_sProgSourceAliasName As String
    Private m_sProgSourceName As String
    Private m_sProgSourceFileName As String

    ''' <summary>
    ''' The setter stores the code and turns it into a letter. Only for the ELICE_MEDIA source does
    ''' it pass that letter's character code to smSetMasterRecState: for example, 8 becomes "P" and
    ''' Asc gives 80.
    ''' </summary>
    Public Property MasterRecState() As Integer
        Get
            MasterRecState = m_lMasterRecState
        End Get
        Set(ByVal Value As Integer)
            m_lMasterRecState = Value
            Dim sRecState As String
            ' Codes other than 16, 8, 1, 32 and 64 leave sRecState as Nothing, which compares
            ' equal to vbNullString, so the DLL call below is skipped.
            Select Case m_lMasterRecState
                Case 16
                    sRecState = "F"
                Case 8
                    sRecState = "P"
                Case 1
                    sRecState = "R"
                Case 32
                    sRecState = "S"
                Case 64
                    sRecState = "D"
            End Select
            '-
            If m_sProgSourceName = "ProgramSource_ELICE_MEDIA" And sRecState <> vbNullString Then
                m_lRetVal = smSetMasterRecState(lSessionID, Asc(UCase(sRecState)))
                If (m_lRetVal <> 0) Then
                    frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetMasterRecState(" & lSessionID & "," & Asc(UCase(sRecState)) & ")" & ERR_CANNOT_CONTINUE, False, "")
                End If
            End If
            '-
            If KeyExistsInCollection(CStr(lSessionID), UI.cSourceControlWindows, m_lErrCode) Then
                With CType(UI.cSourceControlWindows.Item(CStr(lSessionID)), frmSourceControls)
                    .ShowMasterRecState(0)
                End With
            End If

        End Set
    End Property
    ''' <summary>
    ''' The setter takes the 1-based index string that GetProgSourceName returns; "99", its
    ''' not-found result, keeps the current name but still reruns the free-file and free-mode
    ''' checks.
    ''' </summary>
    Public Property ProgSourceName() As String
        Get
            ProgSourceName = m_sProgSourceName
        End Get
        Set(ByVal Value As String)
            If Value <> CStr(99) Then
                m_sProgSourceName = UI.cProgramSourceList.Item(Val(Value))
            End If
            ' Only the media source can offer free file play. ProgSourceFileName raises the flag
            ' again, but only when this name is already set, so the name must be set before the
            ' file name.
            If m_sProgSourceName <> "ProgramSource_ELICE_MEDIA" Then
                bFreeFilePossible = False
            End If
            setFreeMode()
        End Set
    End Property
    ''' <summary>
    ''' The getter splits the seconds count with integer division and pads each part to two digits:
    ''' 3725 gives 1, 2 and 5, so "01:02:05", while 125 has no hours and gives "02:05".
    ''' </summary>
    Public Property Duration() As String
        Get
            Dim sHour As String
            Dim sMin As String
            Dim sSec As String
            Dim lHour, lMin, lSec As Integer
            '-
            lHour = m_lDuration \ (60 * 60)
            lMin = (m_lDuration - (lHour * 60 * 60)) \ 60
            lSec = (m_lDuration - (lHour * 60 * 60) - (lMin * 60))
            '-
            If lHour < 10 Then
                sHour = "0" & lHour.ToString()
            Else
                sHour = lHour.ToString()
            End If
            '-
            If lMin < 10 Then
                sMin = "0" & lMin.ToString()
            Else
                sMin = lMin.ToString()
            End If
            '-
            If lSec < 10 Then
                sSec = "0" & lSec.ToString()
            Else
                sSec = lSec.ToString()
            End If
            '-
            If lHour = 0 Then
                Duration = sMin & ":" & sSec
            Else
                Duration = sHour & ":" & sMin & ":" & sSec
            End If
        End Get
        Set(ByVal Value As String)
            ' Val reads only the leading number, so "90s" stores 90 and non-numeric text stores 0.
            m_lDuration = CInt(Val(Value))
        End Set
    End Property
    ''' <summary>
    ''' The setter stores any value, but only 0, 1 and 2 get display text; any other value clears
    ''' SessionStateText.
    ''' </summary>
    Public Property SessionState() As Integer
        Get
            SessionState = m_lSessionState
        End Get
        Set(ByVal Value As Integer)
            m_lSessionState = Value
            Select Case Value
                Case 2
                    m_sSessionStateText = TRANSLATION.text(10632)
                    If m_sProgSourceName = "ProgramSource_TEACHER" Then
                        bTeacherConnected = False
                        SetOnTheAirLight(False)
                    End If
                Case 1
                    m_sSessionStateText = TRANSLATION.text(10676)
                    ' Resets the saved flags on the session of the active tab, which is this
                    ' instance only when this session is the one shown.
                    With CType(UI.cSessions.Item(UI.sActiveTab), clsSession)
                        .bMasterTrackSaved = False
                        .bStudentTracksSaved = False
                    End With
                    If m_sProgSourceName = "ProgramSource_TEACHER" Then
                        bTeacherConnected = True
                        SetOnTheAirLight(True)
                    End If
                Case 0
                    m_sSessionStateText = TRANSLATION.text(10699)
                    ' Unlike states 1 and 2, stopping clears bTeacherConnected for every source;
                    ' the on-air light is switched off only for the teacher source.
                    bTeacherConnected = False
                    If m_sProgSourceName = "ProgramSource_TEACHER" Then
                        SetOnTheAirLight(False)
                    End If
                Case Else
                    m_sSessionStateText = vbNullString
            End Select
        End Set
    End Property
    Public Property ProgSourceFileName() As String
        Get
            ProgSourceFileName = m_sProgSourceFileName
        End Get
        Set(ByVal Value As String)
            m_sProgSourceFileName = Value
            ' bFreeFilePossible follows whether a file name is present only while the source is
            ' ELICE_MEDIA; for other sources it keeps the value that ProgSourceName left.
            If m_sProgSourceName = "ProgramSource_ELICE_MEDIA" Then
                If m_sProgSourceFileName = vbNullString Then
                    bFreeFilePossible = False
                Else
                    bFreeFilePossible = True
                End If
            End If
            ' Any change of file makes replay unavailable until something sets the flag again.
            bReplayPossible = False
        End Set
    End Property
    Public Property ProgSourceAliasName() As String
        Get
            ProgSourceAliasName = m_sProgSourceAliasName
        End Get
        Set(ByVal Value As String)
            m_sProgSourceAliasName = Value
        End Set
    End Property
    Public ReadOnly Property SessionStateText() As String
        Get
            SessionStateText = m_sSessionStateText
        End Get
    End Property
    ''' <summary>
    ''' The setter sends the type to the DLL, applies the default activity options and recorder lock
    ''' for it, clears replay and recomputes the free-mode flags; the DLL and default calls use
    ''' lSessionID, so it must be set first.
    ''' </summary>
    Public Property ActivityType() As Integer
        Get
            ActivityType = m_lActivityType
        End Get
        Set(ByVal Value As Integer)
            m_lActivityType = Value
            '-
            m_lRetVal = smSetActivityType(lSessionID, m_lActivityType)
            If (m_lRetVal <> 0) Then
                frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetActivityType(" & lSessionID & "," & m_lActivityType & ")" & ERR_CANNOT_CONTINUE, False, "")
            End If
            '-
            SetDefaultActivityOptions(m_lActivityType, lSessionID)
            SetDefaultStudentRecorderLockedState(m_lActivityType, lSessionID)
            bReplayPossible = False
            setFreeMode()
        End Set
    End Property
    Public Property ActivityState() As Integer
        Get
            ActivityState = m_lActivityState
        End Get
        Set(ByVal Value As Integer)
            ' Acts only on a change, so setting the same state twice sends nothing to the DLL and
            ' touches no video.
            If m_lActivityState <> Value Then
                Dim lVideoSrcNum As Integer
                Dim myStudent As clsStudent
                m_lActivityState = Value
                '-
                APPLOG.WriteLine("-> smSetSessionState(" & lSessionID & ", " & m_lActivityState & ")")
                '-
                m_lRetVal = smSetSessionState(lSessionID, m_lActivityState)
                If (m_lRetVal <> 0) Then
                    frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetSessionState(" & lSessionID & "," & m_lActivityState & ")" & ERR_CANNOT_CONTINUE, False, "")
                End If
                ' With a video system, states 2, 4 and 6 route video source 197 to students.
                ' States 1, 3 and 5 route the program source's lVideoSource, or 197 when the
                ' source name is not a key of cProgramSources.
                If UI.bIsVDSystemConfigured Then
                    ' Values outside 0 to 20 match no case, so lVideoSrcNum stays 0 and 0 is what
                    ' the loop below sends.
                    Select Case m_lActivityState
                        Case 2, 4, 6
                            lVideoSrcNum = 197
                        Case 1, 3, 5
                            If KeyExistsInCollection(ProgSourceName, UI.cProgramSources, m_lErrCode) Then
                                With CType(UI.cProgramSources.Item(ProgSourceName), clsProgramSource)
                                    lVideoSrcNum = .lVideoSource
                                End With
                            Else
                                lVideoSrcNum = 197
                            End If
                            ' For activity type 2003 the teacher's video is also set to 197.
                            If m_lActivityType = 2003 Then
                                smSetVideoForTeacher1(197)
                            End If
                        ' These states leave student video as it is; the state has already been
                        ' stored and sent to the DLL above.
                        Case 0, 7 To 20
                            Exit Property
                    End Select
                    For Each myStudent In GROUP.cGroupMembers
                        With myStudent
                            ' Targets students of this session who are connected and present;
                            ' under activity type 2003, students whose lPairID is 99 are skipped.
                            If .lSessionID = lSessionID And .bConnected And .Present And Not (m_lActivityType = 2003 And .lPairID = 99) Then
                                m_lRetVal = smSetVideoForStudent(.lVideoConnectionID, lVideoSrcNum)
                            End If
                        End With
                    Next
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Removes the first item Count times, which empties the collection; Nothing is ignored.
    ''' </summary>
    Private Sub ClearCollection(ByRef cColl As Collection)
        Dim lItemCount As Integer
        Dim lItem As Integer
        If cColl Is Nothing Then Exit Sub
        '-
        lItemCount = cColl.Count
        For lItem = 1 To lItemCount
            cColl.Remove(1)
        Next
    End Sub
    ''' <summary>
    ''' Starts with both track kinds marked as saved, no activity type, lSourceStudentID at 99 and
    ''' direct free mode allowed.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        bMasterTrackSaved = True
        bStudentTracksSaved = True
        sStudentTrackFolder = ""
        m_lActivityType = 0
        lSourceStudentID = 99
        bDirectFreeModePossible = True
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    ''' <summary>
    ''' Adds one to the count that Duration formats as seconds; the caller sets how often this runs.
    ''' </summary>
    Public Sub AddDuration()
        m_lDuration = m_lDuration + 1
    End Sub
    ''' <summary>
    ''' Case-sensitive linear search of UI.cProgramSourceList. It returns the 1-based position
    ''' converted to a string, for example "3" for the third entry, or "99" when sCheckName is
    ''' absent, matching what the ProgSourceName setter expects.
    ''' </summary>
    Public Function GetProgSourceName(ByRef sCheckName As String) As String
        Dim lSourceNum As Integer
        Dim lActiveSourcesCount As Integer
        Dim bIsActive As Boolean
        '-
        lActiveSourcesCount = UI.cProgramSourceList.Count()
        '-
        For lSourceNum = 1 To lActiveSourcesCount
            bIsActive = UI.cProgramSourceList.Item(lSourceNum).Equals(sCheckName)
            If bIsActive Then
                GetProgSourceName = lSourceNum
                Exit Function
            End If
        Next
        '-
        GetProgSourceName = 99
    End Function
    ''' <summary>
    ''' For each connected, present student of this session, calls smUnSTS with the student's ID
    ''' when the source is CD audio, the teacher PC or an STS delegate.
    ''' </summary>
    Public Sub setFloorAudioInSTSFreeMode()
        Dim myStudent As clsStudent
        For Each myStudent In GROUP.cGroupMembers
            With myStudent
                If .lSessionID = lSessionID And .bConnected And .Present Then
                    ' The STS delegate test matches the prefix, so a name with any suffix after
                    ' ProgramSource_STS_DELEGATE_ counts.
                    If m_sProgSourceName = "ProgramSource_CD_AUDIO" Or m_sProgSourceName = "ProgramSource_TEACHER_PC" Or Left(m_sProgSourceName, Len("ProgramSource_STS_DELEGATE_")) = "ProgramSource_STS_DELEGATE_" Then
                        m_lRetVal = smUnSTS(.lStudentID)
                    End If
                End If
            End With
        Next
    End Sub
    ''' <summary>
    ''' Derives the free-mode flags from the activity type and the source name. bFreeModePossible is
    ''' assigned only for types 2000, 2001, 2005, 2006, 2018 and 2003 and for unknown types; for
    ''' 2016, 2004, 2009 and 2002 it keeps its previous value.
    ''' </summary>
    Private Sub setFreeMode()

        '-----------------------------------------
        '- Enable/disable Shortcuts
        '-----------------------------------------
        If m_sProgSourceName = "ProgramSource_NONE" Or m_sProgSourceName = "ProgramSource_ELICE_MEDIA" Or m_sProgSourceName = "ProgramSource_LINE_IN" Or m_sProgSourceName = "ProgramSource_STS_DELEGATE_" Then
            bDirectFreeModePossible = True
        Else
            bDirectFreeModePossible = False
        End If

        '-----------------------------------------
        '- Free-mode possible
        '-----------------------------------------
        Select Case m_lActivityType
            Case 2016

                ' Type 2016 accepts the widest set: an empty name, none, media, line-in, teacher
                ' PC, CD audio, media file, and any external, dual-external or STS delegate name
                ' matched by prefix.
                If m_sProgSourceName = "" Or m_sProgSourceName = "ProgramSource_DUAL_EXTERNAL_" Or m_sProgSourceName = "ProgramSource_NONE" Or m_sProgSourceName = "ProgramSource_ELICE_MEDIA" Or m_sProgSourceName = "ProgramSource_LINE_IN" Or m_sProgSourceName = "ProgramSource_TEACHER_PC" Or m_sProgSourceName = "ProgramSource_CD_AUDIO" Or Left(m_sProgSourceName, Len("ProgramSource_EXTERNAL_")) = "ProgramSource_EXTERNAL_" Or Left(m_sProgSourceName, Len("ProgramSource_DUAL_EXTERNAL_")) = "ProgramSource_DUAL_EXTERNAL_" Or m_sProgSourceName = "ProgramSource_MEDIA_FILE" Or Left(m_sProgSourceName, Len("ProgramSource_STS_DELEGATE_")) = "ProgramSource_STS_DELEGATE_" Then
                    bDirectFreeModePossible = True
                Else
                    bDirectFreeModePossible = False
                End If

            Case 2004, 2009

                If m_sProgSourceName = "" Or m_sProgSourceName = "ProgramSource_NONE" Or m_sProgSourceName = "ProgramSource_ELICE_MEDIA" Or m_sProgSourceName = "ProgramSource_LINE_IN" Then
                    bDirectFreeModePossible = True
                Else
                    bDirectFreeModePossible = False
                End If

            Case 2002

                If m_sProgSourceName = "" Or m_sProgSourceName = "ProgramSource_NONE" Or m_sProgSourceName = "ProgramSource_ELICE_MEDIA" Or m_sProgSourceName = "ProgramSource_LINE_IN" Then
                    bDirectFreeModePossible = True
                Else
                    bDirectFreeModePossible = False
                End If

            ' These types always allow free mode; direct free mode needs an empty name, none or
            ' the media source.
            Case 2000, 2001, 2005, 2006, 2018
                bFreeModePossible = True
                If m_sProgSourceName = "" Or m_sProgSourceName = "ProgramSource_NONE" Or m_sProgSourceName = "ProgramSource_ELICE_MEDIA" Then
                    bDirectFreeModePossible = True
                Else
                    bDirectFreeModePossible = False
                End If

            ' Type 2003 allows free mode but never direct free mode.
            Case 2003
                bFreeModePossible = True
                bDirectFreeModePossible = False

            Case Else
                bDirectFreeModePossible = False
                bFreeModePossible = False
        End Select
    End Sub
End Class
