Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports System.Threading

Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form
    Implements CommunicationPlatform.IServerControl, CommunicationPlatform.LocalLogger

    Private n As Boolean
    Private r As Boolean
    Private t As Integer

    Sub StartActivityInfinityProgressBar() Implements CommunicationPlatform.IServerControl.StartInfinityProgressBar
        If (UI.lOperMode = 2) Or (UI.lOperMode = 8) Then
            ' An open window only gets its data cleared. A new one is created only while
            ' bInfinityProgressbarVisible is False.
            If fInfinityProgressbar Is Nothing = False Then
                fInfinityProgressbar.UpdateData("")
            End If
            If UI.bInfinityProgressbarVisible = False Then
                fInfinityProgressbar = New frmInfinityProgressbar
                fInfinityProgressbar.StartPosition = FormStartPosition.CenterScreen
                ' The flag is set before Show so a second call cannot open a second window.
                UI.bInfinityProgressbarVisible = True
                fInfinityProgressbar.Show(Me)
                APPLOG.WriteLine("Waiting window opened")
            End If
        End If
    End Sub

    Sub StartBackgroundConverting(ByRef lSessionID As Integer) Implements CommunicationPlatform.IServerControl.StartBackgroundConverting
        ' The flag is set here and not cleared in this class. While it stays True, later requests
        ' are ignored.
        If convertInProgress = True Then
            Exit Sub
        End If

        fConvertBG = New frmConvertBG
        ' Save format 1 converts without collecting the files first; every other value collects
        ' first.
        If UI.iDefaultSaveFormat = 1 Then
            fConvertBG.CollectTheFilesFirst = False
        Else
            fConvertBG.CollectTheFilesFirst = True
        End If
        fConvertBG.TitleCaption = TRANSLATION.text(11126, "") 'File conversion

        convertInProgress = True

        fConvertBG.Show(Me)
        APPLOG.WriteLine("Converting started for ses: " & lSessionID)

    End Sub

    'Udpates pupil grades. zero based input
    Sub GradeChanged(ByRef lStudentID As Integer)
        fMonitorPanel.GradeChanged(lStudentID)
    End Sub

    Private Sub applyPropertyChanges()
        Dim i As Integer
        Dim oSession As clsSession

        ' cSessions is indexed from 1.
        For i = 1 To UI.cSessions.Count
            oSession = UI.cSessions(i)
            ' Activity types 2014 and 2015 never collect in the background, whatever the global
            ' setting.
            If (oSession.ActivityType <> 2014) And (oSession.ActivityType <> 2015) Then
                oSession.bEnableBackgroundCollection = UI.bEnableBackgroundCollection
            Else
                oSession.bEnableBackgroundCollection = False
            End If
        Next
    End Sub

    Public Sub SetSelfAccessCall()
        If UI.bSACallConnected Then
            m_lRetVal = smSetSACall(0)
            If m_lRetVal <> 0 Then
                ShowDLLErrorWindow(ERR_FUNC & "smSetSACall(" & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")
            End If
            ' The flag and the light change even when smSetSACall returns non-zero.
            UI.bSACallConnected = False
            Call SetOnTheAirLight(False)
        Else
            m_lRetVal = smSetSACall(1)
            If m_lRetVal <> 0 Then
                ShowDLLErrorWindow(ERR_FUNC & "smSetSACall(" & 1 & ")" & ERR_CANNOT_CONTINUE, False, "")
            End If
            UI.bSACallConnected = True
            Call SetOnTheAirLight(True)
        End If
        Call RefreshStudentIcons(-1) 'Show Changes of SACall
    End Sub

    Private Sub ResetWindowPositions()
        Cursor.Current = Cursors.WaitCursor

        ' A value of 0 is written for both coordinates of every window.
        Call SetValueToIniFile("Lab\Lab100\Settings", "MainWindowX", 0, True)
        Call SetValueToIniFile("Lab\Lab100\Settings", "MainWindowY", 0, True)
        Call SetValueToIniFile("Lab\Lab100\Settings", "GradingWindowX", 0, True)
        Call SetValueToIniFile("Lab\Lab100\Settings", "GradingWindowY", 0, True)
        Call SetValueToIniFile("Lab\Lab100\Settings", "MonitorWindowX", 0, True)
        Call SetValueToIniFile("Lab\Lab100\Settings", "MonitorWindowY", 0, True)
        Call SetValueToIniFile("Lab\Lab100\Settings", "QuizGraphWindowX", 0, True)
        Call SetValueToIniFile("Lab\Lab100\Settings", "QuizGraphWindowY", 0, True)

        APPLOG.WriteLine("All Window Positions reset and saved")

        Cursor.Current = Cursors.Default
    End Sub

    Public Sub LoadDefaultSessionForAnUser()

        'Let's do just the once condition here
        UI.bDefSesCond3 = True

        'Default session can be loaded
        If UI.bDefSesCond1 And UI.bDefSesCond2 Then
            If UI.bEnableDefaultSession Then
                UI.bDefaultSessionLoaded = True
                ' The form is disabled so no input reaches it while the session is rebuilt.
                Me.Enabled = False
                Call LoadDefaultSession()
                Me.Enabled = True
            End If
        End If
    End Sub

    'Saves information about the default session
    Public Sub SaveDefaultSession()
        Dim sDefault As String

        Dim oStudent As clsStudent
        Dim oSession As clsSession
        Dim sStudents As String

        'The delimeter
        Dim sSetDelimeter As String = ";"

        'If not active session exists...
        If UI.sActiveTab = vbNullString Then
            ' A lone delimiter is what gets stored when there is no valid active session.
            Call SetValueToIniFile("Lab\Lab100\Settings", "DefaultSession", sSetDelimeter, False)
            Exit Sub
        Else
            'Nor it's method form
            If Not KeyExistsInCollection(UI.sActiveTab, UI.cSessions, m_lErrCode) Then
                Call SetValueToIniFile("Lab\Lab100\Settings", "DefaultSession", sSetDelimeter, False)
                Exit Sub
            End If
        End If

        'get an active session object
        oSession = UI.ActiveSession

        'Here we create a string which looks like that:
        '"S01 S02 S05 S12;Question/Answer Method;Microphone1"
        'handle students first

        sStudents = ""

        For Each oStudent In GROUP.cGroupMembers
            'Only students in the active session
            If oStudent.lSessionID = oSession.lSessionID Then
                sStudents = sStudents & oStudent.lStudentID & vbTab
            End If
        Next

        If Len(sStudents) > 0 Then
            ' Drops the trailing tab. Example: IDs 1, 2 and 5 give "1<tab>2<tab>5".
            sStudents = Microsoft.VisualBasic.Left(sStudents, Len(sStudents) - 1)
        End If

        ' Example result: "1<tab>2<tab>5;<method name>;ProgramSource_MEDIA_FILE".
        ' LoadDefaultSession splits on the same ";" and tab.
        sDefault = sStudents & sSetDelimeter & oSession.sSessionMethod & sSetDelimeter & oSession.ProgSourceName

        'If it's media file
        'for clearity we HAVE to add media file here. Otherwise
        'we cannot destinguish it from e-library
        If (oSession.ProgSourceName = "ProgramSource_ELICE_MEDIA") Or (oSession.ProgSourceName = "ProgramSource_MEDIA_FILE") Then
            ' The file name becomes a fourth field, which LoadDefaultSession reads as aMethod(3).
            sDefault = sDefault & sSetDelimeter & oSession.ProgSourceFileName
        End If

        APPLOG.WriteLine("Default session saved: " & sDefault)

        Call SetValueToIniFile("Lab\Lab100\Settings", "DefaultSession", sDefault, False)

    End Sub

    Private Sub LoadDefaultSession()

        Dim oSession As clsSession
        Dim sDefault As String
        Dim oProgSource As New clsProgramSource
        Dim i As Integer
        Dim lGroupCount As Integer
        Dim aStudents() As String
        Dim aMethod() As String
        Dim oActiveMethod As frmTMethod
        Dim bReturn As Boolean

        'The delimeter
        Dim sSetDelimeter As String = ";"

        'We read the string from the ini file
        bReturn = GetStringValueFromIniFile("Lab\Lab100\Settings", "DefaultSession", sDefault, False)

        'Return if the function returned false
        'No error message shown because the function does it
        If bReturn = False Then
            Exit Sub
        End If

        APPLOG.WriteLine("Default session loaded: " & sDefault)

        'Now step by step enable the settings we got from the ini file
        'First the student/students
        aMethod = Split(sDefault, sSetDelimeter)

        'Make sure there's always at least audio
        If UBound(aMethod) < 2 Then ReDim aMethod(2)

        aStudents = Split(aMethod(0), vbTab)

        'Create a new session
        Call picNewSession_Click(picNewSession, New System.EventArgs)

        'then assign students to it
        oSession = UI.ActiveSession

        lGroupCount = 0

        'The maximum boundary is the upper bound of the aMembers -array
        For i = 0 To UBound(aStudents)
            If i < GROUP.cGroupMembers.Count AndAlso aStudents(i) <> "" Then
                'Create an iten object with right index
                Dim oStudent As clsStudent
                ' The saved student IDs are used as keys into the group collection. The i < Count
                ' guard caps how many saved entries are read at the number of group members.
                oStudent = GROUP.cGroupMembers.Item(aStudents(i))

                'Only students with the right session id and who are connected will be shown
                If (((oStudent.lSessionID = oSession.lSessionID) Or (oStudent.lSessionID = 99)) And oStudent.bConnected = True) And oStudent.Present Then
                    Call SetStudentToActiveSession(oStudent.lStudentID)
                    lGroupCount = lGroupCount + 1
                End If
            End If
        Next

        frmGrade.refreshStudents(-1, -1)

        'Exit if no students
        If lGroupCount = 0 Then Exit Sub

        'The active method tab
        oActiveMethod = UI.ActiveMethodForm

        'Then create a new method for it
        Dim AudioType As String = ""
        ' The saved method is the translated display name, so it is mapped back to its text ID
        ' here. A name saved under another language matches no case, and loading stops after the
        ' students are placed.
        Select Case (aMethod(1))
            Case TRANSLATION.text(11000, "") 'Q/A
                AudioType = 11000
            Case TRANSLATION.text(11007, "") 'Questionnaire
                AudioType = 11007
            Case TRANSLATION.text(11004, "") 'Live link
                AudioType = 11004
            Case TRANSLATION.text(11001, "") 'Listen and Repeat
                AudioType = 11001
            Case TRANSLATION.text(11002, "") 'Pronunciation Check
                AudioType = 11002
            Case TRANSLATION.text(11003, "") 'Conversation
                AudioType = 11003
            Case TRANSLATION.text(11005, "") 'Individual work
                AudioType = 11005
            Case TRANSLATION.text(11006, "") 'Play and replay
                AudioType = 11006
            Case TRANSLATION.text(11009, "") 'Answer Selection
                AudioType = 11009
            Case METHOD_NAME_AP_EXAM
                AudioType = METHOD_NAME_AP_EXAM
            Case TRANSLATION.text(11018, "") 'Pair Check
                AudioType = 11018
            Case TRANSLATION.text(11019, "")
                AudioType = 11019
            Case TRANSLATION.text(11017, "") 'EPT Session
                AudioType = 11017
            Case "YKI Testi"
                AudioType = "YKI Testi"
            Case TRANSLATION.text(11010, "") 'Role-play
                AudioType = 11010
            Case TRANSLATION.text(11011, "") 'Select One
                AudioType = 11011
            Case TRANSLATION.text(11012, "") 'Last Chance
                AudioType = 11012
            Case TRANSLATION.text(11013, "") 'Add your choice
                AudioType = 11013
            Case TRANSLATION.text(11014, "") 'Discussion
                AudioType = 11014
            Case "Q&A"
                AudioType = 11015
            Case Else
                Exit Sub
        End Select

        oActiveMethod.SetActivityType(aMethod(1), AudioType)

        UI.ClearCollection(UI.cProgramSourceList)
        For Each oProgSource In UI.cProgramSources
            'Add eLibrary into the programsourcelist only if the MSU exists and it's not question
            If ((oProgSource.sConfigName = "ProgramSource_ELICE_MEDIA") And (MSU.Exists = True) And (UI.sActiveTab <> CStr(3))) Or ((oProgSource.sConfigName <> "ProgramSource_ELICE_MEDIA") And Not (oProgSource.lType = 9)) Then
                UI.cProgramSourceList.Add(oProgSource.sConfigName, oProgSource.sConfigName)
                If aMethod(2) = oProgSource.sConfigName Then
                    If oProgSource.bConnected Then
                        'When changing the method we want to keep the actual pulldowns to be selected.
                        'which means that there is no need to search between all the options to find the proper one.
                        ReDim Preserve aMethod(3)
                        ' Count is the 1-based position of the source just added, so the pulldown
                        ' entry is known without searching.
                        oActiveMethod.SetAudioType(UI.cProgramSourceList.Count, oProgSource.sName, aMethod(3))
                    Else
                        ShowSourceNotConnectedWindow(oProgSource.sName)
                    End If
                End If
            End If
        Next oProgSource

        SetStatusTexts()
    End Sub

    Private Sub UpdateStudentName(ByVal oStud As clsStudent, ByVal sNewName As String)
        'No sense in process if there's no name to update to
        If Trim(sNewName) <> vbNullString And sNewName <> txtStudentName.Name Then
            'Some checking again
            sNewName = Replace(sNewName, vbCrLf, "")
            ' Line breaks and tabs are removed before the name is stored and sent on.
            sNewName = Replace(sNewName, vbTab, "")
            'Assign it
            oStud.sStudentName = Trim(sNewName)

            'Do update the name to the client
            If oStud.IsPCStudent Then
                ' The client receives sNewName before trimming, while the stored name is trimmed.
                oStud.PCStudent.callback.SetName(sNewName)
            End If

            'Modifications for double names
            If Not oStud.Session Is Nothing Then
                ' For activity type 2009 the pair labels are rewritten with the new name.
                If oStud.Session.ActivityType = 2009 Then
                    Call ShowPairedStudentsByPairID(oStud.lStudentID, oStud.lPairID)
                End If
            End If

            'Do the update
            Call RefreshStudentIcons(-1)
        End If
    End Sub

    Private Sub ShowPairedStudentsByPairID(ByRef lStudID As Integer, ByRef lPairID As Integer)
        Dim z As Short
        Dim iSaveZ As Integer
        Dim sShortName As String
        Dim vStudents As Object
        Dim oListOfStuds As New Collection
        Dim iNonNaturalStudCount As Integer

        'Get connected students
        vStudents = GetStudentsArray(True, GROUP.cGroupMembers.Item(lStudID).lSessionID, False, 0)

        ' GetStudentsArray returns DBNull when there is nothing to list.
        If IsDBNull(vStudents) Then Exit Sub

        'Add the connected students to the list
        For z = 0 To UBound(vStudents)
            oListOfStuds.Add(vStudents(z))
        Next z

        ' A single connected student has no partner to show.
        If oListOfStuds.Count = 1 Then Exit Sub

        Do While oListOfStuds.Count > 0
            'Count the students of the first student's pair who are not natural students
            For z = 2 To oListOfStuds.Count
                ' Students with pair ID 99 are not counted, so a first student whose only matches
                ' are 99s gets no short names written.
                If GROUP.cGroupMembers.Item(oListOfStuds(z)).lPairID = GROUP.cGroupMembers.Item(oListOfStuds(1)).lPairID Then
                    If Not (GROUP.cGroupMembers.Item(oListOfStuds(z)).lPairID = 99) Then
                        iNonNaturalStudCount = iNonNaturalStudCount + 1
                    End If
                End If
            Next z

            If iNonNaturalStudCount > 0 Then
                sShortName = GetStudentNameByPairID(GROUP.cGroupMembers.Item(oListOfStuds(1)).lPairID, GROUP.cGroupMembers(oListOfStuds(1)).sStudentName, GROUP.cGroupMembers.Item(lStudID).lSessionID)
                WriteShortName(sShortName, lblStudentPair(oListOfStuds(1)))

                For z = 2 To oListOfStuds.Count
                    'Same pair with student in listOfStuds(1)
                    If GROUP.cGroupMembers.Item(oListOfStuds(z)).lPairID = GROUP.cGroupMembers.Item(oListOfStuds(1)).lPairID Then
                        'Get short name of the student
                        sShortName = GetStudentNameByPairID(GROUP.cGroupMembers.Item(oListOfStuds(z)).lPairID, GROUP.cGroupMembers(oListOfStuds(z)).sStudentName, GROUP.cGroupMembers.Item(lStudID).lSessionID)
                        WriteShortName(sShortName, lblStudentPair(oListOfStuds(z)))
                        iSaveZ = z
                    End If
                Next z

                ' Removing iSaveZ (always 2 or more) before item 1 keeps that index pointing at
                ' the same student. Only the last match is removed here; earlier matches stay in
                ' the list and are visited again.
                oListOfStuds.Remove(iSaveZ) 'Remove the student with same pair
            End If

            oListOfStuds.Remove(1) 'Remove first student
            iNonNaturalStudCount = 0
        Loop
    End Sub

#Region "QTTS Sync"
    Sub MSU_Sync_modal()
        If UI.lOperMode = 8 And (MSU2.Exists Or MSU3.Exists Or MSU4.Exists) Then

            Dim sStudentList As String
            sStudentList = ""
            l_msus_num = 0

            ' l_msus_num counts the units that exist and is set before any sync call. my_smSync
            ' indexes 1 to 3 stand for MSU2 to MSU4.
            If MSU2.Exists Then l_msus_num += 1
            If MSU3.Exists Then l_msus_num += 1
            If MSU4.Exists Then l_msus_num += 1

            Dim sec As Short

            If MSU2.Exists Then
                Call my_smSync(1)
            End If

            If MSU3.Exists Then
                Call my_smSync(2)
            End If

            If MSU4.Exists Then
                Call my_smSync(3)
            End If

            ' The form is left disabled here; nothing in this method enables it again.
            Me.Enabled = False

            ' l_msus_sync_window limits this to a single wait window.
            If Not l_msus_sync_window Then
                fSyncWait = New frmSyncWait
                fSyncWait.SetTitleCaption(TRANSLATION.text(11176, ""))
                l_msus_sync_window = True
                fSyncWait.SetButtonCaption(TRANSLATION.text(11177, ""))
                fSyncWait.SetMessage(TRANSLATION.text(11175, ""))

                fSyncWait.m_modal = True

                ' ShowDialog blocks here until the wait window closes.
                fSyncWait.ShowDialog(Me)
            End If
        End If
    End Sub

    Sub MSU_Sync_NoMessageWindow()

        'Synced devices and persons will be set on hold
        If UI.lOperMode = 8 And (MSU2.Exists Or MSU3.Exists Or MSU4.Exists) Then
            Dim sec As Short
            Dim sStudentList As String
            sStudentList = ""
            l_msus_num = 0

            If MSU2.Exists Then l_msus_num += 1
            If MSU3.Exists Then l_msus_num += 1
            If MSU4.Exists Then l_msus_num += 1

            If MSU2.Exists Then
                Call my_smSync(1)
            End If

            If MSU3.Exists Then
                Call my_smSync(2)
            End If

            If MSU4.Exists Then
                Call my_smSync(3)
            End If

            ' Units are synced and the form disabled, but no wait window is shown.
            Me.Enabled = False


        End If
    End Sub
#End Region

    Sub MSU_Sync()
        If UI.lOperMode = 8 And (MSU2.Exists Or MSU3.Exists Or MSU4.Exists) Then
            Dim sec As Short
            Dim sStudentList As String
            sStudentList = ""
            l_msus_num = 0

            If MSU2.Exists Then l_msus_num += 1
            If MSU3.Exists Then l_msus_num += 1
            If MSU4.Exists Then l_msus_num += 1

            If MSU2.Exists Then
                Call my_smSync(1)
            End If

            If MSU3.Exists Then
                Call my_smSync(2)
            End If

            If MSU4.Exists Then
                Call my_smSync(3)
            End If

            Me.Enabled = False

            If Not l_msus_sync_window Then
                fSyncWait = New frmSyncWait
                l_msus_sync_window = True
                fSyncWait.SetTitleCaption(TRANSLATION.text(11176, ""))
                fSyncWait.SetButtonCaption(TRANSLATION.text(11177, ""))
                fSyncWait.SetMessage(TRANSLATION.text(11175, ""))
                ' The wait window is not modal, so this method returns straight after Show.
                fSyncWait.m_modal = False

                fSyncWait.Show(Me)
            End If
        End If
    End Sub

    Private Sub StartSysmanStartingThread()
        threadSysman = New Threading.Thread(AddressOf StartSystemManager)
        ' A new thread defaults to foreground, so the process keeps running until
        ' StartSystemManager returns.
        threadSysman.Priority = ThreadPriority.Highest
        threadSysman.Start()
    End Sub

End Class
