' Holds shared helpers for the main teacher console: closing status bar and recording-control
' forms, formatting times and counters, swapping student display names, packing panel and device
' numbers, loading settings into the global UI object, and shutting the application down.
' GetRegistryEntries fills UI, the activity arrays and frmGrade.GradeType from the application
' settings store. EndProgram later reads some of those settings, UI.sReplicationFolder and
' UI.Lab90, to decide which shutdown steps run. nameStudentsForGEPT and nameOriginalStudentNames
' share the module array sOriginalStudentNames and must run in that order. EndProgram ends by
' clearing the module globals and exiting the process, so nothing may depend on them afterwards.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.ControlChars
Imports ADODB
Imports System.IO
Imports Microsoft.Win32
Imports CDROM
Imports System.Runtime.InteropServices
Imports Sanako.Shared
Imports Sanako.Shared.RemotingModel

Partial Module modMain

    ''' <summary>
    ''' Closes the status bar form whose m_ID equals the numeric value of sRefKey, then removes the
    ''' entry stored under the same string key from UI.cStatusBars and disposes the matched form.
    ''' </summary>
    Public Sub UnloadStatusBarForm(ByRef sRefKey As String)
        '   PURPOSE:    Unload StudentRecording form.
        '   CHANGES:    ADDED 03/01/01
        Dim Form As frmStatusBar
        '
        '   find the respective Status Bar form and close it
        For Each Form In UI.cStatusBars
            ' Val turns the key into a number, so a key of "12" matches a form with m_ID 12, and a
            ' non-numeric key becomes 0. The loop stops at the first match.
            If Form.m_ID = Val(sRefKey) Then
                Form.Close()
                Exit For
            End If
        Next
        '
        '   remove Form from collection
        UI.cStatusBars.Remove((sRefKey))
        '
        '   unload Form
        Form.Dispose()
        Form = Nothing
        '
        '   show "hideme" image in the main form status bar
        If UI.cSessions.Count > 0 Then
            ' The image stays visible while at least one session remains in UI.cSessions and is
            ' hidden once the count reaches zero.
            frmDigiLab.imgStretch_session.Visible = True
        Else
            frmDigiLab.imgStretch_session.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Closes the student recording controls form and hands focus back to the main window.
    ''' </summary>
    Public Sub UnloadStudRecControlsForm()
        '   PURPOSE:    Unload StudRecControls form.
        '   CHANGES:    ADDED 03/01/01

        frmStudRecControls.Close()
        ' Setting the default form instance to Nothing makes the next reference to
        ' frmStudRecControls create a fresh form instead of reusing the closed one.
        frmStudRecControls = Nothing
        ' Brings the main form to the foreground through its window handle, so focus does not stay
        ' with whatever window was behind the closed form.
        SetForegroundWindow(frmDigiLab.Handle.ToInt32)
    End Sub

    ''' <summary>
    ''' Formats a count of seconds as "mm:ss" or "hh:mm:ss". For 3725 seconds: hours = 3725 \ 3600 =
    ''' 1, minutes = (3725 - 3600) \ 60 = 2, seconds = 3725 - 3600 - 120 = 5, giving "01:02:05". For
    ''' 125 seconds it gives "02:05".
    ''' </summary>
    Public Function ConvertBookmarkTime(ByVal lConvSeconds As Integer) As String
        Dim lConvHours, lConvMinutes As Integer

        ' Any negative input returns "00:00" at once, so the arithmetic below only ever sees zero
        ' or positive values.
        If lConvSeconds < 0 Then
            ConvertBookmarkTime = "00:00"
            Exit Function
        End If
        '   hours
        lConvHours = lConvSeconds \ 3600
        '   minutes
        lConvMinutes = (lConvSeconds - (lConvHours * 60 * 60)) \ 60
        '   seconds
        lConvSeconds = lConvSeconds - (lConvHours * 60 * 60) - (lConvMinutes * 60)
        '
        '   return time in string format   ------------
        If lConvHours = 0 Then
            ' Under one hour the hours field is left out entirely. Minutes and seconds are each
            ' padded to two digits.
            ConvertBookmarkTime = lConvMinutes.ToString("#00") & ":" & lConvSeconds.ToString("#00")
        Else
            ' "#00" pads to at least two digits and does not truncate, so 100 hours or more prints
            ' all of its digits.
            ConvertBookmarkTime = lConvHours.ToString("#00") & ":" & lConvMinutes.ToString("#00") & ":" & _
            lConvSeconds.ToString("#00")
        End If
    End Function

    ''' <summary>
    ''' The end that the system-manager error handler (modSystemManager.smErrorHandler) asks for.
    ''' </summary>
    Public Sub EndProgram()
        ' Takes the error branch of EndProgram: method forms are closed without exitSession, and
        ' the replication step and smAODRun are skipped.
        EndProgram(eAppEnd.SYSMAN_ERROR_APP_END)
    End Sub

    ''' <summary>
    ''' Shuts the application down in a fixed order. It first stops the communication server so no
    ''' new student or teacher requests arrive. It then ends or closes the session forms, notifies
    ''' students, copies replicated settings on a normal end, and releases system-manager, mixer and
    ''' CD resources. Next it tells the system manager how the program is ending, clears the global
    ''' objects and exits the process. bUnloadMainForm controls only whether frmDigiLab is closed
    ''' and what bPlannedShutdown records.
    ''' </summary>
    Public Sub EndProgram(ByRef lEndType As Integer, Optional ByRef bUnloadMainForm As Boolean = True)
        Dim Form As frmTMethod
        Dim sForm As frmStatusBar
        Dim lResult As Integer
        ' Counted before exitSession removes the method forms below.
        Dim bSessionsOpen As Boolean = UI.cMethodForms.Count > 0
        '
        frmDigiLab.Hide()
        ' STOP HANDLING REQUESTS FROM STUDENTS AND TEACHERS
        CommunicationPlatform.Server.Stop()

        ' SET STUDENTS OF HYBRID TEACHERS TO BE PRESENT
        frmDigiLab.SetAllAttendanceForHybrid(True)
        ShowStudRecForm(False, 0)
        ' NORMAL_APP_END lets each method form end its session properly. SYSMAN_ERROR_APP_END
        ' closes the method forms, the status bar forms and frmTab directly.
        Select Case lEndType
            Case eAppEnd.NORMAL_APP_END
                APPLOG.WriteLine("Application is going down. Normal ending.")
                ' smMSUTimers is called only when UI.lOperMode is 2. Its result is kept but not
                ' checked.
                If UI.lOperMode = 2 Then
                    APPLOG.WriteLine("-> smMSUTimers()")
                    lResult = smMSUTimers()
                End If
                For Each Form In UI.cMethodForms

                    ' bSessionsOpen was captured before this loop, because exitSession removes the
                    ' forms from UI.cMethodForms and a later count would read zero.
                    Form.exitSession(True)
                Next
            Case eAppEnd.SYSMAN_ERROR_APP_END
                APPLOG.WriteLine("Application is going down --- Sysman ERROR type ending ---")

                For Each Form In UI.cMethodForms
                    Form.Close()
                Next
                For Each sForm In UI.cStatusBars
                    sForm.Close()
                Next
                frmTab.Close()
        End Select
        '
        '   notify students
        '
        frmShutDownMessage.UAPsPowerOnOff()
        '
        frmDigiLab.timerPortCheck.Enabled = False
        frmDigiLab.timerStudentLoginBlink.Enabled = False
        '
        frmDigiLab.Hide()
        '
        '   Copy the registry keys if any are added during the session
        '
        If lEndType = eAppEnd.NORMAL_APP_END Then
            APPLOG.WriteLine("UI.sReplicationFolder " & (UI.sReplicationFolder))
            ' In Visual Basic a string compared with = Nothing is also equal when it is empty, so
            ' both an unset and an empty replication folder skip this step.
            If Not (UI.sReplicationFolder = Nothing) Then
                frmReplicate.Show()
                frmReplicate.replicateDotNet()
                frmReplicate.Hide()
                APPLOG.WriteLine("Unload frmReplicate")
                frmReplicate.Close()
            End If
        End If
        '
        '   Exit SysMan and close all opened database connections
        RECOVERY_LOG.Dispose()
        ' The recovery log is disposed and released before the system manager exits, so nothing
        ' after this point may write to RECOVERY_LOG.
        RECOVERY_LOG = Nothing
        ' smExitSystem runs before the CD events are unregistered and before frmDigiLab is closed,
        ' while its handle is still valid.
        Call smExitSystem()
        CloseMixer()
        ' unRegister CD Drive events
        UnRegisterCDEvents(frmDigiLab.Handle)
        ' smAODRun is called only on a normal end that had at least one method form open at entry.
        ' Every other case falls through to smShutDown, unless UI.Lab90 is set.
        If (lEndType = eAppEnd.NORMAL_APP_END) And bSessionsOpen Then
            '       Call Sys Manager and let them know that we are going down
            APPLOG.WriteLine("-> smAODRun()")
            ' A nonzero result from smAODRun shows the DLL error window, but shutdown continues
            ' either way.
            If smAODRun() <> 0 Then
                frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smAODRun()" & ERR_CANNOT_CONTINUE, False, "")
            End If
        Else

            If UI.Lab90 = False Then
                APPLOG.WriteLine("-> smShutDown")
                smShutDown()
            End If
        End If
        ' This flag is set before the main form is closed below.
        frmDigiLab.m_bShutSplashWindow = True
        APPLOG.WriteLine("Unloading main form: " & (bUnloadMainForm))
        ' bPlannedShutdown records whether the main form was closed here. With bUnloadMainForm
        ' False the main form stays loaded and the flag is False.
        If bUnloadMainForm = True Then
            bPlannedShutdown = True
            frmDigiLab.Close()
        Else
            bPlannedShutdown = False
        End If

        ' The shared global objects are released here, so no code after EndProgram can use CU,
        ' MSU, SYSMAN, UAP, UI, TRANSLATION or GROUP.
        CU = Nothing
        MSU = Nothing
        SYSMAN = Nothing
        UAP = Nothing
        UI = Nothing
        TRANSLATION = Nothing
        Form = Nothing
        sForm = Nothing
        GROUP = Nothing
        ' SHCNE_ASSOCCHANGED with SHCNF_IDLIST and no items tells the Windows shell that file
        ' associations have changed, so it refreshes them.
        SHChangeNotify(SHCNE_ASSOCCHANGED, SHCNF_IDLIST, Nothing, IntPtr.Zero)
        APPLOG.WriteLine("End of execution")
        ' This is the last log line, because APPLOG is released right after it.
        APPLOG = Nothing
        frmSplashScreen.UnloadWindow()
        ' Environment.Exit ends the process with exit code 666, so the caller never regains
        ' control.
        Environment.Exit(666)
        Environment.FailFast("alas")
    End Sub

    ''' <summary>
    ''' Replaces the display names of students in the active session with sequence numbers "001",
    ''' "002" and so on. Each student must be connected and present in the active session. Their
    ''' original names and IDs are saved in sOriginalStudentNames so nameOriginalStudentNames can
    ''' put them back.
    ''' </summary>
    Public Sub nameStudentsForGEPT()
        Dim st As clsStudent = New clsStudent
        Dim i As Short = 1
        '
        ReDim sOriginalStudentNames(0)
        For Each st In GROUP.cGroupMembers
            With st
                ' "And" evaluates all three conditions. A student who is absent, disconnected or
                ' in another session keeps the real name and is not recorded in the array.
                If .bConnected = True And .Present = True And .lSessionID = UI.ActiveSession.lSessionID Then
                    With frmDigiLab
                        ' The array is reset to a single slot before the loop and grows by one
                        ' slot per renamed student, keeping earlier entries. Slot i - 1 holds the
                        ' i-th renamed student.
                        ReDim Preserve sOriginalStudentNames(i - 1)
                        sOriginalStudentNames(i - 1).name = st.sStudentName
                        sOriginalStudentNames(i - 1).id = st.lStudentID
                        ' Right("00" & i, 3) keeps the last three characters: i = 1 gives "001", i
                        ' = 12 gives "0012", which becomes "012", and i = 123 gives "123".
                        st.sStudentName = Right("00" & i, 3)
                        i += 1
                        WriteShortName(st.sStudentName, .lblStudentName.Item(st.lStudentID))
                    End With
                End If
            End With
        Next
        '
        st = Nothing
    End Sub
    ''' <summary>
    ''' Restores the names saved by nameStudentsForGEPT, matching each group member against every
    ''' saved entry by student ID and updating that student's label. sOriginalStudentNames must
    ''' already be dimensioned, which nameStudentsForGEPT does, before this runs.
    ''' </summary>
    Public Sub nameOriginalStudentNames()
        Dim st As clsStudent = New clsStudent
        Dim i As Short = 1
        Dim j As Short
        '
        For Each st In GROUP.cGroupMembers
            ' The whole saved array is scanned for every member. Students who were not renamed
            ' find no matching ID and keep their current name.
            For j = 0 To UBound(sOriginalStudentNames)
                If st.lStudentID = sOriginalStudentNames(j).id Then
                    st.sStudentName = sOriginalStudentNames(j).name
                    WriteShortName(st.sStudentName, frmDigiLab.lblStudentName.Item(st.lStudentID))
                End If
            Next j
        Next
        st = Nothing
    End Sub
    ''' <summary>
    ''' Formats a count as " mm:ss" with a leading space. The input is split by 60, so 125 gives
    ''' minutes 2 and seconds 5, and the result is " 02:05".
    ''' </summary>
    Public Function GetTapeCount(ByRef lValueInMs As Integer) As String
        Dim lValueInSecs As Integer
        Dim lValueInMins As Integer
        '
        lValueInMins = lValueInMs \ 60
        ' The remainder is taken by subtraction instead of Mod. Minutes are not wrapped into
        ' hours, so 3725 gives " 62:05".
        lValueInSecs = lValueInMs - (lValueInMins * 60)

        '   let's test it out while the vcr counting into negs
        '       with awg:    0 -000.
        '       with vcr:    00:00
        GetTapeCount = Space(1) & lValueInMins.ToString("#00") & ":" & lValueInSecs.ToString("#00") & Space(0)
    End Function

    ''' <summary>
    ''' Returns the fixed file length setting, or 6000 when the stored value is 0 or -1.
    ''' </summary>
    Public Function GetFixedFileLength() As Integer
        Dim lResult As Integer
        Call GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_FIXED_FILE_LENGTH, lResult, False)
        ' Both 0 and -1 are treated as "not set", so a stored 0 can never be returned.
        If (lResult = 0 Or lResult = -1) Then
            lResult = 6000
        End If
        GetFixedFileLength = lResult
    End Function

    ''' <summary>
    ''' Loads every teacher-console setting from the application settings store into UI and related
    ''' globals at startup, logging most of the values. Each setting has its own fallback for a
    ''' failed read or a -1 value. The fallbacks differ per setting, so check the branch before
    ''' changing a default.
    ''' </summary>
    Public Sub GetRegistryEntries()
        '   PURPOSE:    Initialization of registry values - default settings.
        '   CHANGES:    ADDED 02/28/01
        '               CHANGED 08/16/2004 - added to CurrentUser folder
        Dim lValue As Integer = 0
        Dim sValue As String = ""
        ' Built from token 1 of the application directory split on backslashes, plus a trailing
        ' backslash. It is the fallback for the collect path and the media open path.
        Dim strDefaultDirectory As String = ""
        Dim bResult As Boolean
        Dim s As Short

        ' The open and save paths are assigned only when the read succeeds. Otherwise UI keeps
        ' whatever value it already held.
        If (GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_MSUFILE_OPEN_PATH, sValue, True)) Then
            UI.sMSUFileOpenPath = sValue
        End If
        sValue = Nothing

        If (GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_MSUFILE_SAVE_PATH, sValue, True)) Then
            UI.sMSUFileSavePath = sValue
        End If

        '   detect teacher path automatically rather than rely
        '   on registry values

        strDefaultDirectory = GetStringToken(1, My.Application.Info.DirectoryPath, "\") & "\"

        sValue = Nothing
        If (GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_MSUFILE_COLLECT_PATH, sValue, True)) Then

        Else
            sValue = strDefaultDirectory
        End If
        UI.sMSUFileCollectPath = sValue

        sValue = Nothing
        bResult = GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_MEDIAFILE_OPEN_PATH, sValue, False)
        ' A failed read and an empty value, which also equals Nothing for strings, both fall back
        ' to the default directory.
        If (bResult = False) Or (sValue = Nothing) Then
            sValue = strDefaultDirectory
        End If
        UI.sMediaFileOpenPath = sValue

        sValue = Nothing
        bResult = GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_SEATING_PLANS_FOLDER, sValue, False)
        If (bResult = False) Or (sValue = Nothing) Then
            ' The fallback seating plan folder sits under the common documents folder, in a
            ' subfolder named after the current teacher.
            sValue = getCOMMON_DOC_DIR() & "\Teacher Files\" & Teacher.name & "\Seating Plans"
        End If
        UI.sSeatingPlanFolderRoot = sValue

        ' With UI.Lab90 set, the student tracks, replication and quiz folders are not read. The
        ' quiz report path always follows the quiz folder.
        If Not UI.Lab90 Then
            sValue = Nothing
            Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_STUDENT_TRACKS_FOLDER_PATH, sValue, False)
            UI.sStudentTracksFolder = sValue
            APPLOG.WriteLine("StudentTracksFolderPath = """ & UI.sStudentTracksFolder & """")

            sValue = Nothing
            Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_REPLICATION_FOLDER, sValue, True)
            UI.sReplicationFolder = sValue
            APPLOG.WriteLine("ReplicationFolder = """ & UI.sReplicationFolder & """")

            sValue = Nothing
            Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_QUIZ_FOLDER, sValue, False)
            UI.sQuizFolder = sValue
            UI.sQUIZReportPath = UI.sQuizFolder
            APPLOG.WriteLine("QuizFolder = """ & UI.sQuizFolder & """")
        End If

        ' Is student login enabled
        sValue = Nothing
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_STUDENT_LOGIN, sValue, True)
        ' Student login is on only when the stored string equals STUDENT_LOGIN_ON exactly. Any
        ' other value, or a missing one, leaves it off.
        If sValue = STUDENT_LOGIN_ON Then
            UI.bStudentLogin = True
        Else
            UI.bStudentLogin = False
        End If
        APPLOG.WriteLine("StudentLogin = " & UI.bStudentLogin)
        ' Should Autologin student be shown in attendance list.
        sValue = Nothing
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_STUDENT_LOGIN_SHOW_ATT, sValue, True)
        If sValue = STUDENT_LOGIN_ON Then
            UI.bStudentLoginShowInAttendance = True
        Else
            UI.bStudentLoginShowInAttendance = False
        End If
        APPLOG.WriteLine("StudentLoginShowAtt = " & UI.bStudentLoginShowInAttendance)

        lValue = 0
        bResult = GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_ENABLE_BC, lValue, False)

        ' Three-way rule used by several flags below: a failed read or -1 gives the fallback, any
        ' other nonzero value gives True, and 0 gives False. For background collection the
        ' fallback is False.
        If bResult = False Or lValue = -1 Then
            UI.bEnableBackgroundCollection = False
        ElseIf Not lValue = 0 Then
            UI.bEnableBackgroundCollection = True
        Else
            UI.bEnableBackgroundCollection = False
        End If
        APPLOG.WriteLine("BackgroundCollection = " & UI.bEnableBackgroundCollection)

        ' Automatic folder creation is read only when a student tracks folder is configured, and
        ' here the fallback is True. With no tracks folder it is forced off.
        If UI.sStudentTracksFolder <> "" Then
            lValue = 0
            bResult = GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_AUTOMATIC_FOLDER_CREATE, lValue, False)

            If bResult = False Or lValue = -1 Then
                UI.bEnableAutomaticFolderCreation = True
            ElseIf Not lValue = 0 Then
                UI.bEnableAutomaticFolderCreation = True
            Else
                UI.bEnableAutomaticFolderCreation = False
            End If
            APPLOG.WriteLine("AutoFolderCreate = " & UI.bEnableAutomaticFolderCreation)
        Else
            UI.bEnableAutomaticFolderCreation = False
        End If

        lValue = 0
        bResult = GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_DELETE_ORIG_WAVS, lValue, False)

        ' Deleting original wave files falls back to True when the value cannot be read or is -1.
        If bResult = False Or lValue = -1 Then
            UI.bEnableDeleteOriginalWavs = True
        ElseIf Not lValue = 0 Then
            UI.bEnableDeleteOriginalWavs = True
        Else
            UI.bEnableDeleteOriginalWavs = False
        End If
        APPLOG.WriteLine("DelOrigWav = " & UI.bEnableDeleteOriginalWavs)

        lValue = 0
        bResult = GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_ENABLE_DS, lValue, False)

        ' Under Option Strict Off, assigning an Integer to a Boolean gives False for 0 and True
        ' for any other value. Forcing -1 to 0 here keeps a failed read from turning the default
        ' session on.
        If bResult = False Or lValue = -1 Then
            lValue = 0
        End If
        UI.bEnableDefaultSession = lValue
        APPLOG.WriteLine("DefaultSessionEnabled = " & UI.bEnableDefaultSession)

        ' lValue is reset to 0 before each of these reads, so an earlier setting's value does not
        ' carry into the next Boolean.
        lValue = 0
        Call GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_ENABLE_CO, lValue, False)
        UI.bEnableTeacherCallOrder = lValue

        APPLOG.WriteLine("TeacherCallOrderEnabled = " & UI.bEnableTeacherCallOrder)

        lValue = 0
        Call GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_MODEL_GROUP, lValue, False)
        UI.bModelGroup = lValue
        APPLOG.WriteLine("ModelGroupEnabled = " & UI.bModelGroup)

        lValue = 0
        Call GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_SAVE_TO_ONE_FILE, lValue, False)
        UI.bSaveToOneFile = lValue
        APPLOG.WriteLine("SaveOneFile = " & UI.bSaveToOneFile)

        lValue = 0
        Call GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_DELEGATES_TO_ONE_FILE, lValue, False)
        UI.bDelegateSaveOneFile = lValue
        APPLOG.WriteLine("DelegatesSaveOneFile = " & UI.bDelegateSaveOneFile)

        lValue = 0
        Call GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_DETAILED_FILENAMES, lValue, False)
        UI.bDetailedFileNames = lValue
        APPLOG.WriteLine("DetailedFilenames = " & UI.bDetailedFileNames)

        lValue = 0
        bResult = GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_LOGIN_ENABLED, lValue, True)

        If bResult = False Or lValue = -1 Then
            UI.bLoginEnabled = False
        ElseIf Not lValue = 0 Then
            UI.bLoginEnabled = True
        Else
            UI.bLoginEnabled = False
        End If

        APPLOG.WriteLine("TeacherLoginEnabled = " & UI.bLoginEnabled)

        UI.bMixerControl = False

        ' Twenty activity slots, indexed 0 to 19. Each slot's setting name is the base name
        ' followed by the slot number, which Trim turns into text.
        ReDim cActivitySelected(19)
        ReDim sActivityNames(19)
        For s = 0 To 19
            Dim data As Integer = 1
            If GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_ACTIVITY_CHECKED & Trim(s), data, False) Then
                If data = 1 Then
                    cActivitySelected(s) = True
                Else
                    cActivitySelected(s) = False
                End If
            Else
                ' A slot with no stored value counts as selected. A stored value counts as
                ' selected only when it is exactly 1.
                cActivitySelected(s) = True
            End If

            sValue = ""
            Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_ACTIVITY_NAME & Trim(s), sValue, False)
            If sValue <> "" Then
                sActivityNames(s) = sValue
            Else
                sActivityNames(s) = ""
            End If

        Next s

        lValue = 1
        GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_MP3QUALITY, lValue, False)
        ' A stored 0 is replaced by 1, so the encode quality is never 0.
        If lValue = 0 Then
            lValue = 1 ' High
        End If
        UI.lMP3EncodeQuality = lValue
        APPLOG.WriteLine("Mp3Quality = " & UI.lMP3EncodeQuality)

        lValue = 0
        Call GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_FREE_TIME_ASK, lValue, False)
        UI.bFreeTimeAsk = lValue
        APPLOG.WriteLine("FreeTimeAskEnabled = " & UI.bFreeTimeAsk)

        lValue = 0
        bResult = GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_DEFAULT_COLLECT_FILE_FORMAT, lValue, False)
        ' A failed read or -1 selects format 1. The same value seeds the temporary save format and
        ' the background collection file type.
        If bResult = False Or lValue = -1 Then
            lValue = 1
        End If
        UI.iDefaultSaveFormat = lValue
        UI.iTempSaveFormat = UI.iDefaultSaveFormat
        UI.lBackgroundCollectionDestFileType = UI.iDefaultSaveFormat
        APPLOG.WriteLine("DefaultCollectFileFormat = " & UI.iDefaultSaveFormat)

        lValue = 0
        bResult = GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_RESET_WINDOW_POS, lValue, False)
        If bResult = False Or lValue = -1 Then
            lValue = 1
        End If
        UI.ResetWindowPositions = lValue

        ' lValue is not reset before this read. A failed read or -1 is replaced by False, and
        ' anything else is converted to Boolean as read.
        bResult = GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_AUTOATTENDANCE, lValue, False)
        If bResult = False Or lValue = -1 Then
            lValue = False
        End If
        UI.AutoAttendance = lValue

        sValue = ""
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_MEDIA_PLAYER, sValue, True)
        If sValue <> "" Then
            UI.sMediaPlayer = sValue
        Else
            UI.sMediaPlayer = ""
        End If
        '
        APPLOG.WriteLine("MediaPlayer = " & UI.sMediaPlayer)

        sValue = ""
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_DEFAULT_SEATINGPLAN, sValue, False)
        If sValue <> "" Then
            UI.sDefaultSeatingPlan = sValue
        Else
            UI.sDefaultSeatingPlan = ""
        End If

        APPLOG.WriteLine("DefSeatPlan = " & UI.sDefaultSeatingPlan)

        '   get grade scale

        lValue = 0
        bResult = GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_GRADE_SCALE, lValue, False)
        ' The grade scale changes only after a successful read of a non-negative value. Otherwise
        ' frmGrade keeps its current GradeType, although the log still shows lValue.
        If (bResult = True) Then
            If (lValue >= 0) Then
                frmGrade.GradeType = lValue
            End If
        End If

        APPLOG.WriteLine("GradeScale = " & lValue)


        lValue = 0
        bResult = GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_PODCAST_FEATURE_ENABLED, lValue, True)

        If bResult = False Or lValue = -1 Then
            UI.bPodcastFeature = False
        ElseIf Not lValue = 0 Then
            UI.bPodcastFeature = True
        Else
            UI.bPodcastFeature = False
        End If
        APPLOG.WriteLine("PodcastEnabled = " & UI.bPodcastFeature)

        lValue = 0
        bResult = GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_PODCAST_PROTOCOL_SECTURE, lValue, True)
        If bResult = False Or lValue = -1 Then
            UI.bPodcastSecure = False
        ElseIf Not lValue = 0 Then
            UI.bPodcastSecure = True
        Else
            UI.bPodcastSecure = False
        End If
        APPLOG.WriteLine("PodcastSecure = " & UI.bPodcastSecure)

        ' Gets the link for the KnowledgeBase and WebHelp 
        bResult = modApplicationSettings.GetApplicationCommonSettingString(REGVAL_KNOWLEDGEBASE, sValue)
        ' When the common setting cannot be read, the built-in knowledge base address constant is
        ' used. The help path below follows the same rule.
        If bResult = True Then
            UI.sKnowledgeBasePath = sValue
        Else
            ' If nothing is written in the registry we will set knowledge base page web address from the constants file. 
            UI.sKnowledgeBasePath = URL_KNOWLEDGE_BASE
        End If
        APPLOG.WriteLine("KnowledgeBase = " & UI.sKnowledgeBasePath)

        ' Gets the link for the WebHelp from the console.
        bResult = modApplicationSettings.GetApplicationCommonSettingString(REGVAL_HELP, sValue)
        If bResult = True Then
            UI.sHelpPath = sValue
        Else
            ' If nothing is written in the registry we will set help page web address from the constants file.
            UI.sHelpPath = URL_WEBHELP
        End If
        APPLOG.WriteLine("WebHelp = " & UI.sHelpPath)

        sValue = ""
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_PODCAST_SERVER_ADDRESS, sValue, True)
        If sValue <> "" Then
            UI.sPodcastServerAddress = sValue
        Else
            UI.sPodcastServerAddress = ""
        End If

        sValue = ""
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_PODCAST_SERVER_PORT, sValue, True)
        If sValue <> "" Then
            UI.sPodcastServerPort = sValue
        Else
            UI.sPodcastServerPort = ""
        End If

        sValue = ""
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_PODCAST_LOGIN_NAME, sValue, True)
        If sValue <> "" Then
            UI.sPodcastLoginName = sValue
        Else
            UI.sPodcastLoginName = ""
        End If

        sValue = ""
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_PODCAST_LOGIN_PWD, sValue, True)
        If sValue <> "" Then
            ' The password is stored in UI only in the form returned by EncryptString.
            UI.sPodcastLoginPassword = EncryptString(sValue)
        Else
            UI.sPodcastLoginPassword = ""
        End If

        sValue = ""
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_PODCAST_RSS_PATH, sValue, True)
        If sValue <> "" Then
            UI.sPodcastRSSPath = sValue
        Else
            UI.sPodcastRSSPath = ""
        End If

        sValue = ""
        ' The eight podcast directory settings are read the same way, and each becomes an empty
        ' string when missing.
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_PODCAST_DIRS1, sValue, True)
        If sValue <> "" Then
            UI.sPodcastDirs1 = sValue
        Else
            UI.sPodcastDirs1 = ""
        End If

        sValue = ""
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_PODCAST_DIRS2, sValue, True)
        If sValue <> "" Then
            UI.sPodcastDirs2 = sValue
        Else
            UI.sPodcastDirs2 = ""
        End If

        sValue = ""
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_PODCAST_DIRS3, sValue, True)
        If sValue <> "" Then
            UI.sPodcastDirs3 = sValue
        Else
            UI.sPodcastDirs3 = ""
        End If

        sValue = ""
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_PODCAST_DIRS4, sValue, True)
        If sValue <> "" Then
            UI.sPodcastDirs4 = sValue
        Else
            UI.sPodcastDirs4 = ""
        End If

        sValue = ""
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_PODCAST_DIRS5, sValue, True)
        If sValue <> "" Then
            UI.sPodcastDirs5 = sValue
        Else
            UI.sPodcastDirs5 = ""
        End If

        sValue = ""
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_PODCAST_DIRS6, sValue, True)
        If sValue <> "" Then
            UI.sPodcastDirs6 = sValue
        Else
            UI.sPodcastDirs6 = ""
        End If

        sValue = ""
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_PODCAST_DIRS7, sValue, True)
        If sValue <> "" Then
            UI.sPodcastDirs7 = sValue
        Else
            UI.sPodcastDirs7 = ""
        End If

        sValue = ""
        Call GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_PODCAST_DIRS8, sValue, True)
        If sValue <> "" Then
            UI.sPodcastDirs8 = sValue
        Else
            UI.sPodcastDirs8 = ""
        End If

        ' A result equal to Int32.MaxValue, the value passed as the third argument, or any value
        ' other than 1 turns MSU mapping checks on. Only a stored 1 turns them off.
        GetApplicationCommonSettingInteger(REGVAL_CHECK_MSUMAPPING, lValue, System.Int32.MaxValue)
        If lValue = System.Int32.MaxValue Then
            UI.bCheckMSUMapping = True
        ElseIf lValue = 1 Then
            UI.bCheckMSUMapping = False
        Else
            UI.bCheckMSUMapping = True
        End If
        APPLOG.WriteLine("MSUMapCheck = " & UI.bCheckMSUMapping)
    End Sub
    
    ''' <summary>
    ''' Packs a panel number into the low byte and the device number above it. For panel 3 and
    ''' device 2 the result is 3 + 512 = 515. A panel above 255 would spill into the device bits.
    ''' </summary>
    Public Function WP_ADD(ByVal panel As Integer, ByVal device As Integer) As Integer
        Return CInt(panel + device * 256.0)
    End Function

    ''' <summary>
    ''' Keeps the low 8 bits, so 515 And &amp;HFF gives panel 3.
    ''' </summary>
    Public Function WP_PANEL(ByVal wp As Integer) As Integer
        Return wp And &HFF
    End Function

    ''' <summary>
    ''' Clears the low byte and divides the rest by SWP_NOCOPYBITS. For 515 the masked value is 512.
    ''' The device packed by WP_ADD comes back only when this divisor equals the factor 256 used
    ''' there.
    ''' </summary>
    Public Function WP_DEVICE(ByVal wp As Integer) As Integer
        Return (wp And Not &HFF) \ SWP_NOCOPYBITS
    End Function

End Module
