' Switches a session form to a newly chosen activity. It returns the session to state 4, closes
' the session's report window, clears pairing, grouping and long-distance mode through the native
' sm* calls, and hides the activity-specific panels. The activity key then sets ActivityType and
' shows only the panels that activity uses, and some activities also set up recording, libraries
' or audio-on-demand files first. ShowSTSControls builds or removes the interpreter tree, writes
' interpreter and observer roles onto students and, when bSTSMode is set, programs booths
' natively.
Option Strict Off
Option Explicit On
Partial Friend Class frmTMethod
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With the default empty key no Case below matches, so the session is only reset and then
    ''' refreshed. Every activity-specific panel stays hidden apart from what the PC-student check
    ''' at the event hookup shows.
    ''' </summary>
    Public Sub SetActivityType(ByRef sActivityType As String, Optional ByRef sActivitykey As String = "")
        Dim oStudent As clsStudent
        Dim lTop, lLeft As Integer

        ' Any session not already in state 4 is moved there before the activity changes.
        If Not m_oSes.ActivityState = 4 Then SetSessionState(4, False, False, "", "")
        APPLOG.WriteLine("New Activity  '" & sActivityType & "' in Session" & m_oSes.lSessionID)

        ' The report window is keyed by the session ID as a string. It is removed from the
        ' collection before fReport is closed, so the collection never points at a closed form.
        If KeyExistsInCollection(CStr(m_ID), UI.cReportWindows, m_lErrCode) Then
            UI.cReportWindows.Remove(CStr(m_ID))
            fReport.Close()
        End If

        m_oSes.Duration = CStr(0)
        UI.ActiveStatusbar.DurationText = m_oSes.Duration
        m_oSes.sSessionMethod = sActivityType
        txtActivityCombo.Text = sActivityType
        ' With no program source alias, the name of the NONE source is shown instead. Both forms
        ' are padded with two leading spaces.
        If m_oSes.ProgSourceAliasName = vbNullString Then
            txtSourceCombo.Text = Space(2) & UI.cProgramSources("ProgramSource_NONE").sName
        Else
            txtSourceCombo.Text = Space(2) & m_oSes.ProgSourceAliasName
        End If

        ' m_lPairingMethod is set to 1 here, so the later "Not = 2" checks call MakeMembers unless
        ' a call in between has changed it.
        m_lMode = 0
        MarkSessionMembersNotPaired(m_ID, False)
        m_lRetVal = smRemoveGrouping(m_ID)
        ' A nonzero return only opens the DLL error window, and the method carries on either way.
        ' The same pattern follows every sm* call below.
        If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smRemoveGrouping(" & m_ID & ")" & ERR_CANNOT_CONTINUE, False, "")
        m_lPairingMethod = 1
        ShowPairDiscussionControls(False)
        ShowQAControls(False)
        ShowQUIZControls(False)
        UI.ClearCollection(m_cQuizMembers)
        ShowAPControls(False)
        ShowGEPTControls(False)
        ShowTEM4Controls(False)
        ShowTEM8Controls(False)
        chkLongDistance.Visible = False
        lblLongDist.Visible = False
        ' ShowPCStudentGUI is hooked to the event and then called once at once, so the PC-student
        ' controls match the current state without waiting for the event.
        AddHandler frmDigiLab.SetPCOperationsEvent, AddressOf ShowPCStudentGUI
        ShowPCStudentGUI(frmDigiLab.IsTherePCStudents(m_oSes.lSessionID))
        ' The fixed top of 363 matters to ShowSTSControls, which sizes picSTS to end 7 pixels
        ' above picCommonControls.Top.
        picCommonControls.Top = 363
        ShowCommonControls(False)
        m_lRetVal = smSetLongDistanceMode(m_ID, 0)
        If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetLongDistanceMode(" & m_ID & "," & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")
        ShowLibraryModeControls(False)
        ShowAudioOnDemandControls(False)
        ShowSTSControls(False)
        ' The UAP entry count defaults to 2 for every activity. Only the 11013/11014 branch may
        ' lower it to 1.
        m_lRetVal = smSetUAPEntryCount(m_oSes.lSessionID, 2)
        If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetUAPEntryCount(" & m_oSes.lSessionID & ",2)" & ERR_CANNOT_CONTINUE, False, "")
        ' Background collection starts from the global setting. The library (11011) and
        ' audio-on-demand (11012) branches turn it off again.
        m_oSes.bEnableBackgroundCollection = UI.bEnableBackgroundCollection

        ' Keys are compared as strings. Numeric keys map to ActivityType by a fixed table, not by
        ' a constant offset: for example, "11009" gives 2012 and "11010" gives 2013.
        Select Case sActivitykey
            Case CStr(11000)
                m_oSes.ActivityType = 2000
                ShowCommonControls(True)
            Case CStr(11007)
                m_oSes.ActivityType = 2009
                ShowCommonControls(True)
                ShowPairDiscussionControls(True)
                If Not m_lPairingMethod = 2 Then MakeMembers(True, 0)
            Case CStr(11004)
                m_oSes.ActivityType = 2004
                ShowCommonControls(True)
                ShowGroupDiscussionControls()
                If Not m_lPairingMethod = 2 Then MakeMembers(False, 0)
            Case CStr(11001)
                m_oSes.ActivityType = 2001
                ShowCommonControls(True)
            Case CStr(11002)
                m_oSes.ActivityType = 2002
                ShowCommonControls(True)
            Case CStr(11003)
                m_oSes.ActivityType = 2003
                ShowCommonControls(True)
                ' This branch keeps the long-distance checkbox and label hidden after
                ' ShowCommonControls(True).
                chkLongDistance.Visible = False
                lblLongDist.Visible = False
            Case CStr(11005)
                m_oSes.ActivityType = 2005
                ShowCommonControls(True)
            Case CStr(11006)
                m_oSes.ActivityType = 2006
                ShowCommonControls(True)
            Case CStr(11009)
                m_oSes.ActivityType = 2012
                ShowCommonControls(True)
            Case "YKI Testi"
                m_oSes.ActivityType = 2019
                ShowCommonControls(True)
            Case METHOD_NAME_AP_EXAM
                lblExam.Text = TRANSLATION.text(10569, "")
                m_oSes.ActivityType = 2010
                getAPEXAMCode()
                ShowAPControls(True)
            Case CStr(11018)
                lblExam.Text = TRANSLATION.text(10569, "")
                m_oSes.ActivityType = 2021
                ShowTEM4Controls(True)
            Case CStr(11019)
                lblExam.Text = TRANSLATION.text(10569, "")
                m_oSes.ActivityType = 2022
                ' TEM8 always begins in the enter-ID section.
                m_lTEM8Section = TEM8_SECTION_ENTERID
                ShowTEM8Controls(True)
            Case CStr(11017)
                lblExam.Text = TRANSLATION.text(10569, "")
                m_oSes.ActivityType = 2020
                getGEPTBatchCode()
                ' GEPT controls appear, and students are named, only when getGEPTBatchCode left a
                ' non-empty code.
                If m_sGEPTCode = "" Then
                    ShowGEPTControls(False)
                Else
                    ShowGEPTControls(True)
                    nameStudentsForGEPT()
                End If
                ' A failed collection-folder step leaves the method early. That skips the refresh
                ' of the lock buttons, track options, status texts and main buttons at the end.
                If Not afterUserEnteredTheGEPTCode() Then
                    MessageBox.Show("Without a collection folder, activity cannot be executed. Please select another activity to continue!", "Lab 100", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Case CStr(11010)
                m_oSes.ActivityType = 2013
                ' A quiz starts with the first answer-mode option checked and quiz state 3.
                optAnswerMode(0).Checked = True
                ShowQUIZControls(True)
                SetQUIZState(3)
            Case CStr(11011)
                m_oSes.bEnableBackgroundCollection = False
                m_oSes.ActivityType = 2014
                ShowLibraryModeControls(True)
                m_oSes.bStudentTracksChanged = True
                m_oSes.bStudentTracksSaved = False
                m_oSes.bStudRecorderLocked = False
                ' IIf turns bRecordStudentTrack into 1 or 0. lMixSave is passed through unchanged.
                sm_Set_Record_Options(m_oSes.lSessionID, 1, IIf(m_oSes.bRecordStudentTrack, 1, 0), m_oSes.lMixSave)
                sm_SetUAPModeFunction(m_oSes.lSessionID, 0)
                ' Library mode sets ActivityState 12. A fixed library is created only for students
                ' in this session who are both connected and present.
                m_oSes.ActivityState = 12
                For Each oStudent In GROUP.cGroupMembers
                    If oStudent.lSessionID = m_oSes.lSessionID And oStudent.bConnected And oStudent.Present Then
                        APPLOG.WriteLine("-> smCreateFixedLibrary(0 ," & oStudent.lStudentID & ")")
                        m_lRetVal = smCreateFixedLibrary(0, oStudent.lStudentID)
                    End If
                Next
                SetStatusTexts()
            Case CStr(11012)
                m_oSes.bEnableBackgroundCollection = False
                picAudioOnDemand.Visible = False
                ' The fixed file length is computed once and cached in UI. A value of 0 means it
                ' has not been fetched yet.
                If UI.lFixedFileLength = 0 Then UI.lFixedFileLength = GetFixedFileLength()
                fFileFolder = New frmFileFolder
                With fFileFolder
                    ' Centers the dialog on the classroom picture. For example, a form top of 100,
                    ' picture top of 50 and height of 400 gives 100 + 50 + 400 \ 2 = 350.
                    lTop = frmDigiLab.Top + frmDigiLab.picClassroom.Top + frmDigiLab.picClassroom.Height \ 2
                    lLeft = frmDigiLab.Left + frmDigiLab.picClassroom.Left + frmDigiLab.picClassroom.Width \ 2
                    ' The length is integer-divided by 600, so 36000 becomes 60 and 35999 becomes
                    ' 59. The same quotient is later passed to smSetAOD.
                    .LoadWindow(m_oSes.sSessionMethod, TRANSLATION.text(10736, ""), CStr(UI.lFixedFileLength \ 600), 10, lTop, lLeft)
                    ' ShowDialog blocks until the user closes the folder window. The form is then
                    ' closed, disposed and released before the native calls use the cached length.
                    fFileFolder.ShowDialog(Me)
                End With
                fFileFolder.Close()
                fFileFolder.Dispose()
                fFileFolder = Nothing
                APPLOG.WriteLine("-> smSetAOD(" & UI.lFixedFileLength \ 600 & ")")
                m_lRetVal = smSetAOD(UI.lFixedFileLength \ 600)
                If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetAOD(" & UI.lFixedFileLength \ 600 & ")" & ERR_CANNOT_CONTINUE, False, "")
                APPLOG.WriteLine("-> smCreateFixed(0 ," & m_oSes.lSessionID & ")")
                m_lRetVal = smCreateFixed(0, m_oSes.lSessionID)
                If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smCreateFixed(0," & m_oSes.lSessionID & ")" & ERR_CANNOT_CONTINUE, False, "")
                m_oSes.ActivityType = 2015
                CreateAndAddNumericImagesToImageList2()
                ShowAudioOnDemandControls(True)
                m_oSes.bStudentTracksChanged = True
                m_oSes.bStudentTracksSaved = False
                m_oSes.bStudRecorderLocked = False
                sm_Set_Record_Options(m_oSes.lSessionID, 1, IIf(m_oSes.bRecordStudentTrack, 1, 0), m_oSes.lMixSave)
                sm_SetUAPModeFunction(m_oSes.lSessionID, 0)
                ' Audio-on-demand sets ActivityState 17, after the fixed recordings have been
                ' created for the whole session.
                m_oSes.ActivityState = 17
                SetStatusTexts()
            ' Keys 11013 and 11014 share one setup and differ only in ActivityType, 2016 or 2017.
            Case CStr(11013), CStr(11014)
                APPLOG.WriteLine("-> smCreateFixed(0, " & m_oSes.lSessionID & ")")
                m_lRetVal = smCreateFixed(0, m_oSes.lSessionID)
                If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smCreateFixed(0," & m_oSes.lSessionID & ")" & ERR_CANNOT_CONTINUE, False, "")
                If sActivitykey = CStr(11013) Then
                    m_oSes.ActivityType = 2016
                Else
                    m_oSes.ActivityType = 2017
                End If
                ShowCommonControls(True)
                ShowSTSControls(True)
                sm_SetUAPModeFunction(m_oSes.lSessionID, 2)
                ' ShowSTSControls has just reset aodList. An upper bound below 10 (for example 0)
                ' selects one UAP entry, and an upper bound of 10 or more selects two.
                If UBound(aodList, 1) < 10 Then
                    m_lRetVal = smSetUAPEntryCount(m_oSes.lSessionID, 1)
                    If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetUAPEntryCount(" & m_oSes.lSessionID & ",1)" & ERR_CANNOT_CONTINUE, False, "")
                Else
                    m_lRetVal = smSetUAPEntryCount(m_oSes.lSessionID, 2)
                    If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetUAPEntryCount(" & m_oSes.lSessionID & ",2)" & ERR_CANNOT_CONTINUE, False, "")
                End If
                SetStatusTexts()
            Case CStr(11015)
                m_oSes.ActivityType = 2018
                ShowCommonControls(True)
                ShowQAControls(True)
                ' QA times are marked unloaded and the auto-QA start button stays disabled until
                ' they are loaded.
                m_QATimesLoaded = False
                ucBtnStartAutoQA.Enabled = False
        End Select

        ' The tags 0 and 2 mark which of the free and lock buttons is active before
        ' UpdateFreeLockButtons runs. The library and AOD branches clear bStudRecorderLocked, so
        ' in those branches picFree gets 2.
        If m_oSes.bStudRecorderLocked Then
            picFree.Tag = CShort(0)
            picLock.Tag = CShort(2)
        Else
            picFree.Tag = CShort(2)
            picLock.Tag = CShort(0)
        End If
        UpdateFreeLockButtons(True)
        UpdateTrackOptions()
        SetStatusTexts()
        UpdateSessionControls()
        frmDigiLab.UpdateMainButtons()
    End Sub

    ''' <summary>
    ''' The STS flag is written to frmDigiLab first, so the main form sees it on both the show and
    ''' hide paths.
    ''' </summary>
    Private Sub ShowSTSControls(ByRef bEnable As Boolean)
        frmDigiLab.b_STSActivity = bEnable
        Dim oSource As clsProgramSource
        Dim oStudent, oPartner As clsStudent
        Dim bStudentIn, bPartnerIn As Boolean
        Dim lStudentID, lPartnerID As Integer
        Dim oNode As System.Windows.Forms.TreeNode
        Dim g As System.Drawing.Graphics

        If bEnable Then
            ' The updating flag stays set while the tree is rebuilt and is cleared just before
            ' makeSTSList runs.
            m_bSTSListUpdating = True
            SetButtonProperties(ucBtnReportSTS, 1500)
            lblSelectInterpreter.Text = TRANSLATION.text(11115, "")
            With picSTS
                .Top = ucBtnSessionCall.Top + ucBtnSessionCall.Height + 7
                .Left = picActivity.Left
                ' picSTS fills the gap from 7 pixels below the session call button to 7 pixels
                ' above the common controls.
                .Height = picCommonControls.Top - .Top - 7
                .Visible = bEnable
            End With
            ReDim aodList(0)
            ReDim aodTypeList(0)
            With trvSTS
                .Height = picSTS.Height - .Top - 20
                .Nodes.Clear()
            End With
            With ucBtnIntroductionSTS
                .Left = 0
                .Top = trvSTS.Height + 25
                .Caption = TRANSLATION.text(11172, "")
                .ToggleButton = True
            End With
            ' The root node is tagged "-1" so it can be told apart from interpreter nodes, which
            ' are tagged with their source LineID.
            oNode = trvSTS.Nodes.Add(TRANSLATION.text(11116, ""))
            oNode.Tag = CStr(-1)
            oNode.Checked = True
            ' The collection is emptied by removing its first item (index 1) until none remain.
            Do While cInterpreters.Count > 0
                cInterpreters.Remove(1)
            Loop
            For Each oSource In UI.cProgramSources
                ' Only program sources of type 9 become interpreter nodes. A second source with
                ' the same LineID is skipped.
                If oSource.lType = 9 Then
                    If Not KeyExistsInCollection(CStr(oSource.LineID), cInterpreters, m_lErrCode) Then
                        cInterpreters.Add(oSource, CStr(oSource.LineID))
                        oStudent = oSource.oInterpreterStudent1
                        oPartner = oSource.oInterpreterStudent2
                        bStudentIn = False
                        bPartnerIn = False
                        ' 99 marks a pair slot with no student in this session.
                        lStudentID = 99
                        lPartnerID = 99
                        If Not oStudent Is Nothing Then
                            ' A student from another session keeps its role, pair ID and label
                            ' untouched.
                            If oStudent.lSessionID = m_ID Then
                                bStudentIn = True
                                lStudentID = oStudent.lStudentID
                                oStudent.lPairID = oSource.lInterpreterID
                                oStudent.STS_Role = clsStudent.STS_TYPE.INTERPRETER
                                WriteShortName(oSource.sName, frmDigiLab.lblStudentPair(CShort(oStudent.lStudentID)))
                            End If
                        End If
                        If Not oPartner Is Nothing Then
                            If oPartner.lSessionID = m_ID Then
                                bPartnerIn = True
                                lPartnerID = oPartner.lStudentID
                                oPartner.lPairID = oSource.lInterpreterID
                                oPartner.STS_Role = clsStudent.STS_TYPE.INTERPRETER
                                WriteShortName(oSource.sName, frmDigiLab.lblStudentPair(CShort(oPartner.lStudentID)))
                            End If
                        End If
                        ' A source gets a tree node only when at least one of its two students
                        ' belongs to this session.
                        If bStudentIn Or bPartnerIn Then
                            oNode = trvSTS.Nodes.Add(oSource.sName)
                            oNode.Tag = CStr(oSource.LineID)
                            oNode.Checked = True
                            If bSTSMode Then
                                ' With no partner in the session, the student's ID fills both
                                ' booth slots. For example, student 5 alone gives smSTSBooth(5, 5,
                                ' interpreterID).
                                If lPartnerID = 99 Then
                                    m_lRetVal = smSTSBooth(lStudentID, lStudentID, oSource.lInterpreterID)
                                Else
                                    m_lRetVal = smSTSBooth(lStudentID, lPartnerID, oSource.lInterpreterID)
                                End If
                                If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSTSBooth(" & lStudentID & ", " & lPartnerID & ", " & oSource.lInterpreterID & ")" & ERR_CANNOT_CONTINUE, False, "")
                            End If
                        End If
                    End If
                End If
            Next
            ' Interpreters are counted only when bSTSMode is set. Otherwise lNumInterpreters stays
            ' 0.
            lNumInterpreters = 0
            For Each oStudent In GROUP.cGroupMembers
                If oStudent.lSessionID = m_ID And oStudent.STS_Role = clsStudent.STS_TYPE.OBSERVER Then
                    If bSTSMode Then
                        m_lRetVal = smSTSObserver(oStudent.lStudentID)
                        If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSTSObserver(" & oStudent.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
                    End If
                    ' Each observer's pair label gets the observer text, whether or not bSTSMode
                    ' is set.
                    WriteShortName(TRANSLATION.text(11117, ""), frmDigiLab.lblStudentPair(CShort(oStudent.lStudentID)))
                End If
                If oStudent.lSessionID = m_ID And oStudent.STS_Role = clsStudent.STS_TYPE.INTERPRETER Then
                    If bSTSMode Then lNumInterpreters = lNumInterpreters + 1
                End If
            Next
            m_bSTSListUpdating = False
            makeSTSList()
        Else
            ' Disabling frees the report button's resources, hides the panel and resets every
            ' student in this session to OBSERVER.
            ucBtnReportSTS.FreeMemory()
            With picSTS
                .Visible = False
            End With
            For Each oStudent In GROUP.cGroupMembers
                If oStudent.lSessionID = m_ID Then oStudent.STS_Role = clsStudent.STS_TYPE.OBSERVER
            Next
        End If
        ' Both paths clear picSmall to white and add it to ImageList4 under the key "Empty".
        g = System.Drawing.Graphics.FromImage(picSmall.Image)
        g.Clear(System.Drawing.Color.White)
        ImageList4.Images.Add("Empty", picSmall.Image)
    End Sub
End Class
