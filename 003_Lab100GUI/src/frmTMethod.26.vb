' Keeps the quiz answer count in txtCount within 2 to 8, and gives the form's buttons and picture
' boxes their hover images. UpdateQuizCount clamps the typed value, applies a single step and then
' reloads the answer buttons and graphics for the new count. SetButtonHilit highlights one control
' by name. It first calls UnhilitControls, then applies the index-1 image from the matching
' frmDigiLab image array and, for some controls, a translated status bar text. The field
' m_cLastHilit is shared between calls, so a repeated call for the control already highlighted
' does nothing.
Option Strict Off
Option Explicit On

Imports Pridelio.SmartIni
Imports Microsoft.VisualBasic.Compatibility
Imports CTaskSmart

Imports AxTaskSmart.AxTaskSmartImp
Imports CommonDialog = System.Windows.Forms.OpenFileDialog
Imports CommunicationPlatform.CommonLibrary.CPMessaging
Imports CommunicationPlatform.Telecommunication.Messaging
Imports Pridelio.Shared
Imports Pridelio.ActivationTool.Library
Imports AxTaskSmart.TS_SWSTATUS_TOKEN


Imports Microsoft.Win32

Partial Friend Class frmTMethod
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only -1 and 1 change the count. Any other value, such as 0, still clamps the text and
    ''' reloads the buttons and graphics. The parameter is ByRef but is never assigned.
    ''' </summary>
    Private Sub UpdateQuizCount(ByRef lAddValue As Integer)

        ' The count is clamped before stepping so that a typed value is brought into range first.
        ' Val returns 0 for non-numeric text, so "abc" becomes 2 here.
        If Val(txtCount.Text) < 2 Then
            txtCount.Text = 2
        End If
        If Val(txtCount.Text) > 8 Then
            txtCount.Text = 8
        End If

        ' Example: a count of 5 with -1 becomes 4. A count of 8 with 1 gives 9, which is above 8,
        ' so the count stays 8.
        Select Case lAddValue

            Case -1

                ' After the clamp above the count is at least 2, so this branch only triggers when
                ' the count is 2: 2 - 1 = 1 is below 2, so the count stays 2.
                If Val(txtCount.Text) + lAddValue < 2 Then
                    txtCount.Text = 2
                Else
                    txtCount.Text = Val(txtCount.Text) + lAddValue
                End If
            Case 1

                If Val(txtCount.Text) + lAddValue > 8 Then
                    txtCount.Text = 8
                Else
                    txtCount.Text = Val(txtCount.Text) + lAddValue
                End If
        End Select

        ' Both calls read the updated text. LoadQUIZAnswerButtons gets the count minus one and
        ' LoadGraphics gets the count itself, so a count of 4 passes 3 and 4.
        LoadQUIZAnswerButtons(CInt(Val(txtCount.Text) - 1))
        LoadGraphics(CInt(Val(txtCount.Text)))

    End Sub
    ''' <summary>
    ''' Controls are identified by their Name string, not by reference. Two different controls with
    ''' the same Name would therefore count as the same control.
    ''' </summary>
    Private Sub SetButtonHilit(ByRef cHilitControl As System.Windows.Forms.Control)


        ' On the first call m_cLastHilit is Nothing, so the name comparison is skipped. Later
        ' calls for the control already highlighted exit before anything is reset or redrawn.
        If m_cLastHilit Is Nothing = False Then
            If m_cLastHilit.Name = cHilitControl.Name Then
                Exit Sub
            End If
        End If

        ' The previous highlight is cleared before the new control is changed.
        UnhilitControls()

        ' A name not listed below gets no image change, but it is still stored in m_cLastHilit at
        ' the end. Every case uses index 1 of a frmDigiLab image array as the highlighted image.
        Select Case cHilitControl.Name

            Case "picActivityDD"
                ' Each drop-down arrow is highlighted only while its menu flag is False and the
                ' picture box is enabled.
                If m_bActivityMenuVisible = False Then
                    If picActivityDD.Enabled = True Then
                        picActivityDD.Image = frmDigiLab.imgDD(1).Image

                    End If
                End If
            Case "picSourceDD"
                If m_bSourceMenuVisible = False Then
                    If picSourceDD.Enabled = True Then
                        picSourceDD.Image = frmDigiLab.imgDD(1).Image

                    End If
                End If
            Case "ucBtnSelectStudents"
                ' Buttons of this kind change only when they are enabled and their ButtonState is
                ' False. A button whose ButtonState is True keeps its current picture. Because And
                ' does not short-circuit, both properties are read in every case.
                If ucBtnSelectStudents.Enabled = True And ucBtnSelectStudents.ButtonState = False Then
                    ucBtnSelectStudents.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image
                    ' The status bar text comes from TRANSLATION.text, looked up by a numeric id
                    ' with an empty second argument. False is passed as the second argument to
                    ' SetStatusBarText.
                    frmDigiLab.SetStatusBarText(modMain.TRANSLATION.text(10512, ""), False)
                End If
            Case "ucBtnAllStudents"
                If ucBtnAllStudents.Enabled = True And ucBtnAllStudents.ButtonState = False Then
                    ucBtnAllStudents.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image
                    frmDigiLab.SetStatusBarText(modMain.TRANSLATION.text(10511, ""), False)
                End If
            Case "ucBtnAdvanced"
                If ucBtnAdvanced.Enabled = True And ucBtnAdvanced.ButtonState = False Then
                    frmDigiLab.SetStatusBarText(modMain.TRANSLATION.text(10528, ""), False)

                    ' The scaled width decides which image strip is used. A width of 140 gives
                    ' 2100, which is above 2000, so imgBtn3300 is used. A width of 120 gives 1800,
                    ' so imgBtn1500 is used.
                    If (15 * ucBtnAdvanced.Width) > 2000 Then
                        ucBtnAdvanced.ButtonUpPicture = frmDigiLab.imgBtn3300(1).Image
                    Else
                        ucBtnAdvanced.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image
                    End If
                End If
            Case "ucBtnFileOptions"
                If ucBtnFileOptions.Enabled = True And ucBtnFileOptions.ButtonState = False Then
                    ucBtnFileOptions.ButtonUpPicture = frmDigiLab.imgBtn2000(1).Image
                End If
            Case "ucBtnEdit"
                If ucBtnEdit.Enabled = True And ucBtnEdit.ButtonState = False Then
                    ucBtnEdit.ButtonUpPicture = frmDigiLab.imgBtn1100(1).Image
                End If
            Case "ucBtnMix"
                If ucBtnMix.Enabled = True And ucBtnMix.ButtonState = False Then
                    ucBtnMix.ButtonUpPicture = frmDigiLab.imgBtn1100(1).Image
                End If
            Case "ucBtnSelectSourceStudent"
                If ucBtnSelectSourceStudent.Enabled = True And ucBtnSelectSourceStudent.ButtonState = False Then
                    ucBtnSelectSourceStudent.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image
                End If
            Case "ucBtnGrade"
                If ucBtnGrade.Enabled = True And ucBtnGrade.ButtonState = False Then
                    ucBtnGrade.ButtonUpPicture = frmDigiLab.imgBtn1000(1).Image
                    frmDigiLab.SetStatusBarText(modMain.TRANSLATION.text(10786, ""), False)
                End If
            Case "ucBtnSuspend"
                If ucBtnSuspend.Enabled = True And ucBtnSuspend.ButtonState = False Then
                    ucBtnSuspend.ButtonUpPicture = frmDigiLab.imgBtn3300(1).Image
                End If
            Case "ucBtnIntroductionSTS"
                If ucBtnIntroductionSTS.Enabled = True And ucBtnIntroductionSTS.ButtonState = False Then
                    ucBtnIntroductionSTS.ButtonUpPicture = frmDigiLab.imgBtnGreen3300(1).Image
                End If
            Case "ucBtnExitSession"
                If ucBtnExitSession.Enabled = True And ucBtnExitSession.ButtonState = False Then
                    ucBtnExitSession.ButtonUpPicture = frmDigiLab.imgBtnCloseSes(1).Image
                    frmDigiLab.SetStatusBarText(modMain.TRANSLATION.text(10531, ""), False)
                End If
            Case "ucBtnSessionCall"
                If ucBtnSessionCall.Enabled = True And ucBtnSessionCall.ButtonState = False Then
                    ucBtnSessionCall.ButtonUpPicture = frmDigiLab.imgBtnSesCall_Small(1).Image
                    frmDigiLab.SetStatusBarText(modMain.TRANSLATION.text(10687, ""), False)
                End If
            ' These three buttons get their image without any Enabled or ButtonState check, unlike
            ' the buttons above.
            Case "ucBtnSaveQA"
                ucBtnSaveQA.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

            Case "ucBtnOpenQA"
                ucBtnOpenQA.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image
            Case "ucBtnStartAutoQA"
                ucBtnStartAutoQA.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image
            Case "ucBtnFixed"
                If ucBtnFixed.Enabled = True And ucBtnFixed.ButtonState = False Then
                    ucBtnFixed.ButtonUpPicture = frmDigiLab.imgBtn1000(1).Image
                End If
            Case "ucBtnLoad"
                If ucBtnLoad.Enabled = True And ucBtnLoad.ButtonState = False Then
                    ucBtnLoad.ButtonUpPicture = frmDigiLab.imgBtn1000(1).Image
                End If
            Case "ucBtnSave"
                If ucBtnSave.Enabled = True And ucBtnSave.ButtonState = False Then
                    ucBtnSave.ButtonUpPicture = frmDigiLab.imgBtn1000(1).Image
                End If
            Case "ucBtnFixedAP"
                If ucBtnFixedAP.Enabled = True And ucBtnFixedAP.ButtonState = False Then
                    ucBtnFixedAP.ButtonUpPicture = frmDigiLab.imgBtn1000(1).Image
                End If
            Case "ucBtnOpenSeatingPlan"
                If ucBtnOpenSeatingPlan.Enabled = True And ucBtnOpenSeatingPlan.ButtonState = False Then
                    ucBtnOpenSeatingPlan.ButtonUpPicture = frmDigiLab.imgBtn2000(1).Image
                End If
            Case "ucBtnRandom"
                If ucBtnRandom.Enabled = True And ucBtnRandom.ButtonState = False Then
                    ucBtnRandom.ButtonUpPicture = frmDigiLab.imgBtn1000(1).Image
                End If
            Case "ucBtnManual"
                If ucBtnManual.Enabled = True And ucBtnManual.ButtonState = False Then
                    ucBtnManual.ButtonUpPicture = frmDigiLab.imgBtn1000(1).Image
                End If
            Case "ucBtnManualAP"
                If ucBtnManualAP.Enabled = True And ucBtnManualAP.ButtonState = False Then
                    ucBtnManualAP.ButtonUpPicture = frmDigiLab.imgBtn1000(1).Image
                End If
            Case "picStart"

                ' Picture boxes use their Tag as a guard: only a Tag whose Val is 0 allows the
                ' highlight. An empty or non-numeric Tag also gives 0 and is highlighted, while a
                ' Tag of "1" leaves the image unchanged.
                If picStart.Enabled = True And Val(picStart.Tag) = 0 Then
                    picStart.Image = frmDigiLab.imgStartSes(1).Image

                End If
            Case "picPause"
                If picPause.Enabled = True And Val(picPause.Tag) = 0 Then
                    picPause.Image = frmDigiLab.imgPauseSes(1).Image

                End If
            Case "picEnd"
                If picEnd.Enabled = True And Val(picEnd.Tag) = 0 Then
                    picEnd.Image = frmDigiLab.imgEndSes(1).Image

                End If
            Case "picFree"
                If picFree.Enabled = True And Val(picFree.Tag) = 0 Then
                    picFree.Image = frmDigiLab.imgFree(1).Image

                End If
            Case "picLock"
                If picLock.Enabled = True And Val(picLock.Tag) = 0 Then
                    picLock.Image = frmDigiLab.imgLock(1).Image

                End If
            Case "picReplay"
                If picReplay.Enabled = True And Val(picReplay.Tag) = 0 Then
                    picReplay.Image = frmDigiLab.imgControl(1).Image

                End If
            ' The quiz picture boxes follow the same Tag rule. Some of them also set a translated
            ' status bar text, and picQUIZEnd does not.
            Case "picQUIZQuestion"
                If picQUIZQuestion.Enabled = True And Val(picQUIZQuestion.Tag) = 0 Then
                    picQUIZQuestion.Image = frmDigiLab.imgStartSes(1).Image
                    frmDigiLab.SetStatusBarText(modMain.TRANSLATION.text(10533, ""), False)
                End If
            Case "picQUIZStart"
                If picQUIZStart.Enabled = True And Val(picQUIZStart.Tag) = 0 Then
                    picQUIZStart.Image = frmDigiLab.imgStartSes(1).Image
                    frmDigiLab.SetStatusBarText(modMain.TRANSLATION.text(10540, ""), False)
                End If
            Case "picQUIZStop"
                If picQUIZStop.Enabled = True And Val(picQUIZStop.Tag) = 0 Then
                    picQUIZStop.Image = frmDigiLab.imgEndSes(1).Image
                    frmDigiLab.SetStatusBarText(modMain.TRANSLATION.text(10532, ""), False)
                End If
            Case "picQUIZEnd"
                If picQUIZEnd.Enabled = True And Val(picQUIZEnd.Tag) = 0 Then
                    picQUIZEnd.Image = frmDigiLab.imgEndSes(1).Image

                End If
            ' Among the AP picture boxes, only picAPOnOff writes status bar text. The others only
            ' swap their image.
            Case "picAPOnOff"
                If picAPOnOff.Enabled = True And Val(picAPOnOff.Tag) = 0 Then
                    picAPOnOff.Image = frmDigiLab.imgStartSes(1).Image
                    frmDigiLab.SetStatusBarText(modMain.TRANSLATION.text(10541, ""), False)
                End If
            Case "picAPSample"
                If picAPSample.Enabled = True And Val(picAPSample.Tag) = 0 Then
                    picAPSample.Image = frmDigiLab.imgStartSes(1).Image

                End If

            Case "picAPRecord"
                If picAPRecord.Enabled = True And Val(picAPRecord.Tag) = 0 Then
                    picAPRecord.Image = frmDigiLab.imgRec(1).Image

                End If
            Case "picAPReplay"
                If picAPReplay.Enabled = True And Val(picAPReplay.Tag) = 0 Then
                    picAPReplay.Image = frmDigiLab.imgStartSes(1).Image

                End If
            Case "picAPStart"
                If picAPStart.Enabled = True And Val(picAPStart.Tag) = 0 Then
                    picAPStart.Image = frmDigiLab.imgStartSes(1).Image

                End If
            Case "picAPStop"
                If picAPStop.Enabled = True And Val(picAPStop.Tag) = 0 Then
                    picAPStop.Image = frmDigiLab.imgEndSes(1).Image

                End If
            Case "picAPCollect"
                If picAPCollect.Enabled = True And Val(picAPCollect.Tag) = 0 Then
                    picAPCollect.Image = frmDigiLab.imgControl(1).Image

                End If
            ' The AOD file, report and auto-quiz buttons check ButtonState only, so a disabled
            ' button can still receive the hover image.
            Case "ucBtnOpenAODFile"
                If ucBtnOpenAODFile.ButtonState = False Then
                    ucBtnOpenAODFile.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

                End If
            Case "ucBtnSaveAODFile"
                If ucBtnSaveAODFile.ButtonState = False Then
                    ucBtnSaveAODFile.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

                End If
            Case "ucBtnReportAODFile"
                If ucBtnReportAODFile.ButtonState = False Then
                    ucBtnReportAODFile.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

                End If
            Case "ucBtnReportSTS"
                If ucBtnReportSTS.ButtonState = False Then
                    ucBtnReportSTS.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

                End If
            Case "ucBtnOpenAutoQuiz"
                If ucBtnOpenAutoQuiz.ButtonState = False Then
                    ucBtnOpenAutoQuiz.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

                End If

            Case "ucBtnSaveAutoQuiz"
                If ucBtnSaveAutoQuiz.ButtonState = False Then
                    ucBtnSaveAutoQuiz.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

                End If
        End Select

        ' The control is stored even when no case matched or its condition was false. The next
        ' call for the same name therefore exits early, without retrying the highlight.
        m_cLastHilit = cHilitControl

    End Sub

End Class
