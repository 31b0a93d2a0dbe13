' Adds message display, control-image resetting, a main-form focus handler and the quiz cycle
' states to frmTMethod. Both message routines create a new frmSimpleMessage in the shared fMessage
' field and caption it through modMain.TRANSLATION lookups. They place it relative to frmDigiLab
' and its classroom picture. UnhilitControls walks the form's buttons and picture controls group
' by group. It sets each eligible one back to the first image of the matching frmDigiLab image
' array, then clears the main form's status bar text.
Imports System.Windows.Forms
Imports CSShared
Imports PDFView
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmTMethod
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' bDialog chooses a modal ShowDialog that blocks until the box closes, or a modeless Show that
    ''' returns at once; frmDigiLab owns the box in both cases.
    ''' </summary>
    Private Sub ShowMessage(ByVal sTitle As String, ByVal sMessage As String, ByVal bDialog As Boolean)

        fMessage = New frmSimpleMessage
        With fMessage
            ' Manual start position is needed, or the Location assigned below would be ignored in
            ' favour of the default placement.
            .StartPosition = System.Windows.Forms.FormStartPosition.Manual

            .SetTitleCaption(sTitle)
            .SetMessage(sMessage, "")
            .SetButtonCaption(modMain.TRANSLATION.text(10621, ""), 99, "99")

            ' Places the box's top-left corner, not its centre, at the main form's origin plus
            ' half the classroom picture; e.g. Left 100, Top 50 and a 800x600 picture give the
            ' point (500, 350).
            .Location = New Point(frmDigiLab.Left + (frmDigiLab.picClassroom.Width \ 2), frmDigiLab.Top + (frmDigiLab.picClassroom.Height / 2))
            If bDialog Then
                .ShowDialog(frmDigiLab)
            Else
                .Show(frmDigiLab)
            End If
        End With
    End Sub

    ''' <summary>
    ''' A button is reset only when it is enabled and its ButtonState is False, and a picture only
    ''' when enabled and its Tag evaluates to 0 through Val. Controls in those other states keep
    ''' whatever image they currently show.
    ''' </summary>
    Public Sub UnhilitControls()

        'Activity and source combos
        If Not m_bActivityMenuVisible Then
            ' While the activity or source dropdown menu is open, its arrow image is left
            ' untouched.
            If picActivityDD.Enabled Then picActivityDD.Image = frmDigiLab.imgDD(0).Image
        End If
        If Not m_bSourceMenuVisible Then
            If picSourceDD.Enabled Then picSourceDD.Image = frmDigiLab.imgDD(0).Image
        End If
        'Select Students buttons
        If ucBtnSelectStudents.Enabled And Not ucBtnSelectStudents.ButtonState Then ucBtnSelectStudents.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        If ucBtnAllStudents.Enabled And Not ucBtnAllStudents.ButtonState Then ucBtnAllStudents.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        'Advanced button
        If ucBtnAdvanced.Enabled And Not ucBtnAdvanced.ButtonState Then
            ' The wide or narrow image is chosen from the button's width: a width of 134 gives
            ' 2010 and takes the 3300 image, while 133 gives 1995 and takes the 1500 image.
            If 15 * ucBtnAdvanced.Width > 2000 Then
                ucBtnAdvanced.ButtonUpPicture = frmDigiLab.imgBtn3300(0).Image
            Else
                ucBtnAdvanced.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
            End If
        End If
        'File Options button
        If ucBtnFileOptions.Enabled And Not ucBtnFileOptions.ButtonState Then ucBtnFileOptions.ButtonUpPicture = frmDigiLab.imgBtn2000(0).Image
        'Edit button
        If ucBtnEdit.Enabled And Not ucBtnEdit.ButtonState Then ucBtnEdit.ButtonUpPicture = frmDigiLab.imgBtn1100(0).Image
        'Mix button
        If ucBtnMix.Enabled And Not ucBtnMix.ButtonState Then ucBtnMix.ButtonUpPicture = frmDigiLab.imgBtn1100(0).Image
        'Select Source button
        If ucBtnSelectSourceStudent.Enabled And Not ucBtnSelectSourceStudent.ButtonState Then ucBtnSelectSourceStudent.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        'Grade Button
        If ucBtnGrade.Enabled And Not ucBtnGrade.ButtonState Then ucBtnGrade.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
        'Suspend Button
        If ucBtnSuspend.Enabled And Not ucBtnSuspend.ButtonState Then ucBtnSuspend.ButtonUpPicture = frmDigiLab.imgBtn3300(0).Image
        'Introduction STS button
        If ucBtnIntroductionSTS.Enabled And Not ucBtnIntroductionSTS.ButtonState Then ucBtnIntroductionSTS.ButtonUpPicture = frmDigiLab.imgBtnGreen3300(0).Image
        'Exit session
        If ucBtnExitSession.Enabled And Not ucBtnExitSession.ButtonState Then ucBtnExitSession.ButtonUpPicture = frmDigiLab.imgBtnCloseSes(0).Image
        'Session Call
        If ucBtnSessionCall.Enabled And Not ucBtnSessionCall.ButtonState Then ucBtnSessionCall.ButtonUpPicture = frmDigiLab.imgBtnSesCall_Small(0).Image
        'Q&A buttons
        If picQA.Visible Then
            ' The Q&A buttons are reset whenever the Q&A panel is visible, without the Enabled or
            ' ButtonState checks applied to the other buttons.
            ucBtnSaveQA.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
            ucBtnOpenQA.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
            ucBtnStartAutoQA.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If
        ' Each panel's controls are only touched while that panel is visible, so hidden panels
        ' keep their current images.
        If picPairingControls.Visible Then
            'Pairing controls buttons
            If ucBtnFixed.Enabled And Not ucBtnFixed.ButtonState Then ucBtnFixed.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
            If ucBtnRandom.Enabled And Not ucBtnRandom.ButtonState Then ucBtnRandom.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
            If ucBtnManual.Enabled And Not ucBtnManual.ButtonState Then ucBtnManual.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
            If ucBtnLoad.Enabled And Not ucBtnLoad.ButtonState Then ucBtnLoad.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
            If ucBtnLoad.Enabled And Not ucBtnLoad.ButtonState Then ucBtnLoad.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
        End If

        If picCommonControls.Visible Then
            ' Val reads the Tag as a number, so only a Tag that evaluates to 0 lets the normal
            ' image be restored.
            If picStart.Enabled And Val(picStart.Tag) = 0 Then picStart.Image = frmDigiLab.imgStartSes(0).Image
            If picPause.Enabled And Val(picPause.Tag) = 0 Then picPause.Image = frmDigiLab.imgPauseSes(0).Image
            If picEnd.Enabled And Val(picEnd.Tag) = 0 Then picEnd.Image = frmDigiLab.imgEndSes(0).Image
            If picFree.Enabled And Val(picFree.Tag) = 0 Then picFree.Image = frmDigiLab.imgFree(0).Image
            If picLock.Enabled And Val(picLock.Tag) = 0 Then picLock.Image = frmDigiLab.imgLock(0).Image
            If picReplay.Enabled And Val(picReplay.Tag) = 0 Then picReplay.Image = frmDigiLab.imgControl(0).Image
        End If

        'AUTOMATED QUIZ COLOR MANAGEMENT FUNCTION

        If picQuiz.Visible Then

            If picQUIZQuestion.Enabled And Val(picQUIZQuestion.Tag) = 0 Then picQUIZQuestion.Image = frmDigiLab.imgStartSes(0).Image
            If picQUIZStart.Enabled And Val(picQUIZStart.Tag) = 0 Then picQUIZStart.Image = frmDigiLab.imgStartSes(0).Image
            If picQUIZStop.Enabled And Val(picQUIZStop.Tag) = 0 Then picQUIZStop.Image = frmDigiLab.imgEndSes(0).Image
            If picQUIZEnd.Enabled And Val(picQUIZEnd.Tag) = 0 Then picQUIZEnd.Image = frmDigiLab.imgEndSes(0).Image
            ' The quiz file buttons check only ButtonState, not Enabled, before being reset.
            If Not ucBtnOpenAutoQuiz.ButtonState Then ucBtnOpenAutoQuiz.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
            If Not ucBtnSaveAutoQuiz.ButtonState Then ucBtnSaveAutoQuiz.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If

        'AUDIO POSTER COLOR MANAGEMENT FUNCTION

        If picAP.Visible Then

            If picAPOnOff.Enabled And Val(picAPOnOff.Tag) = 0 Then picAPOnOff.Image = frmDigiLab.imgStartSes(0).Image
            If picAPSample.Enabled And Val(picAPSample.Tag) = 0 Then picAPSample.Image = frmDigiLab.imgStartSes(0).Image
            If picAPRecord.Enabled And Val(picAPRecord.Tag) = 0 Then picAPRecord.Image = frmDigiLab.imgRec(0).Image
            If picAPReplay.Enabled And Val(picAPReplay.Tag) = 0 Then picAPReplay.Image = frmDigiLab.imgStartSes(0).Image
            If picAPStart.Enabled And Val(picAPStart.Tag) = 0 Then picAPStart.Image = frmDigiLab.imgStartSes(0).Image
            If picAPStop.Enabled And Val(picAPStop.Tag) = 0 Then picAPStop.Image = frmDigiLab.imgEndSes(0).Image
            If picAPCollect.Enabled And Val(picAPCollect.Tag) = 0 Then picAPCollect.Image = frmDigiLab.imgControl(0).Image
            If ucBtnFixedAP.Enabled And Not ucBtnFixedAP.ButtonState Then ucBtnFixedAP.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
            If ucBtnManualAP.Enabled And Not ucBtnManualAP.ButtonState Then ucBtnManualAP.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
            If ucBtnOpenSeatingPlan.Enabled And Not ucBtnOpenSeatingPlan.ButtonState Then ucBtnOpenSeatingPlan.ButtonUpPicture = frmDigiLab.imgBtn2000(0).Image


        End If
        'Audio On Demand Mode buttons
        If picAudioOnDemand.Visible Then
            ' Like the quiz file buttons, the audio-on-demand and STS report buttons are reset on
            ' ButtonState alone.
            If Not ucBtnOpenAODFile.ButtonState Then ucBtnOpenAODFile.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
            If Not ucBtnSaveAODFile.ButtonState Then ucBtnSaveAODFile.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
            If Not ucBtnReportAODFile.ButtonState Then ucBtnReportAODFile.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If
        If picSTS.Visible Then
            If Not ucBtnReportSTS.ButtonState Then ucBtnReportSTS.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If

        ' Runs last, after every group, so the status bar is cleared once per call.
        frmDigiLab.SetStatusBarText(Nothing, False)

    End Sub

    ''' <summary>
    ''' Asks for confirmation, modally, before an activity starts without an audio source, titled
    ''' with the current activity combo text and offering two translated button captions.
    ''' </summary>
    Private Sub ShowNoSourceMessage()

        Dim sMessage, sTitle As String
        ' Unlike the other lookups here, this call passes English wording rather than an empty
        ' string as the second argument to TRANSLATION.text.
        sMessage = modMain.TRANSLATION.text(11328, "Are you sure you want to start activity without an audio source?")
        sTitle = txtActivityCombo.Text
        fMessage = New frmSimpleMessage
        With fMessage
            .SetTitleCaption(sTitle)
            .SetMessage(sMessage, "")
            .SetButtonCaption(modMain.TRANSLATION.text(10702, ""), modMain.TRANSLATION.text(10619, ""), "99")
            ' Uses the same placement rule as ShowMessage.
            .Location = New Point(frmDigiLab.Left + (frmDigiLab.picClassroom.Width \ 2), frmDigiLab.Top + (frmDigiLab.picClassroom.Height / 2))
            .ShowDialog(frmDigiLab)
        End With
    End Sub
    ''' <summary>
    ''' Brings frmDigiLab to the front for every ButtonPressed event from fMethodControls; buttonID
    ''' is not examined.
    ''' </summary>
    Private Sub fMethodControls_ButtonPressed(ByRef buttonID As Short) Handles fMethodControls.ButtonPressed
        frmDigiLab.BringToFront()
    End Sub

    ''' <summary>
    ''' Values run from 0 to 5 and then jump to 9, so CYCLE_STATE_START_QUIZ does not follow
    ''' CYCLE_STATE_END numerically.
    ''' </summary>
    Public Enum QUIZ_STATE As Integer
        CYCLE_STATE_QUESTION = 0
        CYCLE_STATE_START_ANSWER = 1
        CYCLE_STATE_STOP_ANSWER = 2
        CYCLE_STATE_LOADED = 3
        CYCLE_STATE_RESTORE = 4
        CYCLE_STATE_END = 5
        CYCLE_STATE_START_QUIZ = 9
    End Enum

End Class
