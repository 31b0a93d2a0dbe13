' Sets up the per-mode panels of this form (TEM4, GEPT, AP and QUIZ), asks for GEPT and AP exam
' codes in a modal input box, manages the quiz answer buttons and grades the students' answers.
' Each Show…Controls method first hides or disables the controls that other modes share, then
' either prepares its own panel or frees its buttons and hides it. The methods share m_lCycleState
' and m_bTrueFalseType, and they keep button state in each control's Tag. The activity buttons
' hold 0 or 3, and the answer labels hold AN_CLICKED or AN_NOTCLICKED. The highlight routines read
' those Tags back, so the Tag must be set before a button is drawn or re-highlighted.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmTMethod
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches the TEM4 panel (picAP) on or off. The code before the If runs on both paths, so the
    ''' grouping and AP pairing controls end up disabled either way. bShow is only read, even though
    ''' it is passed ByRef.
    ''' </summary>
    Private Sub ShowTEM4Controls(ByRef bShow As Boolean)

        ucBtnAdvanced.Enabled = False

        ucBtnPCControl.Enabled = False

        ucBtnPCControl.Enabled = False

        lblGEPTBatchCode.Visible = False

        lblGroupSizeAP.Visible = True

        ucBtnFixedAP.Visible = True

        ucBtnOpenSeatingPlan.Visible = False

        ucBtnManualAP.Visible = True

        txtGroupSizeAP.Visible = True

        picGroupScrollAP.Visible = True

        ' Grouping controls are forced off here, and pairing controls just below, before the
        ' show/hide decision. A hide call therefore leaves them off as well.
        Call ShowTEM4GroupingControls(False)

        SetButtonProperties(ucBtnFixedAP, 1000)

        SetButtonProperties(ucBtnManualAP, 1000)

        SetButtonProperties(ucBtnOpenSeatingPlan, 2000)

        ucBtnManualAP.ToggleButton = True

        Call EnableAPPairingControls(False)

        If bShow Then

            ' Showing the panel resets the cycle to the question state. ShowQUIZControls starts at
            ' CYCLE_STATE_LOADED instead.
            m_lCycleState = QUIZ_STATE.CYCLE_STATE_QUESTION

            lblIDEnter.Visible = True

            ' The on/off button starts with Tag 0 and every other activity button with Tag 3. Each
            ' UpdateActivityButton call gets the same number as the Tag it follows, so the drawn
            ' state matches what later clicks read from the Tag.
            With picAPOnOff

                .Visible = True

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(0)

            End With

            UpdateActivityButton(picAPOnOff, 0, False)

            With picAPSample

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPSample, 3, False)

            With picAPRecord

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPRecord, 3, False)

            With picAPReplay

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPReplay, 3, False)


            With picAPStart

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPStart, 3, False)

            With picAPStop

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPStop, 3, False)

            With picAPCollect

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPCollect, 3, False)

            ' Docks the panel just above ucBtnExitSession and left-aligns it with
            ' picProgramSource. The result depends on both controls already being laid out.
            With picAP

                .Top = ucBtnExitSession.Top - .Height - 6.666666666666667

                .Left = picProgramSource.Left

                .Visible = True

            End With

        Else

            ' The hide path releases the three picture buttons configured above. Showing the panel
            ' again runs SetButtonProperties before any of them is used.
            ucBtnFixedAP.FreeMemory()

            ucBtnManualAP.FreeMemory()

            ucBtnOpenSeatingPlan.FreeMemory()

            picAP.Visible = False

        End If

    End Sub


    ''' <summary>
    ''' GEPT variant of the panel setup. It shows the batch-code label instead of the grouping
    ''' controls, hides the on/off activity button and locks out grading while the panel is shown.
    ''' </summary>
    Private Sub ShowGEPTControls(ByRef bShow As Boolean)


        ucBtnAdvanced.Enabled = False

        ucBtnPCControl.Enabled = False

        lblGEPTBatchCode.Visible = True

        lblGroupSizeAP.Visible = False

        ' The label joins code and session number with a dash. For example, code "ABC" and session
        ' 2 display as "ABC-2".
        lblGEPTBatchCode.Text = m_sGEPTCode & "-" & m_lGEPTSessionNum ' gets the GEPT test code

        ucBtnFixedAP.Visible = False

        ucBtnOpenSeatingPlan.Visible = False

        ucBtnManualAP.Visible = False

        txtGroupSizeAP.Visible = False

        picGroupScrollAP.Visible = False

        SetButtonProperties(ucBtnOpenSeatingPlan, 2000)

        If bShow Then

            m_lCycleState = QUIZ_STATE.CYCLE_STATE_QUESTION

            ucBtnGrade.Enabled = False

            lblIDEnter.Visible = False

            ' Stacks the controls upward. The batch label sits at the far left just above
            ' lblTestingAudio, and the seating-plan button sits above the label. The order matters
            ' because each Top is computed from the control below it.
            With lblGEPTBatchCode

                .Left = 0

                .Top = lblTestingAudio.Top - lblGEPTBatchCode.Height - 6.666666666666667

            End With

            With ucBtnOpenSeatingPlan

                .Top = lblGEPTBatchCode.Top - ucBtnOpenSeatingPlan.Height - 6.666666666666667

            End With

            ' Unlike the TEM4 and AP panels, the on/off button stays hidden here. It still gets
            ' Tag 0 and is redrawn so its state is consistent if another mode shows it.
            With picAPOnOff

                .Visible = False

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(0)

            End With

            UpdateActivityButton(picAPOnOff, 0, False)

            With picAPSample

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPSample, 3, False)

            With picAPRecord

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPRecord, 3, False)

            With picAPReplay

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPReplay, 3, False)


            With picAPStart

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPStart, 3, False)

            ' Suspend is disabled only on the GEPT show path. Neither branch turns it back on.
            ucBtnSuspend.Enabled = False

            With picAPStop

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPStop, 3, False)

            With picAPCollect

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPCollect, 3, False)

            With picAP

                .Top = ucBtnExitSession.Top - .Height - 6.666666666666667

                .Left = picProgramSource.Left

                .Visible = True

            End With

        Else

            ' Re-enables grading, undoing the ucBtnGrade lockout set when the panel was shown.
            ucBtnGrade.Enabled = True

            ucBtnFixedAP.FreeMemory()

            ucBtnManualAP.FreeMemory()

            ucBtnOpenSeatingPlan.FreeMemory()

            picAP.Visible = False

        End If

    End Sub


    ''' <summary>
    ''' Opens a one-line modal input box in GEPT mode, titled with the session method and centred on
    ''' the classroom area through frmDigiLab. The box is disposed once the user closes it.
    ''' </summary>
    Private Sub getGEPTBatchCode()

        fInputbox = New frmInputBox

        With fInputbox

            .lNumberOfInputLines = 1

            .bGEPTInput = True

            .SetTitleCaption(m_oSes.sSessionMethod)

            .SetMessage("_" & TRANSLATION.text(11186, ""), "", "")

            .SetButtonCaption(TRANSLATION.text(10621, ""), "99")

            .StartPosition = System.Windows.Forms.FormStartPosition.Manual

            .Location = frmDigiLab.GetClassroomCenterLocationToForm(fInputbox)

            ' ShowDialog blocks until the box closes. A form shown modally is not disposed on
            ' close, hence the explicit Dispose below.
            .ShowDialog(Me)

        End With

        fInputbox.Dispose()

        fInputbox = Nothing

    End Sub


    ''' <summary>
    ''' Same flow as getGEPTBatchCode, but with the exam-code flag set and a different prompt; the
    ''' code is read back for the students' ID postfix (frmDigiLab.AddAPExamPostfix).
    ''' </summary>
    Private Sub getAPEXAMCode()

        fInputbox = New frmInputBox

        With fInputbox

            .lNumberOfInputLines = 1

            .bAPEcamCode = True

            .SetTitleCaption(m_oSes.sSessionMethod)

            .SetMessage("_" & TRANSLATION.text(11365, "Letter identifier of AP Exam code (A, O, Z)"), "", "")

            .SetButtonCaption(TRANSLATION.text(10621, ""), "99")

            .StartPosition = System.Windows.Forms.FormStartPosition.Manual

            .Location = frmDigiLab.GetClassroomCenterLocationToForm(fInputbox)

            .ShowDialog(Me)

            ' StrValue is copied into frmDigiLab before the dialog is disposed. Reading it after
            ' Dispose and the reset to Nothing would not be possible through fInputbox.
            frmDigiLab.APExamCode = .StrValue

        End With

        fInputbox.Dispose()

        fInputbox = Nothing

    End Sub


    ''' <summary>
    ''' AP variant of the panel setup. It matches ShowTEM4Controls, with all grouping-related
    ''' controls hidden, without the grouping/pairing calls or SetButtonProperties, and with a
    ''' transparent panel background.
    ''' </summary>
    Private Sub ShowAPControls(ByRef bShow As Boolean)

        '--------------------------------------------------------------------------------
        ' sets the AP specific buttons visibility to false
        '--------------------------------------------------------------------------------


        ucBtnAdvanced.Enabled = False

        ucBtnPCControl.Enabled = False

        lblGEPTBatchCode.Visible = False

        lblGroupSizeAP.Visible = False

        ucBtnFixedAP.Visible = False

        ucBtnOpenSeatingPlan.Visible = False

        ucBtnManualAP.Visible = False

        txtGroupSizeAP.Visible = False

        picGroupScrollAP.Visible = False


        '--------------------------------------------------------------------------------
        ' shows the AP buttons in the main panel
        '--------------------------------------------------------------------------------
        If bShow Then

            m_lCycleState = QUIZ_STATE.CYCLE_STATE_QUESTION

            lblIDEnter.Visible = True

            With picAPOnOff

                .Visible = True

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(0)

            End With

            UpdateActivityButton(picAPOnOff, 0, False)

            With picAPSample

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPSample, 3, False)

            With picAPRecord

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPRecord, 3, False)

            With picAPReplay

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPReplay, 3, False)


            With picAPStart

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPStart, 3, False)

            With picAPStop

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPStop, 3, False)

            With picAPCollect

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picAPCollect, 3, False)

            With picAP

                .Top = ucBtnExitSession.Top - .Height - 6.666666666666667

                .Left = picProgramSource.Left

                ' Only this AP path sets the panel background to transparent. TEM4 and GEPT leave
                ' whatever BackColor picAP already has.
                .BackColor = System.Drawing.Color.Transparent

                .Visible = True

            End With

        Else

            ucBtnFixedAP.FreeMemory()

            ucBtnManualAP.FreeMemory()

            ucBtnOpenSeatingPlan.FreeMemory()

            picAP.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Shows or hides the quiz panel. Showing it resets the cycle state, styles the answer-mode
    ''' options and the true/false labels, and resets all four quiz activity buttons to state 3. It
    ''' then forces true/false mode and calls LoadQUIZAnswerButtons, which therefore takes its
    ''' true/false branch.
    ''' </summary>
    Private Sub ShowQUIZControls(ByRef bShow As Boolean)

        '--------------------------------------------------------------------------------
        ' controls the quiz buttons in the main quiz panel
        '--------------------------------------------------------------------------------
        If bShow Then

            ' The quiz starts in the loaded state. LoadQUIZAnswerButtons keys off this value to
            ' keep the true/false labels disabled.
            m_lCycleState = QUIZ_STATE.CYCLE_STATE_LOADED

            'initialize the answer mode radio buttons
            With optAnswerMode(0)

                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(145, 150, 153))

                .Cursor = System.Windows.Forms.Cursors.Hand

            End With


            With optAnswerMode(1)

                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(145, 150, 153))

                .Cursor = System.Windows.Forms.Cursors.Hand

            End With

            With lblTrue

                .Text = TRANSLATION.text(10694, "")

                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))

                .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))

                .Tag = CShort(0)

            End With

            With lblFalse

                .Text = TRANSLATION.text(10572, "")

                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))

                .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))

                .Tag = CShort(0)

            End With
            With txtCount

                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))

                ' Default answer count shown in the numeric counter. With Option Strict Off the
                ' integer becomes the text "3".
                .Text = 3

            End With

            ' The scroll arrows are attached to the right edge of txtCount at the same Top, so
            ' they move with the text box.
            With picQuizScroll

                .Top = txtCount.Top

                .Left = txtCount.Left + txtCount.Width

            End With

            With imgQuizScrollUp

                .Cursor = System.Windows.Forms.Cursors.Hand

            End With


            With imgQuizScrollDown

                .Cursor = System.Windows.Forms.Cursors.Hand

            End With

            With picQUIZQuestion

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picQUIZQuestion, 3, False)

            With picQUIZStart

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picQUIZStart, 3, False)

            With picQUIZStop

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picQUIZStop, 3, False)

            With picQUIZEnd

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(3)

            End With

            UpdateActivityButton(picQUIZEnd, 3, False)


            ' default to true/false
            m_bTrueFalseType = True ' the default is true/false

            '-----------------------------------------------------------------------------
            ' displays the quiz panel
            '-----------------------------------------------------------------------------

            If UI.Lab90 Then

                ' When UI.Lab90 is set, the answering-time and auto-quiz controls are hidden. They
                ' are still positioned and configured below, just not visible.
                lblAnsweringTime.Visible = False ' only available in version 100

                chbAnsweringTime.Visible = False

                lblFixedAnsweringTime.Visible = False

                txtAnsweringTime.Visible = False

                picAQScroll.Visible = False

                lblSec.Visible = False

                ucBtnOpenAutoQuiz.Visible = False

                ucBtnSaveAutoQuiz.Visible = False

            End If

            ' Docks the quiz panel above the exit button and aligns it with picProgramSource, as
            ' the other mode panels are docked.
            With picQuiz

                .Top = ucBtnExitSession.Top - picQuiz.Height - 6.666666666666667

                .Left = picProgramSource.Left

                .BackColor = System.Drawing.Color.Transparent

                .Visible = True

            End With

            txtAnsweringTime.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))

            With picAQScroll

                .Top = txtAnsweringTime.Top

                .Left = txtAnsweringTime.Left + txtAnsweringTime.Width

            End With

            With imgAQScrollUp

                .Cursor = System.Windows.Forms.Cursors.Hand

            End With

            With imgAQScrollDown

                .Cursor = System.Windows.Forms.Cursors.Hand

            End With


            SetButtonProperties(ucBtnOpenAutoQuiz, 1500)

            SetButtonProperties(ucBtnSaveAutoQuiz, 1500)


            '-----------------------------------------------------------------------------
            ' load the answer buttons
            '-----------------------------------------------------------------------------

            Call LoadQUIZAnswerButtons()

        Else

            ' Hiding the panel frees only the two auto-quiz buttons. The answer labels loaded at
            ' run time stay in the array until the next LoadQUIZAnswerButtons call unloads them.
            picQuiz.Visible = False

            ucBtnOpenAutoQuiz.FreeMemory()

            ucBtnSaveAutoQuiz.FreeMemory()

        End If

    End Sub

    ''' <summary>
    ''' Builds the answer area for the current mode. In true/false mode it shows frBoolean in the
    ''' place of frNumeric and clears both label Tags. In numeric mode it unloads every label above
    ''' index 0 and then loads lAnswerCount labels next to the template. The default 0 leaves only
    ''' the template, and a count of 2 gives three labels in total.
    ''' </summary>
    Private Sub LoadQUIZAnswerButtons(Optional ByRef lAnswerCount As Integer = 0)

        ' draws the quiz buttons at runtime and dispays them in the quiz window
        Dim i As Integer
        If m_bTrueFalseType Then

            frNumeric.Visible = False

            With frBoolean

                .Visible = True

                ' frBoolean takes the Top of frNumeric, so only one of the two frames shows in the
                ' same spot at a time.
                .Top = frNumeric.Top

            End With

            txtCount.Visible = False

            picQuizScroll.Visible = False

            lblFalse.Tag = CShort(0)

            lblTrue.Tag = CShort(0)

            ' Any nonzero cycle state passes CBool, so the true/false labels stay disabled unless
            ' the state is zero.
            If CBool(m_lCycleState) Or m_lCycleState = QUIZ_STATE.CYCLE_STATE_LOADED Then

                lblTrue.Enabled = False

                lblFalse.Enabled = False

            End If

        Else

            frNumeric.Visible = True

            frBoolean.Visible = False

            txtCount.Visible = True

            picQuizScroll.Visible = True

            With lblAnswer(0)

                ' Clears labels left from an earlier call, so the array holds only the template
                ' before new labels are loaded at index 1 upward.
                For i = 1 To lblAnswer.UBound

                    lblAnswer.Unload(i)

                Next i

                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))

                .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))

                .Enabled = False

                .Cursor = System.Windows.Forms.Cursors.Hand

                .Tag = CShort(0)

            End With

            ' The counter and its arrows are usable only while the first answer-mode option is
            ' enabled.
            If optAnswerMode(0).Enabled Then

                txtCount.Enabled = True

                imgQuizScrollDown.Enabled = True

                imgQuizScrollUp.Enabled = True

            Else

                txtCount.Enabled = False

                imgQuizScrollDown.Enabled = False

                imgQuizScrollUp.Enabled = False

            End If


            ' New labels copy the template's Top, are parented to frNumeric and start disabled.
            ' BringToFront keeps them above other controls in the frame.
            For i = 1 To lAnswerCount

                lblAnswer.Load(i)

                lblAnswer(i).Parent = frNumeric

                lblAnswer(i).Top = lblAnswer(0).Top

                ' Each label is offset from the template by i times (width plus 2). With Left 10
                ' and Width 40, label 1 sits at 52 and label 2 at 94.
                lblAnswer(i).Left = lblAnswer(0).Left + (i * (lblAnswer(0).Width + 2))

                ' Label i shows i + 1, so the run-time labels are numbered from 2 and the template
                ' at index 0 is left for the first answer.
                lblAnswer(i).Text = i + 1

                lblAnswer(i).Enabled = False

                lblAnswer(i).Visible = True

                lblAnswer(i).BringToFront()

            Next i

        End If

    End Sub

    ''' <summary>
    ''' Gives oControl the highlight colour for the button under focus. First every answer button is
    ''' reset through UnHilitAnswerButtons, so only oControl differs afterwards. A clicked button
    ''' gets its own colour instead of the orange that marks clicked buttons elsewhere.
    ''' </summary>
    Private Sub HilitTrueFalseButton(ByRef oControl As System.Windows.Forms.Control)

        ' unhilight buttons
        UnHilitAnswerButtons()

        With oControl

            ' Val turns the Tag back into a number, so a Short Tag or a string Tag both compare
            ' against AN_CLICKED.
            If Val(.Tag) = AN_CLICKED Then

                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 160, 160)) ' rosa enabled

                .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23)) ' blau/schwarz enabled

            Else

                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(83, 85, 88)) ' grau hilited

                .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237)) ' weiss hilited

            End If

        End With

    End Sub

    ''' <summary>
    ''' Redraws every answer button in its resting colours. Buttons whose Tag is AN_CLICKED go
    ''' orange, and all others go grey. m_bTrueFalseType picks the two true/false labels or the
    ''' whole lblAnswer array.
    ''' </summary>
    Private Sub UnHilitAnswerButtons()

        '---------------------------------------------------------------------------------------
        ' removes the hilight on the answer buttons
        '---------------------------------------------------------------------------------------

        Dim i As Integer

        If m_bTrueFalseType Then

            With lblFalse

                If Val(.Tag) = AN_CLICKED Then

                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(212, 144, 20)) ' orange enabled

                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23)) ' blau/schwarz enabled

                Else

                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56)) ' grau unhilited

                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237)) ' weiss unhilited

                End If

            End With

            With lblTrue

                If Val(.Tag) = AN_CLICKED Then

                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(212, 144, 20)) ' orange enabled

                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23)) ' blau/schwarz enabled

                Else

                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56)) ' grau unhilited

                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237)) ' weiss unhilited

                End If

            End With

        Else

            ' Walks the array from the template at index 0 up to the last loaded label, so labels
            ' added by LoadQUIZAnswerButtons are included.
            For i = 0 To lblAnswer.UBound

                With lblAnswer(i)

                    If Val(.Tag) = AN_CLICKED Then

                        .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(212, 144, 20)) ' orange enabled

                        .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23)) ' blau/schwarz enabled

                    Else

                        .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56)) ' grau unhilited

                        .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237)) ' weiss unhilited

                    End If

                End With

            Next i

        End If

    End Sub

    ''' <summary>
    ''' Keeps the two true/false labels mutually exclusive. A control named "lblFalse" clears
    ''' lblTrue, and any other name clears lblFalse. The passed control is then marked AN_CLICKED in
    ''' orange. Afterwards at most one of the two labels carries AN_CLICKED.
    ''' </summary>
    Private Sub ToggleTrueFalseButton(ByRef oControl As System.Windows.Forms.Control)


        ' toggles the true/false buttons
        If oControl.Name = "lblFalse" Then

            With lblTrue

                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56)) ' grau unhilited

                .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237)) ' weiss unhilited

                .Tag = AN_NOTCLICKED

            End With

        Else

            With lblFalse

                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56)) ' grau unhilited

                .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237)) ' weiss unhilited

                .Tag = AN_NOTCLICKED

            End With

        End If

        ' oControl is marked last, so it ends up clicked even if it is the label that was just
        ' cleared.
        With oControl

            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(212, 144, 20)) ' orange enabled

            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23)) ' blau/schwarz enabled

            .Tag = AN_CLICKED


        End With

    End Sub
    ''' <summary>
    ''' Grades the current question against sRightAnswer. It recolours each qualifying student's
    ''' label on frmDigiLab and reports 1 for right or 0 for wrong through smSetQUIZAnswer. It then
    ''' passes a numeric form of the answer to AddRightAnswer. The same answer is handed to fGraph
    ''' first.
    ''' </summary>
    Private Sub CheckAnswers(ByVal sRightAnswer As String)

        Dim oPupil As New clsStudent
        Dim i As Integer

        ' grades only the items that have been sent to pupil
        fGraph.RightAnswer = sRightAnswer

        ' Only members that are connected, present and in this form's session are graded. Everyone
        ' else keeps their label colour and gets no smSetQUIZAnswer call.
        For Each oPupil In GROUP.cGroupMembers
            With oPupil

                If .bConnected And .Present Then

                    If .lSessionID = m_oSes.lSessionID Then

                        ' The student's answer is read from the text of their lblStudentPair
                        ' label, indexed by student ID. The comparison ignores case, so "true"
                        ' matches "TRUE".
                        If UCase(frmDigiLab.lblStudentPair(.lStudentID).Text) = UCase(sRightAnswer) Then

                            frmDigiLab.lblStudentPair(.lStudentID).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 128))

                            m_lRetVal = smSetQUIZAnswer(.lStudentID, 1)

                            ' A nonzero return from smSetQUIZAnswer counts as failure and opens
                            ' the DLL error window. The loop still continues to the next student.
                            If m_lRetVal Then

                                frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetQUIZAnswer(" & .lStudentID & "," & 1 & ")" & ERR_CANNOT_CONTINUE, False, "")

                            End If

                        Else

                            frmDigiLab.lblStudentPair(.lStudentID).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(80, 80, 80))

                            m_lRetVal = smSetQUIZAnswer(.lStudentID, 0)

                            If m_lRetVal Then

                                frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetQUIZAnswer(" & .lStudentID & "," & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")

                            End If


                        End If

                    End If

                End If

            End With

        Next


        ' Maps the answer to a number. The translated true word gives 9 and the translated false
        ' word gives 0. Anything else goes through Val, so "3" gives 3, and text with no leading
        ' digits, such as "C", gives 0.
        Select Case UCase(sRightAnswer)

            Case UCase(TRANSLATION.text(10694, "")) ' true

                i = 9

            Case UCase(TRANSLATION.text(10572, "")) ' false

                i = 0

            Case Else

                i = Val(sRightAnswer)

        End Select

        ' AddRightAnswer receives only this number, so true/false answers reach it as 9 or 0 and
        ' not as text.
        AddRightAnswer(i)

        oPupil = Nothing

    End Sub
End Class
