' Handles mouse events and button presses for the quiz and test form and drives the session
' through its states. Caption labels either forward their presses and moves to the matching
' picture-button handlers or highlight the picture control of the group they belong to. The
' answer-mode option buttons switch between a true/false quiz and a numbered-answer quiz and push
' that choice to the session's graph window. The AP buttons use each picture's Tag as a toggle: a
' Tag of 0 starts a step and anything else ends it. Each handler writes the shared
' m_oSes.ActivityState, and the TEM4 and TEM8 branches also move their own section counters
' forward.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.PowerPacks
Imports Scripting
Partial Friend Class frmTMethod
	Inherits System.Windows.Forms.Form
	
	'TRUE/FALSE type
	
	'TEM4
	
	'TEM8
	
	'TEM4
	
	Private Sub lblLongDist_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblLongDist.MouseMove
        ' Moving over a caption highlights the picture control of the group it sits in rather than
        ' the label, so the whole group reacts as one hot area.
        SetButtonHilit(picActivity)
	End Sub
	
	''' <summary>
	''' lblManual, lblPairingCaption, lblRandom, lblGroupSize and lblInfo all highlight the same
	''' picPairingControls group.
	''' </summary>
	Private Sub lblManual_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblManual.MouseMove
        SetButtonHilit(picPairingControls)
	
	End Sub
	
	Private Sub lblNumericAnswers_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblNumericAnswers.MouseMove
        SetButtonHilit(picQuiz)
	End Sub
	
	Private Sub lblPairingCaption_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblPairingCaption.MouseMove
        SetButtonHilit(picPairingControls)
	End Sub
	
	Private Sub lblRandom_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblRandom.MouseMove
        SetButtonHilit(picPairingControls)
	End Sub
	
	Private Sub lblReplay_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblReplay.MouseDown
        ' The picture control is passed as the sender, so picReplay_MouseDown sees the same sender
        ' it would get from a direct click on the picture.
        picReplay_MouseDown(picReplay, eventArgs)
	End Sub
	
	Private Sub lblReplay_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblReplay.MouseMove
		
        picReplay_MouseMove(picReplay, eventArgs)
		
	End Sub
	
	Private Sub lblCorrectAnswer_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblCorrectAnswer.MouseMove
		' Answer buttons are un-highlighted before the quiz group is highlighted, so a highlight
		' left on an answer button is cleared as the pointer moves onto this caption.
		UnHilitAnswerButtons()
        SetButtonHilit(picQuiz)
	End Sub
	
	Private Sub lblEnd_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblEnd.MouseDown
        picEnd_MouseDown(picEnd, eventArgs)
	End Sub
	
	Private Sub lblEnd_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblEnd.MouseMove
		
        picEnd_MouseMove(picEnd, eventArgs)
		
	End Sub
	
	Private Sub lblExam_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblExam.MouseMove
		
        SetButtonHilit(picAP)
        
	End Sub
	
	''' <summary>
	''' The true and false labels act as answer buttons themselves and are not forwarded to a
	''' picture control.
	''' </summary>
	Private Sub lblFalse_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblFalse.MouseDown
        ToggleTrueFalseButton(lblFalse)
        ' The button is toggled before CheckAnswers runs. CheckAnswers gets the uppercased
        ' translation string with id 10572; lblTrue_MouseDown uses id 10694 in the same way.
        CheckAnswers(UCase(TRANSLATION.text(10572, "")))
	End Sub
	
	Private Sub lblFalse_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblFalse.MouseMove
		
        HilitTrueFalseButton(lblFalse)
        
	End Sub
	
	Private Sub lblFree_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblFree.MouseDown
        picFree_MouseDown(picFree, eventArgs)
	End Sub
	
	Private Sub lblFree_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblFree.MouseMove
		
        picFree_MouseMove(picFree, eventArgs)
		
	End Sub
	
	Private Sub lblGroupSize_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblGroupSize.MouseMove
		
        SetButtonHilit(picPairingControls)
		
	End Sub
	
	Private Sub lblInfo_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblInfo.MouseMove
        SetButtonHilit(picPairingControls)
	End Sub
	
	Private Sub lblIDEnter_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblIDEnter.MouseMove
		
        SetButtonHilit(picAP)
		
	End Sub
	
	Private Sub lblLock_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblLock.MouseDown
		
        picLock_MouseDown(picLock, eventArgs)
		
	End Sub
	
	Private Sub lblLock_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblLock.MouseMove
		
        picLock_MouseMove(picLock, eventArgs)
		
	End Sub
	
	Private Sub lblLongDist_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblLongDist.MouseDown
		' The checkbox is toggled only while it is enabled, so a press on its caption cannot
		' change a setting the form has locked.
		If chkLongDistance.Enabled Then chkLongDistance.Checked = Not chkLongDistance.Checked
	End Sub
	
	Private Sub lblNumericAnswers_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblNumericAnswers.Click
		' Pressing the caption selects numeric answer mode (index 1), which fires
		' optAnswerMode_CheckedChanged; nothing happens while the option is disabled.
		If optAnswerMode(1).Enabled Then optAnswerMode(1).Checked = True
	End Sub
	
	Private Sub lblPause_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblPause.MouseDown
		
        picPause_MouseDown(picPause, eventArgs)
		
	End Sub
	
	Private Sub lblPause_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblPause.MouseMove
		
        picPause_MouseMove(picPause, eventArgs)
		
	End Sub
	
	Private Sub lblQUIZEnd_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblQUIZEnd.MouseDown
        picQUIZEnd_MouseDown(picQUIZEnd, eventArgs)
	End Sub
	
	Private Sub lblQUIZEnd_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblQUIZEnd.MouseMove
		
        ' Unlike lblEnd, which forwards to picEnd_MouseMove, the quiz captions highlight their
        ' picture directly instead of calling its MouseMove handler.
        SetButtonHilit(picQUIZEnd)
		
	End Sub
	
	Private Sub lblQUIZQuestion_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblQUIZQuestion.MouseDown
        picQUIZQuestion_MouseDown(picQUIZQuestion, eventArgs)
	End Sub
	
	Private Sub lblQUIZQuestion_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblQUIZQuestion.MouseMove
		
        SetButtonHilit(picQUIZQuestion)
		
	End Sub
	
	Private Sub lblQUIZStart_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblQUIZStart.MouseDown
        picQUIZStart_MouseDown(picQUIZStart, eventArgs)
	End Sub
	
	Private Sub lblQUIZStart_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblQUIZStart.MouseMove
		
        SetButtonHilit(picQUIZStart)
		
	End Sub
	
	Private Sub lblQUIZStop_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblQUIZStop.MouseDown
        picQUIZStop_MouseDown(picQUIZStop, eventArgs)
	End Sub
	
	Private Sub lblQUIZStop_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblQUIZStop.MouseMove
		
        SetButtonHilit(picQUIZStop)
		
	End Sub
	
	Private Sub lblSelectActivity_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblSelectActivity.MouseMove
        SetButtonHilit(picActivity)
	End Sub
	
	Private Sub lblSelectProgramSource_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblSelectProgramSource.MouseMove
        SetButtonHilit(picProgramSource)
	End Sub
	
	Private Sub lblSelMembers_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblSelMembers.MouseMove
		
        SetButtonHilit(picSelectMembers)
		
	End Sub
	
	Private Sub lblSession_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblSession.MouseMove
		
        SetButtonHilit(picCommonControls)
		
	End Sub
	
	Private Sub lblStart_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblStart.MouseDown
		
        picStart_MouseDown(picStart, eventArgs)
		
	End Sub
	
	Private Sub lblStart_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblStart.MouseMove
		
        picStart_MouseMove(picStart, eventArgs)
		
	End Sub
	
	Private Sub lblTestingAudio_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTestingAudio.MouseMove
		
        SetButtonHilit(picAP)
		
	End Sub
	
	Private Sub lblTrue_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTrue.MouseDown
        ToggleTrueFalseButton(lblTrue)
        CheckAnswers(UCase(TRANSLATION.text(10694, "")))
    End Sub
    Private Sub lblTrue_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTrue.MouseMove

        HilitTrueFalseButton(lblTrue)

    End Sub
    Private Sub lblTrueFalse_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTrueFalse.MouseDown
        ' This selects index 0, the true/false mode, which then runs the same handler as a direct
        ' click on the option button.
        If optAnswerMode(0).Enabled Then optAnswerMode(0).Checked = True
    End Sub
    Private Sub lblTrueFalse_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTrueFalse.MouseMove
        SetButtonHilit(picQuiz)
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both for the button being cleared and for the one being set, so the
    ''' handler acts only for the newly checked one and does the work once.
    ''' </summary>
    Private Sub optAnswerMode_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAnswerMode.CheckedChanged
        ' Ignores events raised while the form is still being built, when setting Checked during
        ' initialization would otherwise load buttons and graphics too early.
        If Not Me.Created Then
            Exit Sub
        End If

        ' eventSender is typed Object, so this Checked lookup is late bound under Option Strict
        ' Off.
        If eventSender.Checked Then
            Dim Index As Short = optAnswerMode.GetIndex(eventSender)
            ' The mode is read from option 0 and not from Index: true/false when option 0 is
            ' checked, numeric answers otherwise.
            If optAnswerMode(0).Checked Then
                'TRUE/FALSE type
                m_bTrueFalseType = True

                ' True/false always loads button index 0 and reports 2 answers to the graph
                ' window.
                LoadQUIZAnswerButtons(0)
                LoadGraphics(2)
            Else
                m_bTrueFalseType = False
                ' Numeric mode takes its size from txtCount. For example, "4" loads answer buttons
                ' up to index 3 and reports 4 answers; empty or non-numeric text gives Val 0, so
                ' -1 and 0 are passed.
                LoadQUIZAnswerButtons(Val(txtCount.Text) - 1)
                LoadGraphics(Val(txtCount.Text))
            End If
            ' After either mode change the pairing labels for this session are refreshed through
            ' HidelblPair.
            HidelblPair(m_oSes.lSessionID, True)
        End If
    End Sub
    ''' <summary>
    ''' Updates only the graph window registered under this form's m_ID. If no such key exists in
    ''' UI.cGraphWindows, nothing changes.
    ''' </summary>
    Private Sub LoadGraphics(ByRef lAnswerCount As Integer)
        If KeyExistsInCollection(CStr(m_ID), UI.cGraphWindows, m_lErrCode) Then
            With UI.cGraphWindows.Item(CStr(m_ID))
                If m_bTrueFalseType Then
                    ' QUIZType follows m_bTrueFalseType, so the caller must set that flag before
                    ' calling: 0 for true/false, 1 for numbered answers.
                    .QUIZType = 0
                Else
                    .QUIZType = 1
                End If
                .AnswerCount = lAnswerCount
            End With
        End If
    End Sub
	
	Private Sub picActivity_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picActivity.MouseMove
		SetButtonHilit(picActivity)
	End Sub
	
	Private Sub picActivityDD_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picActivityDD.MouseDown
        ' The drop-down arrow picture forwards to the activity combo's MouseDown handler, so the
        ' arrow and the text box open the list the same way.
        txtActivityCombo_MouseDown(txtActivityCombo, eventArgs)
	End Sub
	
	Private Sub picActivityDD_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picActivityDD.MouseMove
		
        SetButtonHilit(picActivityDD)
		
	End Sub
	
	Private Sub picAP_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAP.MouseMove
        SetButtonHilit(picAP)
	End Sub
	
    ''' <summary>
    ''' Collect is a single press with no Tag toggle: it sets session state 4, puts the quiz cycle
    ''' into the question state and refreshes the AP buttons and pairing labels.
    ''' </summary>
    Private Sub picAPCollect_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAPCollect.MouseDown

        'turn ON audio recording and collecting
        SetSessionState(4, False, False, "", "")
        m_lCycleState = QUIZ_STATE.CYCLE_STATE_QUESTION
        UpdateAPButtons(0)
        HidelblPair(m_oSes.lSessionID, True)
    End Sub
    Private Sub picAPCollect_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAPCollect.MouseMove

        SetButtonHilit(picAPCollect)

    End Sub
    ''' <summary>
    ''' One button both starts and ends a test. A Tag of 0 takes the start path, and any other Tag
    ''' takes the end path; which path runs depends on m_oSes.ActivityType.
    ''' </summary>
    Private Sub picAPOnOff_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAPOnOff.MouseDown

        Select Case m_oSes.ActivityType
            Case 2010   'test not starting yet - going to start
                If Val(picAPOnOff.Tag) = 0 Then
                    ' Start path: the other AP buttons and the main window buttons are disabled
                    ' first, then this button is drawn in its pressed state (2).
                    DisableAPButtons(False)
                    'if it's this state, the test is starting
                    frmDigiLab.EnableMainButtons(False, False, False, False, False)
                    UpdateActivityButton(picAPOnOff, 2, False)
                    m_oSes.ActivityType = 2010
                    ' A non-zero return from smSetUAPEntryCount only shows the error window; the
                    ' rest of the start sequence still runs.
                    m_lRetVal = smSetUAPEntryCount(m_oSes.lSessionID, 8)
                    If m_lRetVal <> 0 Then
                        frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetUAPEntryCount(" & m_oSes.lSessionID & "," & 8 & ")" & ERR_CANNOT_CONTINUE, False, "")
                    End If

                    MarkSessionMembersNotPaired(m_ID, False)
                    'the AP is on - means we are collecting
                    m_oSes.ActivityState = 8

                    ' In operating mode 0 the ID-entry demo runs. bDemoStop is cleared here and
                    ' set again on the end path, and the demo shares that flag.
                    If UI.lOperMode = 0 Then
                        UI.bDemoStop = False
                        IDEnteringDemo()
                    End If
                Else
                    ' bDemoStop is set before validation, so it stays set even when a check below
                    ' fails and the handler returns early.
                    UI.bDemoStop = True    'the test is going to end
                    ' If either check fails the handler returns with ActivityState and the button
                    ' unchanged, so the teacher can press again once the problem is fixed.
                    If Not IsAllStudentsAnswered(m_oSes.lSessionID, False) Then
                        ShowNoAnswersWindow()
                        Exit Sub
                    End If
                    If IsDuplicateIDs(m_oSes.lSessionID) Then
                        ShowDuplicatesWindow()
                        Exit Sub
                    End If

                    ' End path: controls and AP buttons are restored, the main window buttons are
                    ' refreshed and ActivityState becomes 9. Only this 2010 branch adds the AP
                    ' exam postfix.
                    UpdateSessionControls()
                    UpdateAPButtons(1)
                    frmDigiLab.UpdateMainButtons()
                    m_oSes.ActivityState = 9
                    frmDigiLab.AddAPExamPostfix()
                End If

            Case 2022    'tem8
                If Val(picAPOnOff.Tag) = 0 Then
                    DisableAPButtons(False)
                    'if it's this state, the test is starting
                    frmDigiLab.EnableMainButtons(False, False, False, False, False)
                    UpdateActivityButton(picAPOnOff, 2, False)
                    m_oSes.ActivityType = 2022

                    ' TEM8 runs in sections kept in m_lTEM8Section. ID entry opens collection with
                    ' an entry count of 8, while the gender section opens it with a count of 1.
                    Select Case m_lTEM8Section
                        Case TEM8_SECTION_ENTERID
                            m_lRetVal = smSetUAPEntryCount(m_oSes.lSessionID, 8)
                            If m_lRetVal <> 0 Then
                                frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetUAPEntryCount(" & m_oSes.lSessionID & "," & 8 & ")" & ERR_CANNOT_CONTINUE, False, "")
                            End If

                            'the AP is on - means we are collecting
                            m_oSes.ActivityState = 8
                            MarkSessionMembersNotPaired(m_ID, False)

                        Case TEM8_SECTION_ENTERGENDERID    'sample the gender
                            m_oSes.ActivityState = 9

                            'in this state, one student can click to sample the gender
                            m_lRetVal = smSetUAPEntryCount(m_oSes.lSessionID, 1)
                            If m_lRetVal <> 0 Then
                                frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetUAPEntryCount(" & m_oSes.lSessionID & "," & 1 & ")" & ERR_CANNOT_CONTINUE, False, "")
                            End If

                            'the AP is on - means we are collecting
                            m_oSes.ActivityState = 8

                    End Select

                    If UI.lOperMode = 0 Then
                        UI.bDemoStop = False
                        IDEnteringDemo()
                    End If
                Else
                    ' On the end path the current section is validated and then m_lTEM8Section is
                    ' advanced by one. The check below then decides whether the school-data step
                    ' follows.
                    Select Case m_lTEM8Section
                        Case TEM8_SECTION_ENTERID
                            UI.bDemoStop = True    'the test is going to end
                            If Not IsAllStudentsAnswered(m_oSes.lSessionID, False) Then
                                ShowNoAnswersWindow()
                                Exit Sub
                            End If
                            If IsDuplicateIDs(m_oSes.lSessionID) Then
                                ShowDuplicatesWindow()
                                Exit Sub
                            End If

                            ' Once ID entry ends, the section moves to gender input, the caption
                            ' is changed and the gender sample button is enabled in state 3.
                            UpdateSessionControls()
                            UpdateAPButtons(1)
                            m_lTEM8Section = m_lTEM8Section + 1
                            lblIDEnter.Text = "Input gender"

                            'activate the gender sample button
                            UpdateActivityButton(picAPSample, 3, False)

                        Case TEM8_SECTION_ENTERGENDERID    'sample gender
                            ' If a gender is missing, the on/off button is drawn back in state 0
                            ' and the section is not advanced, so gender collection can be run
                            ' again.
                            If Not IsAllStudentsAnsweredGender(m_oSes.lSessionID, False) Then
                                UpdateActivityButton(picAPOnOff, 0, False)
                                ShowNoGendersWindow()
                                Exit Sub
                            End If

                            UpdateSessionControls()
                            UpdateAPButtons(1)
                            m_lTEM8Section = m_lTEM8Section + 1
                            UpdateActivityButton(picAPSample, 0, False)

                    End Select

                    ' The school-data dialog runs only when the increment above lands on
                    ' TEM8_SECTION_ENTERSCHOOLDATA. After it closes, the section is advanced once
                    ' more, past that step.
                    If m_lTEM8Section = TEM8_SECTION_ENTERSCHOOLDATA Then
                        frmDigiLab.UpdateMainButtons()
                        m_oSes.ActivityState = 9

                        'display input window for school info
                        fInputBoxSchoolData = New frmInputBox
                        ' The input box is configured with two input lines and translated message,
                        ' title and button texts, and is placed with the location computed by
                        ' frmDigiLab.
                        With fInputBoxSchoolData
                            .lNumberOfInputLines = 2
                            .bGEPTInput = False

                            .SetMessage(TRANSLATION.text(11301, ""), TRANSLATION.text(11303, ""), "")

                            .SetTitleCaption(TRANSLATION.text(11302, ""))

                            .SetButtonCaption(TRANSLATION.text(10621, ""), CStr(99))

                            .StartPosition = System.Windows.Forms.FormStartPosition.Manual
                            .Location = frmDigiLab.GetClassroomCenterLocationToForm(fInputBoxSchoolData)

                            ' ShowDialog is modal and blocks this handler until the dialog closes.
                            ' Only then is the form disposed and the field cleared.
                            .ShowDialog(Me)
                        End With

                        fInputBoxSchoolData.Dispose()
                        fInputBoxSchoolData = Nothing

                        m_lTEM8Section = m_lTEM8Section + 1
                    End If
                End If

            Case 2021    'tem4
                If Val(picAPOnOff.Tag) = 0 Then
                    ' Every TEM4 start resets the section to 1 and the played count to 0, so a
                    ' restarted test begins from its first section.
                    m_lTEM4Section = 1
                    m_lTEM4PlayedNum = 0

                    DisableAPButtons(False)
                    'if it's this state, the test is starting
                    frmDigiLab.EnableMainButtons(False, False, False, False, False)
                    UpdateActivityButton(picAPOnOff, 2, False)
                    m_oSes.ActivityType = 2021
                    m_lRetVal = smSetUAPEntryCount(m_oSes.lSessionID, 8)
                    If m_lRetVal <> 0 Then
                        frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetUAPEntryCount(" & m_oSes.lSessionID & "," & 8 & ")" & ERR_CANNOT_CONTINUE, False, "")
                    End If

                    'the AP is on - means we are collecting
                    MarkSessionMembersNotPaired(m_ID, False)
                    m_oSes.ActivityState = 8

                    If UI.lOperMode = 0 Then
                        UI.bDemoStop = False
                        IDEnteringDemo()
                    End If
                Else
                    ' The TEM4 end path runs the same answer and duplicate-ID checks as 2010 but
                    ' does not add the exam postfix.
                    UI.bDemoStop = True    'the test is going to end
                    If Not IsAllStudentsAnswered(m_oSes.lSessionID, False) Then
                        ShowNoAnswersWindow()
                        Exit Sub
                    End If
                    If IsDuplicateIDs(m_oSes.lSessionID) Then
                        ShowDuplicatesWindow()
                        Exit Sub
                    End If

                    UpdateSessionControls()
                    UpdateAPButtons(1)
                    frmDigiLab.UpdateMainButtons()
                    m_oSes.ActivityState = 9
                End If

            ' ActivityType 2020 has no on/off behaviour here; its AP work happens through the
            ' record and replay buttons.
            Case 2020
        End Select
    End Sub
	
	Private Sub picAPOnOff_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAPOnOff.MouseMove
		
        SetButtonHilit(picAPOnOff)
		
	End Sub
	
	Private Sub picAPRecord_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAPRecord.MouseDown
		'record and replay do the same thing
        'recording just sets the state, the master slave door, to ready for the slave to record the short audio
		
		If Val(picAPRecord.Tag) = 0 Then
			DisableAPButtons(False)
			
			UpdateActivityButton(picAPRecord, 2, False)
			m_oSes.ActivityState = 1
			If m_oSes.ActivityType = 2020 Then
                txtSourceCombo.Text = Space(2) & UI.cProgramSources.Item("ProgramSource_TEACHER").sName
            End If
		Else
			' The release path restores the session controls before redrawing the AP buttons with
			' mode 3.
			UpdateSessionControls()
			UpdateAPButtons(3)
			m_oSes.ActivityState = 2
        End If
	End Sub
	
	Private Sub picAPRecord_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAPRecord.MouseMove
		
        SetButtonHilit(picAPRecord)
        
	End Sub
	
	Private Sub picAPReplay_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAPReplay.MouseDown
        'record and replay do the same thing
        'recording just sets the state, the master slave door, to ready for the slave to record the short audio

        If Val(picAPReplay.Tag) = 0 Then
            DisableAPButtons(False)
            UpdateActivityButton(picAPReplay, 2, False)
            'set the state to wait for the return from master
            m_oSes.ActivityState = 10
            If m_oSes.ActivityType = 2020 Then
                txtSourceCombo.Text = Space(2) & UI.cProgramSources.Item("ProgramSource_TEACHER").sName
            End If
        Else
            PopUpAPReplayButton()
            m_oSes.ActivityState = 11
        End If
        
	End Sub

    ''' <summary>
    ''' Restores the UI after a replay ends. For TEM4 in section 1 it calls
    ''' showTEM4SectionName(False), and for ActivityType 2020 it re-enables the source combo.
    ''' </summary>
    Private Sub PopUpAPReplayButton()
        'in AP dictation, we are not supposed to set the state and go
        'but the section name is set in the state

        'reset the section name
        If m_oSes.ActivityType = 2021 Then
            If m_lTEM4Section = 1 Then
                showTEM4SectionName(False)
            End If
        End If
        If m_oSes.ActivityType = 2020 Then
            EnableComboControls(txtSourceCombo, True)
        End If


        ' Session controls are restored first and the AP buttons are then redrawn with mode 4.
        UpdateSessionControls()
        UpdateAPButtons(4)
        ' For ActivityType 2020 the source text is written after the controls are restored, so the
        ' teacher program source name, prefixed with two spaces, is what the box finally shows.
        If m_oSes.ActivityType = 2020 Then
            txtSourceCombo.Text = Space(2) & UI.cProgramSources.Item("ProgramSource_TEACHER").sName
        End If
    End Sub
	Private Sub picAPReplay_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAPReplay.MouseMove
		
        SetButtonHilit(picAPReplay)
		
	End Sub
End Class
