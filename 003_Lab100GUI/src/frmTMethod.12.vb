' Handles the mouse events of the frmTMethod buttons that drive an activity session: start, pause,
' end, replay, free and lock modes, and the quiz controls. Every handler reads or changes the
' shared session object m_oSes and the Tag values of the picture buttons, then calls
' SetSessionState, UpdateActivityButton and the sm* recorder functions to apply the new state.
' GoToFreeMode and LockStudRecorder switch between the two student recorder modes, and they keep
' the picFree and picLock Tags opposite, one at 2 and the other at 0. The quiz handlers build
' m_cRightAnswers and m_cQuizMembers one question at a time, and QuizEnd turns them into a report
' window. AudioCDChanged and the CD check in picStart_MouseDown stop an audio CD activity from
' running without a disc.
Option Strict Off
Option Explicit On

Imports Pridelio.Shared
Imports System.Text
Imports Scripting
Imports System.Media
Imports System.IO
Imports WMPLib
Imports ADODB

Partial Friend Class frmTMethod
	Inherits System.Windows.Forms.Form

#Region "click events"
	Private Sub picReplay_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picReplay.MouseDown
		
		' A Tag of 0 starts the replay: the student recorder is locked first and ActivityState
		' becomes 10. Any other Tag stops the replay and sets ActivityState to 11, the same value
		' GoToFreeMode and picStart_MouseDown use when they end a running replay.
		If Val(picReplay.Tag) = 0 Then
			
			LockStudRecorder()
			UpdateActivityButton(picReplay, 2)
			m_oSes.ActivityState = 10
			
			' Replaying while student tracks are recorded marks those tracks as changed, so they
			' are treated as unsaved.
			If m_oSes.bRecordStudentTrack Then
				
				m_oSes.bStudentTracksChanged = True
				
			End If
			
		Else
			
			UpdateActivityButton(picReplay, 0)
			m_oSes.ActivityState = 11
			
		End If
		
	End Sub
	
	Private Sub picReplay_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picReplay.MouseMove
		
		SetButtonHilit(picReplay)
		
	End Sub
	
	Private Sub picEnd_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picEnd.MouseDown
        ' Clicks are ignored while the infinity progress bar is visible, which picStart_MouseDown
        ' turns on for most activity types.
        If Not UI.bInfinityProgressbarVisible Then
            ' Uses three branches: a conflicting background conversion only pauses the session and
            ' warns; recorded or saved master tracks pause the session and open the collect form
            ' in fake, non-free mode; otherwise the session is ended with state 4.
            If m_oSes.bEnableBackgroundCollection And frmDigiLab.convertInProgress Then
                fMess = New frmSimpleMessage
                With fMess
                    .SetTitleCaption(TRANSLATION.text(10722))
                    .SetButtonCaption(TRANSLATION.text(10621), 99, "99")
                    .SetMessage("An other background collection is in progress")
                    .SetWinPosition(15 * Me.Left, 15 * Me.Top)
                    .Show(Me)
                End With
                Call SetSessionState(2, False, True)
                UpdateActivityButton(picPause, 2)
            Else
                If Not UI.bEnableBackgroundCollection And (m_oSes.bRecordStudentTrack Or m_oSes.bMasterTrackSaved) Then
                    m_bCollectFakeType = True
                    m_bCollectFreeMode = False
                    Call SetSessionState(2, False, True)
                    UpdateActivityButton(picPause, 2)
                    ShowCollectForm(True, True)
                Else
                    Call UpdateActivityButton(picStart, 0)
                    ' Activity types 2016 and 2017 leave the pause button in state 3 after ending,
                    ' while all other types reset it to 0.
                    If m_oSes.ActivityType = 2016 Or m_oSes.ActivityType = 2017 Then
                        Call UpdateActivityButton(picPause, 3)
                    Else
                        Call UpdateActivityButton(picPause, 0)
                    End If
                    Call UpdateActivityButton(picEnd, 2)
                    Call SetSessionState(4)
                End If
            End If
        End If
	End Sub
	
	Private Sub picEnd_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picEnd.MouseMove
		
		SetButtonHilit(picEnd)
		
	End Sub
	
	Private Sub addExtraTime()
		' Shows a modal extra-time dialog. It is placed one third of the way down frmDigiLab and
		' 200 pixels right of its left edge, and the field is cleared once ShowDialog returns.
		fTimeMessage = New frmTimeMessage
		
		With fTimeMessage
			.SetTitleCaption(m_oSes.sSessionMethod)
			.SetMessage("_" & TRANSLATION.text(10864))
			.SetButtonCaption(TRANSLATION.text(10621), TRANSLATION.text(10522))
			.StartPosition = System.Windows.Forms.FormStartPosition.Manual
			.Top = CInt(frmDigiLab.Top + frmDigiLab.Height / 3)
			.Left = frmDigiLab.Left + 200
			.ShowDialog(Me)
		End With
		
		fTimeMessage = Nothing
		
	End Sub
	
	''' <summary>
	''' Puts the student recorder into free mode. A running replay is only stopped, and a session
	''' where replay is possible may only be offered extra time. Any other session gets its
	''' recording file created first (an empty one for ELICE media, otherwise a fixed-length one),
	''' then bookmarks and side tone. All paths end by setting the Tags and sending the free/lock
	''' mode.
	''' </summary>
	Public Sub GoToFreeMode()
		
		Dim SourceFileName As String
		Dim ii As Short
		
        Dim lReturnA As Integer
        Dim lReturnB As Integer

        ' Background collection is switched off even when the method exits early below.
        m_oSes.bEnableBackgroundCollection = False

		' A picFree Tag of 2 means free mode is already on, so a second click does nothing.
		If Val(picFree.Tag) = 2 Then
			Exit Sub
		End If
		
		' The source combo and the fixed, random, manual, save and load buttons are disabled while
		' in free mode; picLock_MouseDown enables the combo again.
		EnableComboControls(txtSourceCombo, False)
		Call smSendPairInfo(m_ID, False)
		
		ucBtnFixed.Enabled = False
		
		
		ucBtnRandom.Enabled = False
		
		
		ucBtnManual.Enabled = False
		
		
		ucBtnSave.Enabled = False
		
		
		ucBtnLoad.Enabled = False
		
		
		If Val(picReplay.Tag) = 2 Then
			UpdateActivityButton(picReplay, 0)
			m_oSes.ActivityState = 11
			
		Else
			
			If m_oSes.bReplayPossible Then 
				
				' The extra-time question is asked only for activity type 2001 and only when
				' UI.bFreeTimeAsk is set.
				If m_oSes.ActivityType = 2001 Then
					
					If UI.bFreeTimeAsk Then
						
						addExtraTime()
						
					End If
					
				End If
				
			Else
				
				m_oSes.bFreeModeIsOn = True
				m_oSes.bStudentTracksSaved = False
				' An ELICE media source that has a file name gets an empty recording built from
				' that file. Any other source gets a fixed-length recording.
				If m_oSes.ProgSourceName = "ProgramSource_ELICE_MEDIA" And m_oSes.ProgSourceFileName <> Nothing Then
                    Call sm_Set_Record_Options(m_oSes.lSessionID, 1, IIf(m_oSes.bRecordStudentTrack, 1, 0), m_oSes.lMixSave)
                    ' For example, if MSU.Drive is the 2-character "D:" and the path is
                    ' "D:\media\a.wav" (14 characters), the rightmost 12 characters "\media\a.wav"
                    ' are kept.
                    SourceFileName = Microsoft.VisualBasic.Right(m_oSes.ProgSourceFileName, Len(m_oSes.ProgSourceFileName) - Len(MSU.Drive)) ' Remove the Drive letter from Source Path
                    Call APPLOG.WriteLine("-> smCreateEmptyC(" & SourceFileName & "," & CStr(m_oSes.lSessionID) & ")")
                    Dim encoding As System.Text.Encoding = New UTF8Encoding()
                    Dim buf As Byte()
                    ' The path is sent to smCreateEmptyC as UTF-8 bytes, not as a String.
                    buf = encoding.GetBytes(SourceFileName)

                    m_lRetVal = smCreateEmptyC(buf, m_oSes.lSessionID)
					If m_lRetVal <> 0 Then
						Call frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smCreateEmpty(" & CStr(m_oSes.ProgSourceFileName) & "," & CStr(m_oSes.lSessionID) & ")" & ERR_CANNOT_CONTINUE)
					End If
				Else
					' Types 2016 and 2017 use fixed record options (2, 1, 1). Other types pass
					' master recording only when bRecordMasterTrack is set, and always pass
					' student recording as 1.
					If m_oSes.ActivityType = 2016 Or m_oSes.ActivityType = 2017 Then
                        Call sm_Set_Record_Options(m_oSes.lSessionID, 2, 1, 1)
                    Else
                        Call sm_Set_Record_Options(m_oSes.lSessionID, IIf(m_oSes.bRecordMasterTrack, 1, 0), 1, m_oSes.lMixSave)
                    End If
					m_oSes.bStudentTracksChanged = True
					' The fixed file length is looked up only once, while it is still 0, and then
					' kept in UI for later calls.
					If UI.lFixedFileLength = 0 Then UI.lFixedFileLength = GetFixedFileLength
					If m_oSes.ActivityType <> 2016 And m_oSes.ActivityType <> 2017 Then
                        fFileFolder = New frmFileFolder
                        With fFileFolder
                            .StartPosition = FormStartPosition.Manual
                            ' The length is passed with integer division by 600; for example,
                            ' 36000 becomes 60.
                            .LoadWindow(m_oSes.sSessionMethod, TRANSLATION.text(10736), UI.lFixedFileLength \ 600, 10, lReturnA, lReturnB)
                            .Location = frmDigiLab.GetClassroomCenterLocationToForm(fFileFolder)
                            .ShowDialog(Me)
                        End With
                        ' After the modal dialog returns, the folder form is closed, disposed and
                        ' its reference cleared, so a new one is made on every call.
                        fFileFolder.Close()
                        fFileFolder.Dispose()
                        fFileFolder = Nothing
                    End If
                            Call APPLOG.WriteLine("-> smCreateFixed(" & CStr(UI.lFixedFileLength) & "," & CStr(m_oSes.lSessionID) & ")")
                            ' The fixed file is created for every non-ELICE path, including types
                            ' 2016 and 2017, which skip the folder dialog.
                            m_lRetVal = smCreateFixed(UI.lFixedFileLength, m_oSes.lSessionID)
                            If m_lRetVal <> 0 Then
                                Call frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smCreateFixed(" & CStr(UI.lFixedFileLength) & "," & CStr(m_oSes.lSessionID) & ")" & ERR_CANNOT_CONTINUE)
                            End If
                End If
			End If
			
			If m_oSes.ProgSourceName <> "ProgramSource_ELICE_MEDIA" Then
				' Ten bookmarks (indexes 0 to 9) are set only for non-ELICE sources and session
				' IDs below 3. A failure shows the DLL error window, but the loop keeps going.
				If m_oSes.lSessionID < 3 Then
					For ii = 0 To 9 Step 1
						m_lRetVal = smSetBookmark(1, m_oSes.lSessionID, ii, 1)
						If m_lRetVal <> 0 Then
							Call frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetBookmark(" & CStr(1) & "," & CStr(m_oSes.lSessionID) & "," & CStr(ii) & "," & CStr(1) & ")" & ERR_CANNOT_CONTINUE)
						End If
					Next ii
				End If
			End If
			
			If m_oSes.ActivityType = 2000 Then
				Call APPLOG.WriteLine("-> smSetSideTone(" & CStr(m_oSes.lSessionID) & ", True")
                ' The log says "True", but -1 is passed, which is the numeric value of True in
                ' Visual Basic.
                m_lRetVal = smSetSideTone(m_oSes.lSessionID, -1)
                Call sm_Set_Record_Options(m_oSes.lSessionID, 1, 1, m_oSes.lMixSave)
            End If
			' Side tone is also turned on when student tracks are recorded without feedback sound,
			' so for type 2000 smSetSideTone may be called twice.
			If Not m_oSes.bFeedbackSound And m_oSes.bRecordStudentTrack Then
				Call APPLOG.WriteLine("-> smSetSideTone(" & CStr(m_oSes.lSessionID) & ", True")
                m_lRetVal = smSetSideTone(m_oSes.lSessionID, -1)
            End If
			If m_oSes.bRecordStudentTrack Then
				m_oSes.bStudentTracksChanged = True
			End If
		End If
		
		' Free and lock Tags are always set as a pair, 2 for the active mode and 0 for the other,
		' before the buttons are redrawn and the mode is sent.
		picFree.Tag = System.Convert.ToInt16(2)
		picLock.Tag = System.Convert.ToInt16(0)
		Call UpdateFreeLockButtons(True)
		Call SendFreeLockMode(False)
		UpdateActivityButton(picReplay, 3)
	End Sub
	
	Private Sub picFree_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picFree.MouseDown
		GoToFreeMode()
	End Sub
	
	Private Sub picFree_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picFree.MouseMove
		
		SetButtonHilit(picFree)
		
		frmDigiLab.SetStatusBarText(TRANSLATION.text(10526))
		
	End Sub
	
	Private Sub picLock_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picLock.MouseDown
		
		' Undoes what GoToFreeMode did: sends the pair info with True, locks the recorder, resets
		' the replay button when replay is possible and enables the source combo again.
		Call smSendPairInfo(m_ID, True)
		
		LockStudRecorder()
		
		If m_oSes.bReplayPossible Then
			UpdateActivityButton(picReplay, 0)
		End If
		
		EnableComboControls(txtSourceCombo, True)
	End Sub
	
	''' <summary>
	''' Does nothing when the lock Tag is already not 0, so calling it again (from replay, start or
	''' the lock button) neither repeats the mode change nor sends it twice.
	''' </summary>
	Private Sub LockStudRecorder()
		
		If Val(picLock.Tag) = 0 Then
			picLock.Tag = System.Convert.ToInt16(2)
			picFree.Tag = System.Convert.ToInt16(0)
			
			Call UpdateFreeLockButtons(True)
			Call SendFreeLockMode(True)
		End If
		
	End Sub
	
	Private Sub picLock_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picLock.MouseMove
		
		frmDigiLab.SetStatusBarText(TRANSLATION.text(10527))
		
		SetButtonHilit(picLock)
		
	End Sub
	
	Private Sub picMethodArea_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picMethodArea.MouseMove
		
		' Moving over the empty method area clears the status bar text that the free and lock
		' buttons set.
		frmDigiLab.SetStatusBarText(vbNullString)
		
		SetButtonHilit(picMethodArea)
		
	End Sub
	
	Private Sub picPairingControls_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picPairingControls.Click
		
		SetButtonHilit(picPairingControls)
		
	End Sub
	
	Private Sub picPause_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picPause.MouseDown
        ' Like picEnd_MouseDown, the pause click is ignored while the infinity progress bar is
        ' visible.
        If Not UI.bInfinityProgressbarVisible Then
            Call SetSessionState(2)
            UpdateActivityButton(picPause, 2)
        End If
	End Sub
	
	Private Sub picPause_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picPause.MouseMove
		
		SetButtonHilit(picPause)
		
	End Sub
	
	Private Sub picProgramSource_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picProgramSource.MouseMove
		
		SetButtonHilit(picProgramSource)
		
	End Sub
	
	Private Sub picQuiz_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picQuiz.MouseMove
		
		Call UnHilitAnswerButtons()
		SetButtonHilit(picQuiz)
		
	End Sub
	
	Private Sub picQUIZEnd_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picQUIZEnd.MouseDown
		' Keeps only the first m_lAQQuestionNumber auto-quiz questions. The 1-based Collection
		' shifts down after each removal, so the same index is removed again; for example, 7 items
		' with number 4 remove index 5 three times, leaving 4.
		setAQData()
		Do While m_cAutoQuizQuestions.Count > m_lAQQuestionNumber
			m_cAutoQuizQuestions.Remove(m_lAQQuestionNumber + 1)
		Loop 
		m_bPlayAQ = False
		Call QuizEnd(True)
	End Sub
	
	''' <summary>
	''' Ends the quiz by setting quiz state 3 and session state 4, padding unanswered questions,
	''' closing this session's graph window, and showing the report only when bSowReport is set and
	''' no report is yet registered for m_ID.
	''' </summary>
	Public Sub QuizEnd(ByRef bSowReport As Boolean)
		
		Dim lAnswerCount As Integer
		Dim oQuizMember As clsQuizMember
		Dim cAnswers As New Collection
		
		Call SetQUIZState(3)
		
		Call SetSessionState(4, True)
		
		' Check if the First Question was asked, if not count it as 'Not Answered' !!!
		For	Each oQuizMember In m_cQuizMembers
			cAnswers = oQuizMember.Answers
			' One LastAnswer = 99 is assigned per missing answer. For example, with 5 right
			' answers and a member holding 3 answers, the assignment runs twice.
			If m_cRightAnswers.Count > cAnswers.Count Then
				
				For lAnswerCount = 1 To (m_cRightAnswers.Count - cAnswers.Count)
					oQuizMember.LastAnswer = 99
				Next 
				
			End If
		Next oQuizMember
		
		
		' The graph window is removed from UI.cGraphWindows under the key CStr(m_ID) before it is
		' closed, so picQUIZQuestion_MouseDown will build a new one.
		If KeyExistsInCollection(m_ID, UI.cGraphWindows, m_lErrCode) Then
			UI.cGraphWindows.Remove(CStr(m_ID))
			fGraph.Close()
			fGraph = Nothing
		End If
		
		
		If bSowReport Then
			
			If Not KeyExistsInCollection(m_ID, UI.cReportWindows, m_lErrCode) Then
				fReport = New frmReport
				With fReport
					.ReportType = frmReport.REPORT_TYPE.QUIZ
					.MaxNameLength = GetLongestName
					.RightAnswers = m_cRightAnswers
					.QuizMembers = m_cQuizMembers
					.TitleCaption = TRANSLATION.text(10715)
					.TitleColor = UI.cSessions(CStr(m_ID)).lSessionColor
					.ID = m_ID
					.Show(Me)
				End With
                ' The report is registered under the same session key, which stops a second report
                ' from opening until picQUIZQuestion_MouseDown removes it.
                UI.cReportWindows.Add(fReport, CStr(m_ID))
            End If
        End If

        m_cRightAnswers = New Collection
        m_cQuizMembers = New Collection
        UI.ClearCollection(m_cRightAnswers)
		For	Each oQuizMember In m_cQuizMembers
            oQuizMember.ClearAnswers()
		Next oQuizMember
		
		UI.ClearCollection(m_cQuizMembers)
		oQuizMember = Nothing
		cAnswers = Nothing
		
		frmDigiLab.BringToFront()
	End Sub
	
	''' <summary>
	''' Returns the length of the longest student name among the quiz members, or 0 when there are
	''' none. Each member is looked up in GROUP.cGroupMembers by its student ID as a string key, so
	''' a member missing from the group raises a Collection error.
	''' </summary>
	Private Function GetLongestName() As Integer
		'-------------------------------------------------------------------------------
		'   void GetLongestName()
		'
		'       Set LongestName = len(LongestName of all Members)
		'-------------------------------------------------------------------------------
		
		Dim oQuizMember As clsQuizMember
		Dim oStudent As New clsStudent
		Dim LongestName As Integer
		
		For	Each oQuizMember In m_cQuizMembers
			oStudent = CType(GROUP.cGroupMembers(CStr(oQuizMember.lStudentID)), clsStudent)
			If Len(oStudent.sStudentName) > LongestName Then
				LongestName = Len(oStudent.sStudentName)
			End If
		Next oQuizMember
		
		GetLongestName = LongestName
		oStudent = Nothing
		oQuizMember = Nothing
		
	End Function
	
	Private Sub picQUIZEnd_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picQUIZEnd.MouseMove
		
		SetButtonHilit(picQUIZEnd)
		
	End Sub
	
	Private Sub picQUIZQuestion_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picQUIZQuestion.MouseDown
		
		' The first question of an auto-quiz run clears the stored auto-quiz questions. Later
		' questions keep adding to them until picQUIZEnd_MouseDown resets m_bPlayAQ.
		If m_bPlayAQ = False Then
			m_bPlayAQ = True
			UI.ClearCollection(m_cAutoQuizQuestions)
		End If
		setAQData()
		
		Call UpdateQuizCount(0)
		Call SetQUIZState(0)
		Call CreateQuizMembers()
		' After this, m_cRightAnswers.Count is the number of the current question, which is used
		' in the graph title below.
		Call AddRightAnswer(99)
		
		Dim QUIZType As Integer
		Dim AnswerCount As Integer
		' True/false quizzes use type 0 with 2 answers. Otherwise type 1 takes its answer count
		' from txtCount through Val, so non-numeric text gives 0.
		If m_bTrueFalseType Then
			QUIZType = 0
			AnswerCount = 2
		Else
			QUIZType = 1
			AnswerCount = Val(txtCount.Text)
		End If
		
		' A report still open from an earlier quiz is unregistered and closed when a new question
		' starts.
		If KeyExistsInCollection(m_ID, UI.cReportWindows, m_lErrCode) Then
			UI.cReportWindows.Remove(CStr(m_ID))
			fReport.Close()
		End If
		
		' An existing graph window for this session is reused and only updated. A new one also
		' gets the member count and ID, is owned by frmDigiLab and is registered under the session
		' key.
		If KeyExistsInCollection(m_ID, UI.cGraphWindows, m_lErrCode) Then
			fGraph = UI.cGraphWindows(CStr(m_ID))
			With fGraph
				.QUIZType = QUIZType
				.AnswerCount = AnswerCount
				.lblTitle.Text = TRANSLATION.text(10634) & " " & CStr(m_cRightAnswers.Count)
			End With
		Else
			fGraph = New frmGraph
			With fGraph
				.QUIZType = QUIZType
				.MemberCount = m_cQuizMembers.Count
				.ID = m_ID
				.TitleCaption = TRANSLATION.text(10634) & " " & CStr(m_cRightAnswers.Count)
				.TitleColor = UI.cSessions(CStr(m_ID)).lSessionColor
				.AnswerCount = AnswerCount
				.Show(frmDigiLab)
			End With
			UI.cGraphWindows.Add(fGraph, CStr(m_ID))
		End If
	End Sub
	
	Private Sub picQUIZQuestion_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picQUIZQuestion.MouseMove
		
		SetButtonHilit(picQUIZQuestion)
		
	End Sub
	
	Private Sub picQUIZStart_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picQUIZStart.MouseDown
		
		Call SetQUIZState(1)
		
	End Sub
	
	Private Sub picQUIZStart_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picQUIZStart.MouseMove
		
		SetButtonHilit(picQUIZStart)
		
	End Sub
	
	Private Sub picQUIZStop_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picQUIZStop.MouseDown
		
		Call SetQUIZState(2)
		
	End Sub
	
	Private Sub picQUIZStop_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picQUIZStop.MouseMove
		
		SetButtonHilit(picQUIZStop)
		
	End Sub
	
	Private Sub picSelectMembers_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picSelectMembers.MouseMove
		
		SetButtonHilit(picSelectMembers)
		
	End Sub
	
	Private Sub picSourceDD_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picSourceDD.MouseDown
		
		' The dropdown arrow passes its click to the combo text box, so both open the source list
		' the same way.
		Call txtSourceCombo_MouseDown(txtSourceCombo, eventArgs)
		
	End Sub
	
	Private Sub picSourceDD_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picSourceDD.MouseMove
		
		SetButtonHilit(picSourceDD)
		
	End Sub
	
	Private Sub picStart_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picStart.MouseDown
        ' An audio CD source with no ready drive blocks the start. A "none" source is accepted
        ' only for certain activity types, or when the user confirms the message, which is read
        ' back through m_bOKButtonPressed.
        If Not VerifyIfCDSourceIsUsedAndReady() Then
            ShowMessage("Lab 100", TRANSLATION.text(11327, "There is no audio CD in the drive. Please insert an audio CD to continue."), True)
        Else
            If Not AcceptNoneSource() Then
                ShowNoSourceMessage()
                If Not m_bOKButtonPressed Then Exit Sub
            End If
            If m_oSes.ActivityType <> 2003 Then
                ' The infinity progress bar is started for every activity type except 2003.
                ' DoEvents lets it paint before the start work begins.
                frmDigiLab.StartActivityInfinityProgressBar()
            End If
            Application.DoEvents()
            ' The start is applied only while the start button Tag is 0. It stops a running
            ' replay, leaves free mode and locks the recorder before the session state is set.
            If Val(picStart.Tag) = 0 Then
                m_oSes.bFreeModeIsOn = False
                
                If Val(picReplay.Tag) = 2 Then
                    m_oSes.ActivityState = 11
                End If
                
                If Val(picFree.Tag) = 2 Then
                    LockStudRecorder()
                End If
                
                Call smSendPairInfo(m_ID, False)
                ' A paused session (state 2) moves to state 3, and any other state moves to 1.
                If m_oSes.SessionState = 2 Then
                    Call SetSessionState(3)
                Else
                    Call SetSessionState(1)
                End If
                
                Call UpdateActivityButton(picStart, 2)
            End If
        End If
	End Sub
	
	Private Sub picStart_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picStart.MouseMove
		
		SetButtonHilit(picStart)
		
	End Sub
#End Region
    ''' <summary>
    ''' Returns False only for an audio CD source whose drive is not ready. Every other source
    ''' passes.
    ''' </summary>
    Private Function VerifyIfCDSourceIsUsedAndReady() As Boolean
        If m_oSes.ProgSourceName = "ProgramSource_CD_AUDIO" Then
            Return IsCDDriveReady()
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' A source other than "none" is always accepted. For "none", the active session's activity
    ''' type must be in the listed set; note that it reads UI.ActiveSession, not m_oSes.
    ''' </summary>
    Private Function AcceptNoneSource() As Boolean
        If m_oSes.ProgSourceName <> "ProgramSource_NONE" Then
            Return True
        Else
            Select Case UI.ActiveSession.ActivityType
                Case 2002, 2003, 2004, 2009, 2011, 2013, 2014, 2015, 2016, 2017
                    Return True
                Case Else
                    Return False
            End Select
        End If
    End Function
    ''' <summary>
    ''' Reacts only when the source is an audio CD and a CD player window exists. Removing the disc
    ''' while the session is in state 1 pauses it through the pause handler and passes False to
    ''' CDRemoved; in any other state it passes True. The player is brought to the front in every
    ''' case.
    ''' </summary>
    Public Sub AudioCDChanged(ByVal bInserted As Boolean)
        If m_oSes.ProgSourceName.Equals("ProgramSource_CD_AUDIO") Then
            If fCDPlayer IsNot Nothing Then
                If bInserted Then
                    fCDPlayer.CDInserted()
                Else
                    If m_oSes.SessionState = 1 Then
                        fCDPlayer.CDRemoved(False)
                        ' The pause handler does not use its event arguments, so Nothing can be
                        ' passed here.
                        picPause_MouseDown(picPause, Nothing)
                        ShowMessage(TRANSLATION.text(11335, "Activity has been paused!"), TRANSLATION.text(11337, "Audio CD has been removed unexpectedly. Please insert the same audio CD to continue."), True)
                    Else
                        fCDPlayer.CDRemoved(True)
                        ShowMessage("Lab 100", TRANSLATION.text(11336, "Audio CD has been removed!"), True)
                    End If
                End If
                fCDPlayer.BringToFront()
            End If
        End If
    End Sub
  
End Class
