' Advances the quiz cycle state kept in m_lCycleState and sets the Auto Play buttons, source
' combo, Start label and file options button to match it. UpdateAPButtons first decides whether
' the requested state is accepted, then sets the file options button, then sets each control for
' the state now held. It reads the shared fields m_oSes and fCDPlayer and relies on
' IsFileControlsPossible, UpdateActivityButton and EnableComboControls.
Imports Lab100_GUI.LabRecorder
Imports Lab100_GUI.LabMethods

Partial Friend Class frmTMethod
    Inherits System.Windows.Forms.Form

#Region "members"

#End Region
#Region "Auto Play"

#End Region

#Region "Quiz Cycle methods"

    ''' <summary>
    ''' lNewState is only read here, so passing it ByRef never changes the caller's value. The
    ''' button layout always follows m_lCycleState after the update, not lNewState, so a rejected
    ''' request re-applies the current state's layout.
    ''' </summary>
    Private Sub UpdateAPButtons(ByRef lNewState As Integer)

        '++ try changing to the newer cycle state.... must be greater than the current state, OR  it's the quit cycle state!
        '-- the following line prevents the state skipping back to any previous state...
        '-- Enable next state..
        If (lNewState > m_lCycleState Or m_lCycleState = 7) Then
            m_lCycleState = CType(lNewState, QUIZ_STATE)
        End If

        '++ enable the file controls ONLY in first stages of the cycle
        If (m_lCycleState < 5) Then

            ' When the state is below 5 and file controls are not possible, the button is left
            ' exactly as it was, not disabled.
            If IsFileControlsPossible() Then
                ucBtnFileOptions.Tag = CShort(0)
                ucBtnFileOptions.Enabled = True
            End If
        Else
            ' While fCDPlayer exists, the file options button keeps whatever tag and enabled state
            ' it already had.
            If fCDPlayer Is Nothing Then
                ucBtnFileOptions.Tag = CShort(3)
                ucBtnFileOptions.Enabled = False
            End If
        End If

        ' Each case passes 0 or 3 to UpdateActivityButton for every button. From QUESTION through
        ' RESTORE, each case passes 0 to one more button, from left to right: On/Off, then Sample,
        ' Record, Replay and Start. A state matching no case changes nothing below this point.
        Select Case m_lCycleState
            Case QUIZ_STATE.CYCLE_STATE_QUESTION
                UpdateActivityButton(picAPOnOff, 0, False)
                UpdateActivityButton(picAPSample, 3, False)
                UpdateActivityButton(picAPRecord, 3, False)
                UpdateActivityButton(picAPReplay, 3, False)
                UpdateActivityButton(picAPStart, 3, False)
                UpdateActivityButton(picAPStop, 3, False)
                ucBtnSuspend.Enabled = False
                UpdateActivityButton(picAPCollect, 3, False)
                EnableComboControls(txtSourceCombo, True)
                ' QUESTION is the only case that sets the label back to Start. States 6 and 8 set
                ' it to Stop, and every other state leaves it as it was.
                lblAPStart.Text = TRANSLATION.text(10674, "")  ' "Start"

            Case QUIZ_STATE.CYCLE_STATE_START_ANSWER
                UpdateActivityButton(picAPOnOff, 0, False)
                UpdateActivityButton(picAPSample, 0, False)
                UpdateActivityButton(picAPRecord, 3, False)
                UpdateActivityButton(picAPReplay, 3, False)
                UpdateActivityButton(picAPStart, 3, False)
                UpdateActivityButton(picAPStop, 3, False)
                ucBtnSuspend.Enabled = False
                UpdateActivityButton(picAPCollect, 3, False)
                EnableComboControls(txtSourceCombo, True)

            Case QUIZ_STATE.CYCLE_STATE_STOP_ANSWER
                UpdateActivityButton(picAPOnOff, 0, False)
                UpdateActivityButton(picAPSample, 0, False)
                UpdateActivityButton(picAPRecord, 0, False)
                UpdateActivityButton(picAPReplay, 3, False)
                UpdateActivityButton(picAPStart, 3, False)
                UpdateActivityButton(picAPStop, 3, False)
                ucBtnSuspend.Enabled = False
                UpdateActivityButton(picAPCollect, 3, False)
                ' For activity type 2020 the source combo keeps its current enabled state instead
                ' of being enabled. The same check is repeated in the LOADED and RESTORE cases.
                If m_oSes.ActivityType = 2020 Then
                    ' do nothing
                Else
                    EnableComboControls(txtSourceCombo, True)
                End If

            Case QUIZ_STATE.CYCLE_STATE_LOADED
                UpdateActivityButton(picAPOnOff, 0, False)
                UpdateActivityButton(picAPSample, 0, False)
                UpdateActivityButton(picAPRecord, 0, False)
                UpdateActivityButton(picAPReplay, 0, False)
                UpdateActivityButton(picAPStart, 3, False)
                UpdateActivityButton(picAPStop, 3, False)
                ucBtnSuspend.Enabled = False
                UpdateActivityButton(picAPCollect, 3, False)
                If m_oSes.ActivityType = 2020 Then
                    ' do nothing
                Else
                    EnableComboControls(txtSourceCombo, True)
                End If

            Case QUIZ_STATE.CYCLE_STATE_RESTORE
                UpdateActivityButton(picAPOnOff, 0, False)
                UpdateActivityButton(picAPSample, 0, False)
                UpdateActivityButton(picAPRecord, 0, False)
                UpdateActivityButton(picAPReplay, 0, False)
                UpdateActivityButton(picAPStart, 0, False)
                UpdateActivityButton(picAPStop, 3, False)
                UpdateActivityButton(picAPCollect, 3, False)
                ucBtnSuspend.Enabled = False
                If m_oSes.ActivityType = 2020 Then
                    ' do nothing
                Else
                    EnableComboControls(txtSourceCombo, True)
                End If

            Case QUIZ_STATE.CYCLE_STATE_END
                UpdateActivityButton(picAPOnOff, 3, False)
                UpdateActivityButton(picAPSample, 3, False)
                UpdateActivityButton(picAPRecord, 3, False)
                UpdateActivityButton(picAPReplay, 3, False)
                UpdateActivityButton(picAPStart, 3, False)
                UpdateActivityButton(picAPStop, 0, False)
                UpdateActivityButton(picAPCollect, 3, False)
                ' END is the only case that enables Suspend. It is also the only case that passes
                ' 0 for the Stop button.
                ucBtnSuspend.Enabled = True
                EnableComboControls(txtSourceCombo, False)

            ' Unlike every other case, the quit case leaves ucBtnSuspend and lblAPStart untouched,
            ' so they keep whatever the previous state set.
            Case 7 ' CYCLE_STATE_QUIT
                UpdateActivityButton(picAPOnOff, 3, False)
                UpdateActivityButton(picAPSample, 3, False)
                UpdateActivityButton(picAPRecord, 3, False)
                UpdateActivityButton(picAPReplay, 3, False)
                UpdateActivityButton(picAPStart, 3, False)
                UpdateActivityButton(picAPStop, 3, False)
                UpdateActivityButton(picAPCollect, 3, False)
                EnableComboControls(txtSourceCombo, False)

            Case 6  ' QUIZ_STATE.CYCLE_STATE_AUTO_PLAY running , wait for user to respond
                UpdateActivityButton(picAPOnOff, 3, False)
                UpdateActivityButton(picAPSample, 3, False)
                UpdateActivityButton(picAPRecord, 3, False)
                UpdateActivityButton(picAPReplay, 3, False)
                UpdateActivityButton(picAPStart, 0, False)
                lblAPStart.Text = TRANSLATION.text(10545, "")  ' "Stop"
                UpdateActivityButton(picAPStop, 3, False)
                ucBtnSuspend.Enabled = False
                ' With activity type 2021 the Collect button gets 3, and every other activity type
                ' gets 0 in this state. State 8 below never sets Collect, so Collect keeps its
                ' earlier value there.
                If m_oSes.ActivityType = 2021 Then
                    UpdateActivityButton(picAPCollect, 3, False)
                Else
                    UpdateActivityButton(picAPCollect, 0, False)
                End If
                EnableComboControls(txtSourceCombo, False)

            Case 8 ' QUIZ_STATE.CYCLE_STATE_SPECIAL
                UpdateActivityButton(picAPOnOff, 3, False)
                UpdateActivityButton(picAPSample, 3, False)
                UpdateActivityButton(picAPRecord, 3, False)
                UpdateActivityButton(picAPReplay, 3, False)
                UpdateActivityButton(picAPStart, 0, False)
                lblAPStart.Text = TRANSLATION.text(10545, "")  ' "Stop"
                UpdateActivityButton(picAPStop, 3, False)
                ucBtnSuspend.Enabled = False
                EnableComboControls(txtSourceCombo, False)

        End Select

    End Sub

#End Region

End Class
