' Drives the quiz activity in a session form. CreateQuizMembers and AddRightAnswer keep a
' per-student answer record in m_cQuizMembers and a numbered list of correct answers in
' m_cRightAnswers. SetQUIZState moves the quiz through its cycle (loaded, question, answering
' started, answering stopped) by redrawing the four quiz buttons and enabling or disabling the
' answer-type, correct-answer and source controls. In the answering-started state it reports the
' entry type to the session layer through smSetQUIZEntryType. The other methods enable, disable or
' show the common session controls and push audio-source and track settings into the shared
' session object m_oSes and the status bar.
Option Strict Off
Option Explicit On

Imports System.Resources

Partial Friend Class frmTMethod
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds or refreshes m_cQuizMembers from the group members whose lSessionID equals m_ID. Each
    ''' entry is keyed by the student ID as a string, so calling this again never adds the same
    ''' student twice.
    ''' </summary>
    Private Sub CreateQuizMembers()
        Dim lCount As Integer

        Dim oMember As New clsStudent
        Dim oQuizMember As clsQuizMember
        ' Students of other sessions are skipped. A student already in the collection is only
        ' fetched again, not recreated.
        For Each oMember In GROUP.cGroupMembers
            If oMember.lSessionID = m_ID Then
                If Not KeyExistsInCollection(CStr(oMember.lStudentID), m_cQuizMembers, m_lErrCode) Then
                    oQuizMember = New clsQuizMember
                    With oQuizMember
                        .lStudentID = oMember.lStudentID
                    End With
                    m_cQuizMembers.Add(oQuizMember, CStr(oMember.lStudentID))
                    ' The active tab's graph window gets the new member count only while at least
                    ' one right answer exists and the tab key is found in UI.cGraphWindows.
                    If m_cRightAnswers.Count > 0 Then
                        'Set the current answer according to the latest answer in the list.
                        With m_cRightAnswers
                            For lCount = 1 To .Count
                                oQuizMember.LastAnswer = 99
                            Next
                        End With
                        If KeyExistsInCollection(UI.sActiveTab, UI.cGraphWindows, m_lErrCode) Then
                            UI.cGraphWindows.Item(UI.sActiveTab).MemberCount = m_cQuizMembers.Count
                        End If
                    End If
                Else
                    oQuizMember = m_cQuizMembers.Item(CStr(oMember.lStudentID))
                End If

                ' Every matching member, new or existing, ends with LastAnswer set to 99, the same
                ' value AddRightAnswer uses to open a new answer slot.
                With oQuizMember
                    .LastAnswer = 99
                End With
            End If
        Next

        oMember = Nothing
        oQuizMember = Nothing
    End Sub

    ''' <summary>
    ''' A value of 99 appends a new answer slot. Any other value records the correct answer for the
    ''' latest slot and copies it to every quiz member's RightAnswer.
    ''' </summary>
    Private Sub AddRightAnswer(ByVal lRightAnswer As Integer)
        Dim oAnswer As clsAnswer
        Dim oQuizMember As clsQuizMember

        ' New slots get ID and key equal to Count + 1. With two slots stored, the new one gets ID
        ' 3 and key "3", so keys stay a gapless run starting at "1".
        If lRightAnswer = 99 Then
            oAnswer = New clsAnswer
            With oAnswer
                .ID = m_cRightAnswers.Count + 1
            End With
            m_cRightAnswers.Add(oAnswer, CStr(m_cRightAnswers.Count + 1))
        Else
            ' The latest slot is the one keyed by the current Count. This branch needs at least
            ' one slot, so a 99 call must come before the first real answer.
            oAnswer = m_cRightAnswers.Item(CStr(m_cRightAnswers.Count))
            For Each oQuizMember In m_cQuizMembers
                oQuizMember.RightAnswer = lRightAnswer
            Next
        End If

        ' In both branches the slot's Answer ends up equal to the argument, so a freshly appended
        ' slot holds 99 until a later call overwrites it.
        With oAnswer
            .Answer = lRightAnswer
        End With
        oAnswer = Nothing
        oQuizMember = Nothing
    End Sub
    ''' <summary>
    ''' lNewState picks the quiz cycle step: 3 loaded, 0 question, 1 answering started, 2 answering
    ''' stopped. Value 4 stores no new state; it redraws the controls for the state already held in
    ''' m_lCycleState. Any other value does nothing.
    ''' </summary>
    Private Sub SetQUIZState(ByRef lNewState As Integer)
        Dim lCount As Integer
        Dim bSet As Boolean
        Dim oControl As Control

        Select Case lNewState
            Case 3  'CYCLE_STATE_LOADED
                m_lCycleState = QUIZ_STATE.CYCLE_STATE_LOADED

                UpdateActivityButton(picQUIZQuestion, BUTTON_STATE_ENABLED, False)
                UpdateActivityButton(picQUIZStart, BUTTON_STATE_DISABLED, False)
                UpdateActivityButton(picQUIZStop, BUTTON_STATE_DISABLED, False)
                UpdateActivityButton(picQUIZEnd, BUTTON_STATE_DISABLED, False)
                ' Loaded state resets the quiz: only the Question button is usable, correct-answer
                ' buttons are off, and the question counter and elapsed time go back to zero.
                HidelblPair(m_oSes.lSessionID, True)
                EnableCorrectAnswerButtons(False)
                EnableComboControls(txtSourceCombo, True)
                ' The file options button is enabled only when IsFileControlsPossible allows it.
                ' Its Tag records the same state so that case 4 can restore it.
                If IsFileControlsPossible() Then
                    ucBtnFileOptions.Tag = FILE_CONTROL_BUTTON_STATE_ENABLED
                    ucBtnFileOptions.Enabled = True
                Else
                    ucBtnFileOptions.Tag = FILE_CONTROL_BUTTON_STATE_DISABLED
                    ucBtnFileOptions.Enabled = False
                End If
                EnableAnswerTypeControls(True)
                ' An active session call is ended by running its click handler. The button state
                ' is then cleared so the button no longer shows as pressed.
                If m_bSessionCallConnected Then
                    ucBtnSessionCall_Click(ucBtnSessionCall, Nothing)
                    ucBtnSessionCall.ButtonState = False
                End If
                m_lAQQuestionNumber = 0
                m_sElapsedTime = 0
            ' Each entry into the question state raises m_lAQQuestionNumber by one, so the first
            ' question after loading is number 1.
            Case 0  'CYCLE_STATE_QUESTION
                m_lCycleState = QUIZ_STATE.CYCLE_STATE_QUESTION

                UpdateActivityButton(picQUIZQuestion, BUTTON_STATE_PRESSED, False)
                UpdateActivityButton(picQUIZStart, BUTTON_STATE_ENABLED, False)
                UpdateActivityButton(picQUIZStop, BUTTON_STATE_DISABLED, False)
                UpdateActivityButton(picQUIZEnd, BUTTON_STATE_ENABLED, False)
                HidelblPair(m_oSes.lSessionID, True)
                EnableCorrectAnswerButtons(False)
                EnableComboControls(txtSourceCombo, True)

                EnableAnswerTypeControls(True)
                ucBtnFileOptions.Tag = FILE_CONTROL_BUTTON_STATE_ENABLED
                ucBtnFileOptions.Enabled = True
                ' File options are forced on here without checking IsFileControlsPossible, unlike
                ' the other states.
                SetSessionState(1, True, False, "", "")
                m_oSes.ActivityState = 5

                m_lAQQuestionNumber = m_lAQQuestionNumber + 1
                setAQQuizType()
                setAQTimerQuestion()
            ' Answering start locks the answer-type controls, so the entry type cannot change
            ' while students answer.
            Case 1  'CYCLE_STATE_START_ANSWER
                m_lCycleState = QUIZ_STATE.CYCLE_STATE_START_ANSWER

                UpdateActivityButton(picQUIZQuestion, BUTTON_STATE_DISABLED, False)
                UpdateActivityButton(picQUIZStart, BUTTON_STATE_PRESSED, False)
                UpdateActivityButton(picQUIZStop, BUTTON_STATE_ENABLED, False)
                UpdateActivityButton(picQUIZEnd, BUTTON_STATE_ENABLED, False)
                EnableComboControls(txtSourceCombo, True)

                EnableAnswerTypeControls(False)
                m_oSes.ActivityState = 2
                m_oSes.MasterRecState = 32
                If IsFileControlsPossible() Then
                    ucBtnFileOptions.Tag = FILE_CONTROL_BUTTON_STATE_ENABLED
                    ucBtnFileOptions.Enabled = True
                Else
                    ucBtnFileOptions.Tag = FILE_CONTROL_BUTTON_STATE_DISABLED
                    ucBtnFileOptions.Enabled = False
                End If
                m_oSes.ActivityState = 6
                ' The entry type sent to the session layer is 0 for true/false quizzes, otherwise
                ' the number in txtCount. Val reads leading digits, so "4" gives 4, "3x" gives 3
                ' and non-numeric text gives 0.
                Dim lEntryType As Integer
                If m_bTrueFalseType Then
                    lEntryType = 0
                Else
                    lEntryType = CInt(Val(txtCount.Text))
                End If
                m_lRetVal = smSetQUIZEntryType(m_oSes.lSessionID, lEntryType)
                ' A nonzero return only opens the error window; the state change still goes on.
                If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetQUIZEntryType(" & CStr(m_oSes.lSessionID) & "," & CStr(lEntryType) & ")" & ERR_CANNOT_CONTINUE, False, "")
                ' When UI.lOperMode is 0, AnsweringDemo runs with the same answer type and count.
                If UI.lOperMode = 0 Then AnsweringDemo(m_bTrueFalseType, CInt(Val(txtCount.Text)), m_ID)
                setAQTimer()
            ' Stopping answers enables the correct-answer buttons so the right answer can be
            ' chosen, and resets the Start label text.
            Case 2  'CYCLE_STATE_STOP_ANSWER
                m_lCycleState = QUIZ_STATE.CYCLE_STATE_STOP_ANSWER

                UpdateActivityButton(picQUIZQuestion, BUTTON_STATE_ENABLED, False)
                UpdateActivityButton(picQUIZStart, BUTTON_STATE_DISABLED, False)
                UpdateActivityButton(picQUIZStop, BUTTON_STATE_PRESSED, False)
                UpdateActivityButton(picQUIZEnd, BUTTON_STATE_ENABLED, False)
                EnableComboControls(txtSourceCombo, True)
                EnableCorrectAnswerButtons(True)
                lblQUIZStart.Text = TRANSLATION.text(10674, "") '"Start"
                If IsFileControlsPossible() Then
                    ucBtnFileOptions.Tag = FILE_CONTROL_BUTTON_STATE_ENABLED
                    ucBtnFileOptions.Enabled = True
                Else
                    ucBtnFileOptions.Tag = FILE_CONTROL_BUTTON_STATE_DISABLED
                    ucBtnFileOptions.Enabled = False
                End If
                m_oSes.ActivityState = 7
                setAQAnswer()
                setAQTimerCorrect()
            ' Each quiz button is redrawn from the state number held in its Tag, so this step
            ' relies on the Tag values the earlier states left behind.
            Case 4
                UpdateActivityButton(picQUIZQuestion, CInt(picQUIZQuestion.Tag), False)
                UpdateActivityButton(picQUIZStart, CInt(picQUIZStart.Tag), False)
                UpdateActivityButton(picQUIZStop, CInt(picQUIZStop.Tag), False)
                UpdateActivityButton(picQUIZEnd, CInt(picQUIZEnd.Tag), False)
                EnableComboControls(txtSourceCombo, True)
                Select Case m_lCycleState
                    Case QUIZ_STATE.CYCLE_STATE_LOADED
                        EnableAnswerTypeControls(True)
                        EnableCorrectAnswerButtons(False)
                        EnableComboControls(txtSourceCombo, True)
                    Case QUIZ_STATE.CYCLE_STATE_QUESTION
                        EnableAnswerTypeControls(True)
                        EnableCorrectAnswerButtons(False)
                    Case QUIZ_STATE.CYCLE_STATE_START_ANSWER
                        EnableAnswerTypeControls(False)
                        EnableCorrectAnswerButtons(False)
                        EnableComboControls(txtSourceCombo, True)
                    Case QUIZ_STATE.CYCLE_STATE_STOP_ANSWER
                        EnableAnswerTypeControls(False)
                        EnableCorrectAnswerButtons(True)
                        EnableComboControls(txtSourceCombo, True)
                End Select
                ' File options are re-enabled only when the stored Tag reads as 0. A non-numeric
                ' Tag also gives 0 through Val.
                If Val(ucBtnFileOptions.Tag) = 0 Then ucBtnFileOptions.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Chooses the combo by the control's Name. Only the activity and source combos are handled;
    ''' any other control is ignored.
    ''' </summary>
    Private Sub EnableComboControls(ByRef oControl As Control, ByRef bEnable As Boolean)
        Select Case oControl.Name
            Case "txtActivityCombo"
                txtActivityCombo.Enabled = bEnable
                picActivityDD.Enabled = bEnable
                If bEnable Then
                    ' The drop-down picture comes from frmDigiLab.imgDD, indexed by the enabled or
                    ' disabled button state.
                    picActivityDD.Image = frmDigiLab.imgDD.Item(BUTTON_STATE_ENABLED).Image
                Else
                    picActivityDD.Image = frmDigiLab.imgDD.Item(BUTTON_STATE_DISABLED).Image
                End If
            Case "txtSourceCombo"
                txtSourceCombo.Enabled = bEnable
                picSourceDD.Enabled = bEnable
                ' The source combo also carries the select-source-student button, so that button
                ' follows the combo's enabled state.
                ucBtnSelectSourceStudent.Enabled = bEnable
                If bEnable Then
                    picSourceDD.Image = frmDigiLab.imgDD.Item(BUTTON_STATE_ENABLED).Image
                Else
                    picSourceDD.Image = frmDigiLab.imgDD.Item(BUTTON_STATE_DISABLED).Image
                End If
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Both answer-mode options, the count box and its scroll images always follow bEnable.
    ''' </summary>
    Private Sub EnableAnswerTypeControls(ByRef bEnable As Boolean)
        optAnswerMode.Item(0).Enabled = bEnable
        optAnswerMode.Item(1).Enabled = bEnable
        txtCount.Enabled = bEnable
        imgQuizScrollDown.Enabled = bEnable
        imgQuizScrollUp.Enabled = bEnable
        chbAnsweringTime.Enabled = bEnable
        ' The answering-time box and its scroll images follow bEnable only while the time checkbox
        ' is checked. When it is unchecked they stay disabled even if bEnable is True.
        If chbAnsweringTime.CheckState = System.Windows.Forms.CheckState.Checked Then
            txtAnsweringTime.Enabled = bEnable
            imgAQScrollDown.Enabled = bEnable
            imgAQScrollUp.Enabled = bEnable
        Else
            txtAnsweringTime.Enabled = False
            imgAQScrollDown.Enabled = False
            imgAQScrollUp.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Works on lblTrue and lblFalse for true/false quizzes, and otherwise on every element of the
    ''' lblAnswer array from index 0 to its upper bound.
    ''' </summary>
    Private Sub EnableCorrectAnswerButtons(ByRef bEnable As Boolean)
        Dim lANCount As Integer
        If m_bTrueFalseType Then
            With lblTrue
                .Enabled = bEnable
                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
                .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                ' The background colour is the same in both branches. Only the text colour marks
                ' the state: light when enabled, grey (133,133,133) when disabled.
                If bEnable Then
                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                Else
                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
                    ' Disabling also sets the Tag back to the enabled button state, so any earlier
                    ' Tag value is dropped.
                    .Tag = BUTTON_STATE_ENABLED
                End If
            End With
            With lblFalse
                .Enabled = bEnable
                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
                .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                If bEnable Then
                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                Else
                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
                    .Tag = BUTTON_STATE_ENABLED
                End If
            End With
        Else
            For lANCount = 0 To lblAnswer.UBound
                With lblAnswer.Item(CShort(lANCount))
                    .Enabled = bEnable
                    If bEnable Then
                        .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
                        .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                    Else
                        .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
                        .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
                        .Tag = BUTTON_STATE_ENABLED
                    End If
                End With
            Next lANCount
        End If
    End Sub
    ''' <summary>
    ''' Sets the Start and Pause label texts from translation entries: one pair for activity type
    ''' 2018, another pair for all other types. Then either prepares and shows the common control
    ''' panel or hides it.
    ''' </summary>
    Private Sub ShowCommonControls(ByRef bSet As Boolean)
        If m_oSes.ActivityType = 2018 Then
            lblStart.Text = TRANSLATION.text(10634, "") '"Start"
            lblPause.Text = TRANSLATION.text(11142, "") '"Pause"
        Else
            lblStart.Text = TRANSLATION.text(10674, "") '"Start"
            lblPause.Text = TRANSLATION.text(10631, "") '"Pause"
        End If

        ' All six buttons get a hand cursor and an enabled Tag. Only Start is drawn enabled; End,
        ' Pause and Replay are drawn disabled, and Free and Lock are not redrawn here.
        If bSet Then
            With picStart
                .Cursor = System.Windows.Forms.Cursors.Hand
                .Tag = BUTTON_STATE_ENABLED
            End With
            UpdateActivityButton(picStart, BUTTON_STATE_ENABLED, False)
            With picEnd
                .Cursor = System.Windows.Forms.Cursors.Hand
                .Tag = BUTTON_STATE_ENABLED
            End With
            UpdateActivityButton(picEnd, BUTTON_STATE_DISABLED, False)
            With picPause
                .Cursor = System.Windows.Forms.Cursors.Hand
                .Tag = BUTTON_STATE_ENABLED
            End With
            UpdateActivityButton(picPause, BUTTON_STATE_DISABLED, False)
            With picFree
                .Cursor = System.Windows.Forms.Cursors.Hand
                .Tag = BUTTON_STATE_ENABLED
            End With
            With picLock
                .Cursor = System.Windows.Forms.Cursors.Hand
                .Tag = BUTTON_STATE_ENABLED
            End With
            With picReplay
                .Cursor = System.Windows.Forms.Cursors.Hand
                .Tag = BUTTON_STATE_ENABLED
            End With
            UpdateActivityButton(picReplay, BUTTON_STATE_DISABLED, False)
            ' With UI.Lab90 set, the session label and the Free, Lock and Replay buttons are
            ' hidden while the rest of the panel stays visible.
            If UI.Lab90 Then
                lblSession.Visible = False
                picFree.Visible = False
                picLock.Visible = False
                picReplay.Visible = False
            End If
            With picCommonControls
                .BackColor = System.Drawing.Color.Transparent
                .Visible = True
            End With
        Else
            With picCommonControls
                .Visible = False
            End With
        End If
    End Sub

    ''' <summary>
    ''' Maps each of the session's three recording and feedback flags to a status bar picture index:
    ''' 1 when the flag is set, 0 when it is not.
    ''' </summary>
    Private Sub UpdateTrackOptions()
        'Update buttons.
        UI.ActiveStatusbar.MasterTrackPicture = CInt(IIf(m_oSes.bRecordMasterTrack, 1, 0))
        UI.ActiveStatusbar.StudTrackPicture = CInt(IIf(m_oSes.bRecordStudentTrack, 1, 0))
        UI.ActiveStatusbar.SideTonePicture = CInt(IIf(m_oSes.bFeedbackSound, 1, 0))
    End Sub

    ''' <summary>
    ''' Disables the common and activity-specific controls, including the AP controls for types 2010
    ''' and 2020. It then turns off the grouping buttons whatever the activity type.
    ''' </summary>
    Public Sub DisableAllMethodControls()

        DisableMethodControls(True)

        'Method specific controls.

        ucBtnFixed.Enabled = False
        ucBtnRandom.Enabled = False
        ucBtnManual.Enabled = False
        ucBtnLoad.Enabled = False
        ucBtnSave.Enabled = False

    End Sub

    ''' <summary>
    ''' Turns off the controls shared by all activities, then those of the current activity type.
    ''' bDisableAP covers the AP controls of types 2010 and 2020. A True bQUIZ leaves the quiz
    ''' buttons and answer controls of type 2013 untouched.
    ''' </summary>
    Private Sub DisableMethodControls(ByRef bDisableAP As Boolean, Optional ByRef bQUIZ As Boolean = False)
        'Common controls.

        ucBtnAdvanced.Enabled = False
        ucBtnPCControl.Enabled = False
        ucBtnAllStudents.Enabled = False
        ucBtnSelectStudents.Enabled = False
        ucBtnSessionCall.Enabled = False

        ucBtnSelectSourceStudent.Enabled = False
        ucBtnEdit.Enabled = False
        ucBtnMix.Enabled = False
        EnableComboControls(txtActivityCombo, False)
        EnableComboControls(txtSourceCombo, False)
        UpdateActivityButton(picStart, BUTTON_STATE_DISABLED, False)
        UpdateActivityButton(picEnd, BUTTON_STATE_DISABLED, False)
        UpdateActivityButton(picPause, BUTTON_STATE_DISABLED, False)
        ' Replay is the only common button redrawn with True as the last argument, which the quiz
        ' and AP buttons below also use.
        UpdateActivityButton(picReplay, BUTTON_STATE_DISABLED, True)
        UpdateFreeLockButtons(False)
        Select Case m_oSes.ActivityType

            ' Types 2004 and 2009 also lock the grouping buttons and the group size box with its
            ' scroll images.
            Case 2004, 2009
                ucBtnFixed.Enabled = False
                ucBtnRandom.Enabled = False
                ucBtnManual.Enabled = False
                ucBtnSave.Enabled = False
                ucBtnLoad.Enabled = False

                txtGroupSize.Enabled = False
                imgGroupScrollDown.Enabled = False
                imgGroupScrollUp.Enabled = False

            Case 2013
                If Not bQUIZ Then
                    UpdateActivityButton(picQUIZQuestion, BUTTON_STATE_DISABLED, True)
                    UpdateActivityButton(picQUIZStart, BUTTON_STATE_DISABLED, True)
                    UpdateActivityButton(picQUIZStop, BUTTON_STATE_DISABLED, True)
                    UpdateActivityButton(picQUIZEnd, BUTTON_STATE_DISABLED, True)
                    EnableAnswerTypeControls(False)
                    EnableCorrectAnswerButtons(False)
                End If

            Case 2010, 2020
                If bDisableAP Then
                    UpdateActivityButton(picAPOnOff, BUTTON_STATE_DISABLED, True)
                    UpdateActivityButton(picAPSample, BUTTON_STATE_DISABLED, True)
                    UpdateActivityButton(picAPRecord, BUTTON_STATE_DISABLED, True)
                    UpdateActivityButton(picAPReplay, BUTTON_STATE_DISABLED, True)
                    UpdateActivityButton(picAPStart, BUTTON_STATE_DISABLED, True)
                    UpdateActivityButton(picAPStop, BUTTON_STATE_DISABLED, True)
                    ucBtnSuspend.Enabled = False
                    UpdateActivityButton(picAPCollect, BUTTON_STATE_DISABLED, True)
                End If
            ' Types 2011 and 2012, like any type not listed, get only the common disabling above.
            Case 2011
            Case 2012
        End Select
    End Sub

    ''' <summary>
    ''' Stores the chosen audio source in m_oSes: alias from sAudioType, name from the list index as
    ''' text. It clears the file name, then refreshes the status texts, the source-student button,
    ''' the student icons and the audio source itself.
    ''' </summary>
    Public Sub SetAudioType(ByRef lListIndex As Integer, ByRef sAudioType As String, Optional ByRef FileName As String = "")
        With m_oSes
            .ProgSourceAliasName = sAudioType
            .ProgSourceName = CStr(lListIndex)
            .ProgSourceFileName = vbNullString
        End With

        SetStatusTexts()

        ' The select-source-student button is shown only when the source name equals
        ' "ProgramSource_STUDENT". It then takes the file options button's vertical position and
        ' is brought in front of it.
        If m_oSes.ProgSourceName = "ProgramSource_STUDENT" Then
            With ucBtnSelectSourceStudent
                .Visible = True
                .Top = ucBtnFileOptions.Top
                .BringToFront()
            End With
        Else
            ucBtnSelectSourceStudent.Visible = False
        End If

        ' The stored source student ID is applied again so the icons redrawn next reflect it.
        ' RefreshStudentIcons receives -1.
        SetSourceStudentID(False, m_oSes.lSourceStudentID)
        RefreshStudentIcons(-1)

        SetAudioSource(lListIndex, FileName)
        ' Session controls are refreshed only when the source name is not "ProgramSource_STUDENT",
        ' after the audio source has been set.
        If m_oSes.ProgSourceName <> "ProgramSource_STUDENT" Then
            UpdateSessionControls()
        End If

    End Sub

End Class
