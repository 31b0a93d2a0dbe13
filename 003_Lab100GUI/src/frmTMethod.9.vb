' Handles the events raised by this form's child dialogs, pop-up menus and controls. Most dialog
' handlers store the pressed button in a form field (m_bExitSession, m_bKeepExisting,
' m_bOKButtonPressed and others) and then close the dialog, so the result is still there after the
' dialog is gone. The collection and fake-collect handlers start background conversion or move the
' session to cancelled or exited. FormClosing takes this form's ID out of the shared UI window
' collections and disposes the child windows and picture buttons. Each scroll arrow makes one step
' on MouseDown and starts a repeat timer, and MouseUp stops it; label handlers forward to the
' matching picture button.
Imports System.Runtime.InteropServices
Imports Scripting
Imports Pridelio.ActivationTool_Code.ATSystemAccess
Imports AudioConvert
Imports System.Drawing
Imports Pridelio.Shared
Imports Microsoft
Imports System.Text.RegularExpressions

Partial Friend Class frmTMethod
    Inherits System.Windows.Forms.Form

#Region "fCollect"

    ''' <summary>
    ''' Background conversion starts only when background collection is enabled and
    ''' UI.iDefaultSaveFormat is not 1; with format 1 nothing happens when saving finishes.
    ''' </summary>
    Private Sub fCollect_SavingFinished(ByRef lSessionID As Integer) Handles fCollect.SavingFinished
        If m_oSes.bEnableBackgroundCollection And UI.iDefaultSaveFormat <> 1 Then
            frmDigiLab.StartBackgroundConverting(lSessionID)
        End If
    End Sub

    ''' <summary>
    ''' Unlike SavingFinished, this ignores UI.iDefaultSaveFormat and depends only on
    ''' bEnableBackgroundCollection.
    ''' </summary>
    Private Sub fCollect_UserSelectedTheFormat(ByRef lSessionID As Integer) Handles fCollect.UserSelectedTheFormat
        If m_oSes.bEnableBackgroundCollection Then
            frmDigiLab.StartBackgroundConverting(lSessionID)
        End If
    End Sub

#End Region

#Region "fCollectFake"

    ''' <summary>
    ''' Cancel sets both flags, so m_bCollectClose ends up the same as after OK or Play.
    ''' </summary>
    Private Sub fCollectFake_CancelPressed() Handles fCollectFake.CancelPressed
        m_bCollectFakeClose = True
        m_bCollectClose = True
    End Sub

    ''' <summary>
    ''' The pressed ID is always kept in m_lCollectFakeCommand. m_bCollectClose is cleared first, so
    ''' only buttons 0 and 3 leave it True. An ID other than 0, 3 or 4 changes only these flags.
    ''' </summary>
    Private Sub fCollectFake_FakeButtonPressed( _
                ByRef iButtonID As Integer) Handles fCollectFake.FakeButtonPressed

        m_bCollectFakeClose = True
        m_lCollectFakeCommand = iButtonID

        m_bCollectClose = False

        Select Case iButtonID
            ' OK and Play re-enable both forms and reset the pause button before hiding the
            ' collect form.
            Case 0, 3
                ' OK
                ' Play
                m_bCollectClose = True

                frmDigiLab.Enabled = True
                Me.Enabled = True

                UpdateActivityButton(picPause, 0, False)
                ShowCollectForm(False, False)
            ' m_bCollectFakeType chooses between cancelling the session in place and the full
            ' exit-session path.
            Case 4
                ' Yes
                m_bCollectClose = False

                If m_bCollectFakeType Then
                    ' Reset Start-Pause button
                    UpdateActivityButton(picStart, 0, False)

                    ' Both branches make the same call, so the activity type makes no difference
                    ' to the pause button here.
                    If m_oSes.ActivityType = LAB_TYPE.LANGUAGE_LAB Or m_oSes.ActivityType = LAB_TYPE.LANGUAGE_LAB_PRO Then
                        UpdateActivityButton(picPause, 0, False)
                    Else
                        UpdateActivityButton(picPause, 0, False)
                    End If

                    ' The end button gets state 2, while start and pause get state 0.
                    UpdateActivityButton(picEnd, 2, False)

                    SetSessionState(SES_STAT.SES_CANCELLED, False, False, "", "")

                Else
                    exitSessionPressed()
                End If
        End Select
    End Sub

#End Region

#Region "fCopyBG"

    ''' <summary>
    ''' Only raises m_bCopyBGFinished; nothing else is done here when the copy completes.
    ''' </summary>
    Private Sub fCopyBG_CopyFinished() Handles fCopyBG.CopyFinished
        m_bCopyBGFinished = True
    End Sub

#End Region

#Region "fExitSession"

    ''' <summary>
    ''' Only button 0 confirms the exit; every other ID, cancel included, leaves m_bExitSession
    ''' False.
    ''' </summary>
    Private Sub fExitSession_ButtonPressed( _
                ByRef iButtonID As Short) Handles fExitSession.ButtonPressed

        If iButtonID = 0 Then
            m_bExitSession = True
        Else
            m_bExitSession = False
        End If
        fExitSession.Close()
        ' Brings this form forward again once the confirmation dialog has closed.
        Me.BringToFront()
    End Sub

#End Region

#Region "fFileFolder"

    Private Sub fFileFolder_ButtonPressed( _
              ByRef sTargetName As String, _
              ByRef lTargetType As Integer) Handles fFileFolder.ButtonPressed

        ' Val reads the leading numeric part of the text and gives 0 for text that does not start
        ' with a number, so "2.5" gives 1500 and "abc" gives 0. CInt rounds the product to an
        ' Integer.
        UI.lFixedFileLength = CInt(Val(sTargetName) * 600)
    End Sub

#End Region

#Region "fFileSelection"

    Private Sub fFileSelection_FileSelected( _
                ByRef sFileName As String) Handles fFileSelection.FileSelected

        ' The dialog is closed without sFileName being used here.
        fFileSelection.Close()
    End Sub

    Private Sub fFileSelection_WindowLoaded() Handles fFileSelection.WindowLoaded
        ' The file selection begins only after the dialog window reports that it has loaded.
        fFileSelection.SelectFile()
    End Sub

#End Region

#Region "fFolderSelection"

    Private Sub fFolderSelection_FolderSelected( _
                ByRef sFolder As String) Handles fFolderSelection.FolderSelected

        Me.BringToFront()
    End Sub

#End Region

#Region "fInputBox"

    Private Sub fInputBox_ButtonPressed( _
                ByRef iButtonID As Short) Handles fInputbox.ButtonPressed

        ' sLast, sLastID and lNewSessionID are ByRef outputs of GetStringValueFromIniFile;
        ' lNewSessionID falls back to 1 whenever a read fails.
        Dim sLast As String = ""
        Dim dLastDay As String
        Dim sLastID As String
        Dim lNewSessionID As Integer
        Dim lSesNumInHour As Short

        ' A code is accepted only for button 0 with exactly 8 characters. For a 7-character entry
        ' nothing is stored, but the dialog still closes below.
        If iButtonID = 0 And Len(fInputbox.StrValue) = 8 Then
            m_sGEPTCode = fInputbox.StrValue

            ' The session number goes up only when the code matches the stored one and the stored
            ' date is less than 48 apart from today. Any mismatch, any failed read or a gap of 48
            ' or more starts again at 1.
            If GetStringValueFromIniFile("Lab\Lab100\Settings", "GeptLastID", sLastID, True) Then

                If m_sGEPTCode = sLastID Then 'If same id, check time difference and incerease the current session number
                    If GetStringValueFromIniFile("Lab\Lab100\Settings", "GeptLastDateTime", sLast, True) Then

                        ' dLastDay holds today's date string, which is compared with the stored
                        ' sLast.
                        dLastDay = DateTime_Convert_Date_To_String(Now(), False)
                        lSesNumInHour = DateTime_DateDiff_StringDate(dLastDay, sLast)
                        If lSesNumInHour >= 48 Then
                            lNewSessionID = 1
                        Else
                            'Increment number of sessions
                            If GetStringValueFromIniFile("Lab\Lab100\Settings", "GeptLastSessionID", lNewSessionID, True) Then
                                ' The number wraps from 99 to 1, so 98 becomes 99 and 99 becomes
                                ' 1, and it always fits two digits.
                                If lNewSessionID < 99 Then
                                    lNewSessionID = lNewSessionID + 1
                                Else
                                    'In theory should not be bigger tham 99
                                    lNewSessionID = 1
                                End If
                            Else
                                lNewSessionID = 1
                            End If
                        End If
                    Else
                        lNewSessionID = 1
                    End If
                Else
                    lNewSessionID = 1
                End If
            Else
                lNewSessionID = 1
            End If

            ' Left-pads to two characters: 7 gives "07" and 12 gives "12".
            m_lGEPTSessionNum = Strings.Right("0" & lNewSessionID, 2)
            If Not SetValueToIniFile("Lab\Lab100\Settings", "GeptLastID", m_sGEPTCode, True) Then
                MsgBox("Registry error! GEPT code write", MsgBoxStyle.Critical)
            End If
            If Not SetValueToIniFile("Lab\Lab100\Settings", "GeptLastSessionID", lNewSessionID, True) Then
                MsgBox("Registry error! GEPT session code write", MsgBoxStyle.Critical)
            End If
            ' The date is written only when numbering restarts at 1. The 48 gap is therefore
            ' counted from the first session of the run, not from the latest one.
            If lNewSessionID = 1 Then
                If Not SetValueToIniFile("Lab\Lab100\Settings", "GeptLastDateTime", DateTime_Convert_Date_To_String(Now(), False), True) Then
                    MsgBox("Registry error! GEPT last time write", MsgBoxStyle.Critical)
                End If
            End If

            ' The source combo is locked once a valid code has been accepted.
            EnableComboControls(txtSourceCombo, False)
        End If

        ' Cancel clears the code. Button 0 with the wrong length keeps whatever code was stored
        ' before.
        If iButtonID = 1 Then
            m_sGEPTCode = ""
        End If

        ' The dialog closes for every button ID.
        fInputbox.Close()
    End Sub

    Private Sub fInputBoxSchoolData_ButtonPressed(ByRef iButtonID As Short) Handles fInputBoxSchoolData.ButtonPressed
        If iButtonID = 0 Then
            ' On OK, if either field is blank after trimming, the handler returns before Close, so
            ' the dialog stays open. The stored values are not trimmed.
            If Trim$(fInputBoxSchoolData.StrValue) = "" Or Trim$(fInputBoxSchoolData.StrValue2) = "" Then Exit Sub
            TEM8_UNINAME = fInputBoxSchoolData.StrValue
            TEM8_EXAMNUM = fInputBoxSchoolData.StrValue2
        End If
        fInputBoxSchoolData.Close()
    End Sub

#End Region

#Region "fKeepExisting"

    Private Sub fKeepExisting_ButtonPressed( _
                ByRef iButtonID As Short) Handles fKeepExisting.ButtonPressed

        ' Only button 0 keeps the existing data; every other ID sets False.
        If iButtonID = 0 Then
            m_bKeepExisting = True
        Else
            m_bKeepExisting = False
        End If
        fKeepExisting.Close()
    End Sub

#End Region

#Region "fLoadSaveGoupingInfo"

    Private Sub fLoadSaveGoupingInfo_ButtonPressed( _
                ByRef iButtonID As Short) Handles fLoadSaveGoupingInfo.ButtonPressed

        ' Only button 0 sets the grouping-info flag; every other ID clears it.
        If iButtonID = 0 Then
            m_bLoadSaveGroupingInfo = True
        Else
            m_bLoadSaveGroupingInfo = False
        End If
        fLoadSaveGoupingInfo.Close()
    End Sub

#End Region

#Region "fMess"

    Private Sub fMess_ButtonPressed( _
                ByRef iButtonID As Short) Handles fMess.ButtonPressed

        fMess.Close()
        ' The reference is cleared, so the next use of fMess needs a new instance.
        fMess = Nothing
    End Sub

#End Region

#Region "fMessage"

    Private Sub fMessage_ButtonPressed( _
                ByRef iButtonID As Short) Handles fMessage.ButtonPressed

        ' The dialog is closed before the result is recorded. IDs other than 0 and 1 leave
        ' m_bOKButtonPressed as it was.
        fMessage.Close()
        Select Case iButtonID
            Case 0
                'OK
                m_bOKButtonPressed = True
            Case 1
                'CANCEL/NO
                m_bOKButtonPressed = False
        End Select
    End Sub

#End Region

#Region "fNotEnoughAnswers"

    Private Sub fNotEnoughAnswers_ButtonPressed(ByRef iButtonID As Short) Handles fNotEnoughAnswers.ButtonPressed
        fNotEnoughAnswers.Close()
        ' Repaints the method area that the closed dialog was covering.
        picMethodArea.Refresh()
    End Sub

#End Region

#Region "frmTMethod"

    Private Sub frmTMethod_Activated(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' The monitor panel is unloaded on activation only when all-call, session call,
        ' screen-to-students, model student, teacher pair and teacher on air are all inactive.
        If Not UI.bAllCallConnected And Not m_bSessionCallConnected And Not UI.bScreenToStudentsActive And Not UI.bIsModelStudentOn Then
            If Not bIsTeacherPair And Not IsTeacherOnTheAir() Then
                frmDigiLab.fMonitorPanel_UnloadWindow()
            End If
        End If
    End Sub

    Private Sub frmTMethod_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and written back unchanged at the end, so closing is never stopped by
        ' this handler.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Dim oControl As Object

        ' Each child window registered under this form's ID in a UI collection is unregistered
        ' first and then closed and disposed, so other code no longer finds it.
        If KeyExistsInCollection(CStr(m_ID), UI.cSourceControlWindows, m_lErrCode) Then
            UI.cSourceControlWindows.Remove(CStr(m_ID))
            fSourceControls.Close()
            If Not fSourceControls Is Nothing Then fSourceControls.Dispose()
            fSourceControls = Nothing
        End If

        ' The CD player window is closed and its CD is closed before the form is disposed.
        If KeyExistsInCollection(CStr(m_ID), UI.cCDPlayerWindows, m_lErrCode) Then
            UI.cCDPlayerWindows.Remove(CStr(m_ID))
            If Not fCDPlayer Is Nothing Then
                fCDPlayer.Close()
                fCDPlayer.CloseCD()
                fCDPlayer.Dispose()
            End If
            fCDPlayer = Nothing
        End If

        If KeyExistsInCollection(CStr(m_ID), UI.cGraphWindows, m_lErrCode) Then
            UI.cGraphWindows.Remove(CStr(m_ID))
            fGraph.Close()
            If Not fGraph Is Nothing Then fGraph.Dispose()
            fGraph = Nothing
        End If

        If KeyExistsInCollection(CStr(m_ID), UI.cReportWindows, m_lErrCode) Then
            UI.cReportWindows.Remove(CStr(m_ID))
            fReport.Close()
            If Not fReport Is Nothing Then fReport.Dispose()
            fReport = Nothing
        End If

        ' These are disposed whether or not they were registered. fSourceControls was already set
        ' to Nothing above if it was registered, so its check here then skips it.
        If Not fActivityMenu Is Nothing Then fActivityMenu.Dispose()
        fActivityMenu = Nothing
        If Not fSourceMenu Is Nothing Then fSourceMenu.Dispose()
        fSourceMenu = Nothing
        If Not fSourceControls Is Nothing Then fSourceControls.Dispose()
        fSourceControls = Nothing

        ' Only PictureBox and Lab100PicButton children are handled. A PictureBox is walked
        ' recursively before it is disposed. Once it is set to Nothing, the Lab100PicButton test
        ' below is False for it.
        For Each oControl In Me.Controls
            If TypeOf oControl Is PictureBox Then
                DisposeLab100ButtonsFromControlsCollection(oControl)
                oControl.Dispose()
                oControl = Nothing
            End If
            If TypeOf oControl Is Lab100PicButton Then
                oControl.FreeMemory()
                oControl.Dispose()
                oControl = Nothing
            End If
        Next
        oControl = Nothing

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Recursive walk: each Lab100PicButton frees its memory and is then disposed. Each PictureBox
    ''' is searched before it is disposed, so nested buttons are freed before their containers.
    ''' </summary>
    Private Sub DisposeLab100ButtonsFromControlsCollection(ByVal oControl As Object)
        Dim oSubControl As Object

        For Each oSubControl In oControl.Controls
            If TypeOf oSubControl Is Lab100PicButton Then
                oSubControl.FreeMemory()
                oSubControl.Dispose()
                oSubControl = Nothing
            End If
            If TypeOf oSubControl Is PictureBox Then
                DisposeLab100ButtonsFromControlsCollection(oSubControl)
                oSubControl.Dispose()
                oSubControl = Nothing
            End If
        Next
        oSubControl = Nothing
    End Sub

#End Region

#Region "fMessageMediaError"

    Private Sub fMessageMediaError_ButtonPressed(ByRef iButtonID As Short) Handles fMessageMediaError.ButtonPressed
        fMessageMediaError.Close()
    End Sub

#End Region

#Region "fr*"

    ''' <summary>
    ''' Pointer movement over the boolean frame clears any answer-button highlight.
    ''' </summary>
    Private Sub frBoolean_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frBoolean.MouseMove
        UnHilitAnswerButtons()
    End Sub

    ''' <summary>
    ''' A mouse press on the numeric frame also clears the answer-button highlight.
    ''' </summary>
    Private Sub frNumeric_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frNumeric.MouseDown
        UnHilitAnswerButtons()
    End Sub

#End Region

#Region "fSaveGrading"

    Private Sub fSaveGrading_ButtonPressed(ByRef iButtonID As Short) Handles fSaveGrading.ButtonPressed
        Dim oStd As clsStudent
        ' A fresh report form is created for each press and is closed on every path out of this
        ' handler.
        Dim oReport As New frmReport

        ' Button 2 only raises the cancel flag and closes the dialog; no grades are saved or
        ' cleared.
        If iButtonID = 2 Then
            m_bCancelPressedInSaveGradingWarningDialog = True

            oReport.Close()
            oReport = Nothing

            fSaveGrading.Close()
        Else
            ' Button 0 saves a grade report first. If the save fails, the handler returns with the
            ' dialog still open and the grades unchanged. Any other ID clears the grades without
            ' saving.
            If iButtonID = 0 Then
                With oReport
                    .ID = 0
                    .ReportType = frmReport.REPORT_TYPE.GRADE

                    .SaveGradeReport()
                End With
                If Not oReport.bSaved Then
                    oReport.Close()
                    oReport = Nothing
                    Exit Sub
                End If
            End If

            ' Clears grades for students whose session matches this form's m_ID. An m_ID of 0 or
            ' 99 clears every group member. Only the value for the current frmGrade.GradeType is
            ' reset to 0.
            For Each oStd In GROUP.cGroupMembers
                If oStd.lSessionID = m_ID Or m_ID = 0 Or m_ID = 99 Then
                    oStd.GradeComment = Nothing
                    oStd.GradeValue(frmGrade.GradeType) = 0
                End If
            Next oStd
            oStd = Nothing

            oReport.Close()
            oReport = Nothing

            fSaveGrading.Close()
        End If
    End Sub

#End Region

#Region "fSourceControls"

    ''' <summary>
    ''' Acts only while a source-controls window is registered under this form's ID. Because the
    ''' registration is removed at the end, a second call does nothing.
    ''' </summary>
    Public Sub DisableSourceControls()
        If KeyExistsInCollection(CStr(m_ID), UI.cSourceControlWindows, m_lErrCode) Then
            fSourceControls.Close()
            fSourceControls = Nothing

            ucBtnFileOptions.Enabled = True

            picMethodArea.Refresh()

            UI.cSourceControlWindows.Remove(CStr(m_ID))
        End If
    End Sub

    ''' <summary>
    ''' Same teardown as DisableSourceControls, but with no registration check, and frmDigiLab is
    ''' brought forward first.
    ''' </summary>
    Private Sub fSourceControls_MenuHide() Handles fSourceControls.MenuHide
        frmDigiLab.BringToFront()

        fSourceControls.Close()
        fSourceControls = Nothing

        ucBtnFileOptions.Enabled = True

        picMethodArea.Refresh()

        UI.cSourceControlWindows.Remove(CStr(m_ID))
    End Sub

#End Region

#Region "fSourceMenu"

    Private Sub fSourceMenu_MenuClick( _
                ByRef lIndex As Integer, _
                ByRef sMenukey As String, _
                ByRef sMenuText As String) Handles fSourceMenu.MenuClick

        Dim sConfigName As String

        ' Index 0 is ignored and none of the last-selection fields change.
        If lIndex = 0 Then
            Exit Sub
        End If

        ' The selection is remembered before the connection test, so these fields record the
        ' attempt even when the source is not connected.
        m_lLastSourceMenu_lIndex = lIndex
        m_lLastSourceMenu_sMenukey = sMenukey
        m_lLastSourceMenu_sMenuText = sMenuText

        txtSourceCombo.Text = Space(2) & sMenuText

        ' The menu index maps to a configuration name, and that name is then used to look up the
        ' source in UI.cProgramSources.
        sConfigName = UI.cProgramSourceList(lIndex)

        m_lLastSourceMenu_sConfigName = sConfigName

        If UI.cProgramSources(sConfigName).bConnected Then
            SetAudioType(lIndex, sMenuText, "")
        Else
            ' When the source is not connected, SetAudioType is skipped and the combo text goes
            ' back to the session's current source alias.
            frmDigiLab.ShowSourceNotConnectedWindow(sMenuText)

            txtSourceCombo.Text = Space(2) & m_oSes.ProgSourceAliasName
        End If
    End Sub

    Private Sub fSourceMenu_MenuHide() Handles fSourceMenu.MenuHide
        frmDigiLab.BringToFront()

        m_bSourceMenuVisible = False

        ' Marks the menu as hidden and puts back the closed drop-down image, index 0.
        picSourceDD.Image = frmDigiLab.imgDD(0).Image
        picMethodArea.Refresh()
    End Sub

#End Region

#Region "fTimeMessage"

    Private Sub fTimeMessage_ButtonPressed( _
                ByRef iButtonID As Short) Handles fTimeMessage.ButtonPressed

        If iButtonID = 0 Then
            ' Only button 0 extends the time. The value is scaled by 600, so 5 is passed as 3000.
            ' A non-zero return shows the DLL error window with the value and the session ID.
            m_lRetVal = smTapeExtend(fTimeMessage.timeValue_Renamed * 60 * 10, m_oSes.lSessionID)
            If m_lRetVal <> 0 Then
                frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smTapeExtend(" & fTimeMessage.timeValue_Renamed & "," & m_oSes.lSessionID & ")" & ERR_CANNOT_CONTINUE, False, "")
            End If
        End If

        ' The dialog closes whatever button was pressed.
        fTimeMessage.Close()
    End Sub

#End Region

#Region "imgGroupScroll*"

    Private Sub imgGroupScrollDown_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgGroupScrollDown.MouseDown
        ' Only the left button acts. It shows the pressed arrow image, changes the group size by
        ' one step at once, and starts the repeat timer. Tag is 2 here and 0 on the up arrow,
        ' which tells the two arrows apart.
        If eventArgs.Button = MouseButtons.Left Then
            imgGroupScrollDown.Image = frmDigiLab.imgScrollArrowDown(1).Image
            UpdateGroupSize(-1)

            timerGroupScroll.Enabled = True
            timerGroupScroll.Tag = CShort(2)
        End If
    End Sub

    Private Sub imgGroupScrollDown_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgGroupScrollDown.MouseUp
        ' Releasing the left button restores the normal arrow image and stops the repeat.
        If eventArgs.Button = MouseButtons.Left Then
            imgGroupScrollDown.Image = frmDigiLab.imgScrollArrowDown(0).Image
            timerGroupScroll.Enabled = False
        End If
    End Sub

    Private Sub imgGroupScrollUp_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgGroupScrollUp.MouseDown
        ' The up arrow mirrors the down arrow with a step of +1 and Tag 0.
        If eventArgs.Button = MouseButtons.Left Then
            imgGroupScrollUp.Image = frmDigiLab.imgScrollArrowUp(1).Image
            UpdateGroupSize(1)

            timerGroupScroll.Enabled = True
            timerGroupScroll.Tag = CShort(0)
        End If
    End Sub

    Private Sub imgGroupScrollUp_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgGroupScrollUp.MouseUp
        If eventArgs.Button = MouseButtons.Left Then
            imgGroupScrollUp.Image = frmDigiLab.imgScrollArrowUp(0).Image
            timerGroupScroll.Enabled = False
        End If
    End Sub

#End Region

#Region "imgGroupScroll*AP"

    Private Sub imgGroupScrollDownAP_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgGroupScrollDownAP.MouseDown
        ' The AP arrows use their own timer and UpdateGroupSizeAP, with the same +1 and -1 steps
        ' and Tag values of 0 and 2.
        If eventArgs.Button = MouseButtons.Left Then
            imgGroupScrollDownAP.Image = frmDigiLab.imgScrollArrowDown(1).Image
            UpdateGroupSizeAP(-1)

            timerGroupScrollAP.Enabled = True
            timerGroupScrollAP.Tag = CShort(2)
        End If
    End Sub

    Private Sub imgGroupScrollDownAP_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgGroupScrollDownAP.MouseUp
        If eventArgs.Button = MouseButtons.Left Then
            imgGroupScrollDownAP.Image = frmDigiLab.imgScrollArrowDown(0).Image
            timerGroupScrollAP.Enabled = False
        End If
    End Sub

    Private Sub imgGroupScrollUpAP_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgGroupScrollUpAP.MouseDown
        If eventArgs.Button = MouseButtons.Left Then
            imgGroupScrollUpAP.Image = frmDigiLab.imgScrollArrowUp(1).Image
            UpdateGroupSizeAP(1)

            timerGroupScrollAP.Enabled = True
            timerGroupScrollAP.Tag = CShort(0)
        End If
    End Sub

    Private Sub imgGroupScrollUpAP_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgGroupScrollUpAP.MouseUp
        If eventArgs.Button = MouseButtons.Left Then
            imgGroupScrollUpAP.Image = frmDigiLab.imgScrollArrowUp(0).Image
            timerGroupScrollAP.Enabled = False
        End If
    End Sub

#End Region

#Region "imgQuizScroll*"

    Private Sub imgQuizScrollDown_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgQuizScrollDown.MouseDown
        ' The quiz-count arrows follow the same pattern: one step immediately, then
        ' timerQuizScroll repeats until MouseUp.
        If eventArgs.Button = MouseButtons.Left Then
            imgQuizScrollDown.Image = frmDigiLab.imgScrollArrowDown(1).Image
            UpdateQuizCount(-1)

            timerQuizScroll.Enabled = True
            timerQuizScroll.Tag = CShort(2)
        End If
    End Sub

    Private Sub imgQuizScrollDown_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgQuizScrollDown.MouseUp
        If eventArgs.Button = MouseButtons.Left Then
            imgQuizScrollDown.Image = frmDigiLab.imgScrollArrowDown(0).Image
            timerQuizScroll.Enabled = False
        End If
    End Sub

    Private Sub imgQuizScrollUp_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgQuizScrollUp.MouseDown
        If eventArgs.Button = MouseButtons.Left Then
            imgQuizScrollUp.Image = frmDigiLab.imgScrollArrowUp(1).Image
            UpdateQuizCount(1)

            timerQuizScroll.Enabled = True
            timerQuizScroll.Tag = CShort(0)
        End If
    End Sub

    Private Sub imgQuizScrollUp_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgQuizScrollUp.MouseUp
        If eventArgs.Button = MouseButtons.Left Then
            imgQuizScrollUp.Image = frmDigiLab.imgScrollArrowUp(0).Image
            timerQuizScroll.Enabled = False
        End If
    End Sub

#End Region

#Region "lbl*"

    Private Sub lblActivity_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblActivity.MouseMove
        SetButtonHilit(picCommonControls)
    End Sub

    Private Sub lblAnswer_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAnswer.MouseDown
        ' The answer labels act like a radio group. Every other label goes back to the dark
        ' colours with Tag 0, and the pressed one gets the amber colours with Tag 1.
        Dim Index As Short = lblAnswer.GetIndex(eventSender)
        Dim i As Integer

        With lblAnswer(Index)
            For i = 0 To lblAnswer.UBound
                If i <> Index Then
                    lblAnswer(i).BackColor = ColorTranslator.FromOle(RGB(46, 51, 56))
                    lblAnswer(i).ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
                    lblAnswer(i).Tag = CShort(0)
                End If
            Next i
            .BackColor = ColorTranslator.FromOle(RGB(212, 144, 20))
            .ForeColor = ColorTranslator.FromOle(RGB(36, 26, 23))
            .Tag = CShort(1)
        End With

        ' CheckAnswers receives the 1-based position as text, so label 0 sends "1".
        CheckAnswers(CStr(Index + 1))
    End Sub

    Private Sub lblAnswer_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAnswer.MouseMove
        Dim Index As Short = lblAnswer.GetIndex(eventSender)
        ' Highlights are cleared first. Then a selected label (Tag 1) shows the pink hover colour
        ' and an unselected one shows the lighter grey.
        UnHilitAnswerButtons()

        With lblAnswer(Index)
            If Val(.Tag) = 1 Then
                .BackColor = ColorTranslator.FromOle(RGB(255, 160, 160))
                .ForeColor = ColorTranslator.FromOle(RGB(36, 26, 23))
            Else
                .BackColor = ColorTranslator.FromOle(RGB(83, 85, 88))
                .ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
            End If
        End With
    End Sub

    Private Sub lblAnsweringTime_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAnsweringTime.MouseMove
        SetButtonHilit(picQuiz)
    End Sub

    Private Sub lblAPCollect_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAPCollect.MouseDown
        ' Each AP label forwards its press to its picture button and passes the picture box as
        ' sender, so that handler sees the same sender as a click on the box itself.
        picAPCollect_MouseDown(picAPCollect, eventArgs)
    End Sub

    Private Sub lblAPCollect_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAPCollect.MouseMove
        ' Hovering an AP label highlights its picture button; the same holds for each label below.
        SetButtonHilit(picAPCollect)
    End Sub

    Private Sub lblAPOnOff_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAPOnOff.MouseDown
        picAPOnOff_MouseDown(picAPOnOff, eventArgs)
    End Sub

    Private Sub lblAPOnOff_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAPOnOff.MouseMove
        SetButtonHilit(picAPOnOff)
    End Sub

    Private Sub lblAPRecord_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAPRecord.MouseDown
        picAPRecord_MouseDown(picAPRecord, eventArgs)
    End Sub

    Private Sub lblAPRecord_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAPRecord.MouseMove
        SetButtonHilit(picAPRecord)
    End Sub

    Private Sub lblAPReplay_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAPReplay.MouseDown
        picAPReplay_MouseDown(picAPReplay, eventArgs)
    End Sub

    Private Sub lblAPReplay_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAPReplay.MouseMove
        SetButtonHilit(picAPReplay)
    End Sub

    Private Sub lblAPSample_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAPSample.MouseDown
        picAPSample_MouseDown(picAPSample, eventArgs)
    End Sub

    Private Sub lblAPSample_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAPSample.MouseMove
        SetButtonHilit(picAPSample)
    End Sub

    Private Sub lblAPStart_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAPStart.MouseDown
        picAPStart_MouseDown(picAPStart, eventArgs)
    End Sub

    Private Sub lblAPStart_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAPStart.MouseMove
        SetButtonHilit(picAPStart)
    End Sub

    Private Sub lblAPStop_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAPStop.MouseDown
        picAPStop_MouseDown(picAPStop, eventArgs)
    End Sub

    Private Sub lblAPStop_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAPStop.MouseMove
        SetButtonHilit(picAPStop)
    End Sub

    Private Sub lblFixed_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblFixed.MouseMove
        ' The fixed label highlights the whole pairing-controls container rather than a single
        ' button.
        SetButtonHilit(picPairingControls)
    End Sub

#End Region

End Class
