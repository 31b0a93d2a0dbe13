' Runs the student recorder control panel: bookmark lights, recorder transport and volume buttons,
' teacher call, auto-monitor cycling and the intercom toggle. Each bookmark image keeps its visual
' state in Tag, and that Tag is used as an index into the image arrays: 0 shows off, 1 pressed, 2
' set, and 4 marks a locked bookmark that ignores clicks. Mouse-down handlers only draw the
' pressed look. Mouse-up handlers make the sm* calls, update m_oStud and redraw. Two timers work
' alongside them: timerVolSet repeats ChangeVolume while a volume button is held, and
' timerScreenUpdate refreshes the LCD during play, rewind and fast-forward.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmStudRecControls
	Inherits System.Windows.Forms.Form

    'Student Recorder Controls are loaded in code...this event only happens once.
    Private Sub LoadVolumeControls()
        Dim i As Integer

        ' When the left array's upper bound already equals imgVol's, the copies were made on an
        ' earlier call, so a second call does nothing.
        If imgVolLeft.UBound = imgVol.UBound Then
            Exit Sub
        End If

        ' Index 0 is never loaded here, so element 0 must already exist in each array; only
        ' elements 1 to UBound are created and given imgVol's pictures.
        For i = 1 To imgVol.UBound()
            imgVolLeft.Load(i)
            imgVolRight.Load(i)
            imgVolLeft(i).Image = imgVol(i).Image
            imgVolRight(i).Image = imgVol(i).Image
        Next i

    End Sub

    ''' <summary>
    ''' Moves the volume one step and clamps it to the range -1 to 10. For example, 10 going up
    ''' stays 10, -1 going down stays -1, and 3 going down gives 2.
    ''' </summary>
    Private Function GetNewVol(ByVal lOldVal As Integer, ByVal bIncrease As Boolean) As Integer

        Dim lNewval As Integer
        If bIncrease Then
            lNewval = lOldVal + 1
            If lNewval > 10 Then
                GetNewVol = 10
            Else
                GetNewVol = lNewval
            End If
        Else
            lNewval = lOldVal - 1
            If lNewval < -1 Then
                GetNewVol = -1
            Else
                GetNewVol = lNewval
            End If
        End If

    End Function

    ''' <summary>
    ''' The value lp carries both the bookmark number and the action. Below 256 marks bookmark lp as
    ''' set (Tag 2); 256 or more marks bookmark lp-256 as cleared (Tag 0), so 259 clears bookmark 3.
    ''' A locked state then overrides either result with Tag 4, and the lights are redrawn.
    ''' </summary>
    Public Sub UpdateBookMark(ByRef lp As Integer)

        Dim lValHere As Integer

        With m_oStud
            If lp < 256 Then
                imgBM(lp).Tag = CShort(2)
                lValHere = lp
            Else
                imgBM(lp - 256).Tag = CShort(0)
                lValHere = lp - 256
            End If
            If m_bBookMarksLocked Then imgBM(lValHere).Tag = CShort(4)
        End With

        ShowBMLEDs()

    End Sub

    ''' <summary>
    ''' Repaints every bookmark in m_cBookMarks. Key 0 uses the imgFalse pictures, key 9 the imgTrue
    ''' pictures, and all others imgBMPict. A set bookmark shows picture 3 while its Tag is 1 (held
    ''' down) and picture 2 otherwise, including a locked one. An unset bookmark shows picture 0.
    ''' </summary>
    Public Sub ShowBMLEDs()
        Dim oKey As Integer

        With m_oStud
            For Each oKey In .m_cBookMarks.Keys
                If .m_cBookMarks(oKey).IsSet = True Then
                    Select Case oKey
                        Case 0
                            If Val(imgBM(oKey).Tag) = 1 Then
                                imgBM(oKey).Image = imgFalse(3).Image
                            Else
                                imgBM(oKey).Image = imgFalse(2).Image
                            End If
                        Case 9
                            If Val(imgBM(oKey).Tag) = 1 Then
                                imgBM(oKey).Image = imgTrue(3).Image
                            Else
                                imgBM(oKey).Image = imgTrue(2).Image
                            End If
                        Case Else
                            If Val(imgBM(oKey).Tag) = 1 Then
                                imgBM(oKey).Image = imgBMPict(3).Image
                            Else
                                imgBM(oKey).Image = imgBMPict(2).Image
                            End If
                    End Select
                Else
                    Select Case oKey
                        Case 0
                            imgBM(oKey).Image = imgFalse(0).Image
                        Case 9
                            imgBM(oKey).Image = imgTrue(0).Image
                        Case Else
                            imgBM(oKey).Image = imgBMPict(0).Image
                    End Select
                End If
            Next oKey

            ' Element 10 of imgBM is the teacher-call light and follows bTeacherCall, not the
            ' bookmark collection.
            If .bTeacherCall = True Then
                imgBM(10).Image = imgBMPict(2).Image
            Else
                imgBM(10).Image = imgBMPict(0).Image
            End If
        End With

    End Sub

    Public Sub SetButtonHilit(ByRef cHilitControl As Control)

        ' Comparing by Name skips the repaint when the mouse keeps moving over the control that is
        ' already highlighted.
        If Not m_cLastHilit Is Nothing Then
            If m_cLastHilit.Name = cHilitControl.Name Then
                Exit Sub
            End If
        End If

        'Hilit the control.
        UnhilitControls()
        ' Only these four buttons get a highlight picture. Other controls passed in, such as
        ' txtInterval or lblSec, just clear the existing highlight and become m_cLastHilit.
        ' Intercom and auto-monitor buttons whose ButtonState is True keep their current picture.
        Select Case cHilitControl.Name
            Case "ucBtnIntercom"
                If Not ucBtnIntercom.ButtonState Then ucBtnIntercom.ButtonUpPicture = frmDigiLab.imgBtn3300(1).Image
            Case "ucBtnStartAutomon"
                If Not ucBtnStartAutomon.ButtonState Then ucBtnStartAutomon.ButtonUpPicture = frmDigiLab.imgBtn3300(1).Image
            Case "ucBtnGrade"
                ucBtnGrade.ButtonUpPicture = frmDigiLab.imgBtn1000(1).Image
            Case "ucBtnClose"
                ucBtnClose.ButtonUpPicture = frmDigiLab.imgBtnCloseSes(1).Image
        End Select

        m_cLastHilit = cHilitControl

    End Sub

    Private Sub UnhilitControls()

        ' Picture 0 of each button image array is the normal look and picture 1 the highlighted
        ' look, matching SetButtonHilit.
        If Not ucBtnIntercom.ButtonState Then ucBtnIntercom.ButtonUpPicture = frmDigiLab.imgBtn3300(0).Image
        If Not ucBtnStartAutomon.ButtonState Then ucBtnStartAutomon.ButtonUpPicture = frmDigiLab.imgBtn3300(0).Image
        ucBtnGrade.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
        ucBtnClose.ButtonUpPicture = frmDigiLab.imgBtnCloseSes(0).Image

    End Sub

    ''' <summary>
    ''' A left press only gives immediate feedback by setting Tag 1 and the pressed picture; the
    ''' bookmark is committed in MouseUp. Indexes 0 to 9 are bookmarks and index 10 is teacher call.
    ''' The checks here match MouseUp, so a press that MouseUp would reject never shows as pressed.
    ''' </summary>
    Private Sub imgBM_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgBM.MouseDown

        Dim index As Short = imgBM.GetIndex(eventSender)

        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            If Val(imgBM(index).Tag) = 4 Then Exit Sub
            If index < 10 Then
                If m_bStudRecorderLocked Then
                    ' While the recorder is locked, a bookmark that is already set cannot be
                    ' changed.
                    If m_oStud.m_cBookMarks(index).IsSet Then Exit Sub
                End If
                ' In erase mode only a set bookmark can be pressed, since there is nothing to
                ' erase on an unset one.
                If m_bErasePressed And Not m_oStud.m_cBookMarks(index).IsSet Then Exit Sub

                imgBM(index).Tag = CShort(1)
                Select Case index
                    Case 0
                        ' Tag was just set to 1, so this selects picture 1, the pressed look, from
                        ' the array for that position.
                        imgBM(index).Image = imgFalse(CShort(VB.Val(imgBM(index).Tag))).Image
                    Case 9
                        imgBM(index).Image = imgTrue(CShort(VB.Val(imgBM(index).Tag))).Image
                    Case Else
                        imgBM(index).Image = imgBMPict(CShort(VB.Val(imgBM(index).Tag))).Image
                End Select
            Else
                imgBM(index).Tag = CShort(1)
                imgBM(index).Image = imgBMPict(CShort(VB.Val(imgBM(index).Tag))).Image

            End If


        End If

    End Sub

    ''' <summary>
    ''' Previews whether a click would be accepted by switching the cursor between Hand and No,
    ''' using the same lock and erase rules as MouseUp. The erase-mode test applies only while Tag
    ''' is 0. The teacher-call image (index 10) keeps whatever cursor it has.
    ''' </summary>
    Private Sub imgBM_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgBM.MouseMove

        Dim index As Short = imgBM.GetIndex(eventSender)

        If Val(imgBM(index).Tag) = 4 Then Exit Sub

        If index < 10 Then
            If m_bErasePressed And Val(imgBM(index).Tag) = 0 Then
                If Not m_bStudRecorderLocked And m_oStud.m_cBookMarks(index).IsSet Then
                    imgBM(index).Cursor = System.Windows.Forms.Cursors.Hand
                Else
                    imgBM(index).Cursor = System.Windows.Forms.Cursors.No
                End If
            Else
                If m_bStudRecorderLocked Then
                    If m_oStud.m_cBookMarks(index).IsSet Then
                        imgBM(index).Cursor = System.Windows.Forms.Cursors.No
                    Else
                        imgBM(index).Cursor = System.Windows.Forms.Cursors.Hand
                    End If
                Else
                    imgBM(index).Cursor = System.Windows.Forms.Cursors.Hand
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Commits a left click. In erase mode, smSetBookmark with a last argument of 1 clears a set
    ''' bookmark, turns erase mode off and sets Tag 0. Otherwise, a last argument of 0 sets the
    ''' bookmark and Tag becomes 2. A nonzero return only shows an error window; the Tag and picture
    ''' are still updated.
    ''' </summary>
    Private Sub imgBM_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgBM.MouseUp

        Dim index As Short = imgBM.GetIndex(eventSender)
        Dim bAllowed As Boolean

        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            If index < 10 Then
                If Val(imgBM(index).Tag) = 4 Then Exit Sub

                If m_bStudRecorderLocked Then
                    If m_oStud.m_cBookMarks(index).IsSet Then Exit Sub
                End If
                If m_bErasePressed And Not m_oStud.m_cBookMarks(index).IsSet Then Exit Sub

                If m_bErasePressed Then
                    APPLOG.WriteLine("-> smSetBookmark(" & CStr(0) & "," & m_oStud.lStudentID & "," & index & "," & 1 & ")")
                    m_lRetVal = smSetBookmark(0, m_oStud.lStudentID, index, 1)
                    If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetBookmark(" & CStr(0) & "," & m_oStud.lStudentID & "," & index & "," & 1 & ")" & ERR_CANNOT_CONTINUE, False, "")
                    ' Erasing is a one-shot mode: after one bookmark is erased, the erase button
                    ' picture and flag are reset, so the next click sets bookmarks again.
                    imgRecBtn(1).Image = imgErase(0).Image
                    m_bErasePressed = False
                    imgBM(index).Tag = CShort(0)
                Else
                    If m_bStudRecorderLocked Then
                        If Not m_oStud.m_cBookMarks(index).IsSet Then bAllowed = True
                    Else
                        bAllowed = True
                    End If
                    If bAllowed Then
                        APPLOG.WriteLine("-> smSetBookmark(" & CStr(0) & "," & m_oStud.lStudentID & "," & index & "," & 0 & ")")
                        m_lRetVal = smSetBookmark(0, m_oStud.lStudentID, index, 0)
                        If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetBookmark(" & CStr(0) & "," & m_oStud.lStudentID & "," & index & "," & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")
                        imgBM(index).Tag = CShort(2)

                    End If
                End If
                ' Tag now holds 0 or 2 and is used directly as the picture index, so the bookmark
                ' shows as off or set.
                Select Case index
                    Case 0
                        imgBM(index).Image = imgFalse(CShort(VB.Val(imgBM(index).Tag))).Image
                    Case 9
                        imgBM(index).Image = imgTrue(CShort(VB.Val(imgBM(index).Tag))).Image
                    Case Else
                        imgBM(index).Image = imgBMPict(CShort(VB.Val(imgBM(index).Tag))).Image
                End Select
            Else
                ' Teacher call toggles: it sends 0 when the call is active and 1 when it is not,
                ' then flips bTeacherCall. The linked controls, the light at element 10 and every
                ' student icon (argument -1) are refreshed to match.
                If m_oStud.bTeacherCall Then
                    APPLOG.WriteLine("-> smTeacherCall(" & m_oStud.lStudentID & "," & 0 & ")")
                    m_lRetVal = smTeacherCall(m_oStud.lStudentID, 0)
                    If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smTeacherCall(" & m_oStud.lStudentID & "," & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")
                    m_oStud.bTeacherCall = False
                Else
                    APPLOG.WriteLine("-> smTeacherCall(" & m_oStud.lStudentID & "," & 1 & ")")
                    m_lRetVal = smTeacherCall(m_oStud.lStudentID, 1)
                    If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smTeacherCall(" & m_oStud.lStudentID & "," & 1 & ")" & ERR_CANNOT_CONTINUE, False, "")
                    m_oStud.bTeacherCall = True
                End If

                UpdateTeacherCallControls()

                If m_oStud.bTeacherCall = True Then
                    imgBM(10).Image = imgBMPict(2).Image
                Else
                    imgBM(10).Image = imgBMPict(0).Image
                End If

                RefreshStudentIcons(-1)

            End If

        End If

    End Sub

    ''' <summary>
    ''' A disabled button carries Tag 2, and all three recorder handlers ignore it. A double-click
    ''' on rewind (2) sends state "G" and on fast-forward (10) sends "D", in addition to the "R" or
    ''' "F" already sent by MouseDown.
    ''' </summary>
    Private Sub imgRecBtn_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgRecBtn.DoubleClick

        Dim index As Short = imgRecBtn.GetIndex(eventSender)

        If Val(imgRecBtn(index).Tag) = 2 Then
            Exit Sub
        End If

        Select Case index
            Case 2 'Rew
                m_oStud.UpdateStudRecState("G", True)
            Case 10 'FF
                m_oStud.UpdateStudRecState("D", True)
        End Select

    End Sub

    ''' <summary>
    ''' Press sends the action and shows picture 1; MouseUp restores picture 0 and ends held
    ''' actions. Rewind and fast-forward send stop ("S") first and then "R" or "F". In operating
    ''' mode 0 they also speed the screen timer to 100 ms so the LCD follows the wind.
    ''' </summary>
    Private Sub imgRecBtn_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRecBtn.MouseDown

        Dim index As Short = imgRecBtn.GetIndex(eventSender)

        If Val(imgRecBtn(index).Tag) = 2 Then
            Exit Sub
        End If

        Select Case index
            Case 0
                imgRecBtn(0).Image = imgMode(1).Image
            Case 1
                ' Erase toggles on press only. MouseUp has an empty case for index 1, so the
                ' toggled state stays after release.
                If m_bErasePressed Then
                    imgRecBtn(1).Image = imgErase(0).Image
                    m_bErasePressed = False
                Else
                    imgRecBtn(1).Image = imgErase(1).Image
                    m_bErasePressed = True
                End If
            Case 2
                imgRecBtn(2).Image = imgRew(1).Image
                m_oStud.UpdateStudRecState("S", True)
                m_oStud.UpdateStudRecState("R", True)
                If UI.lOperMode = 0 Then
                    timerScreenUpdate.Interval = 100
                    timerScreenUpdate.Enabled = True
                End If
                ShowRecorderStateInLCD()
            Case 3
                imgRecBtn(3).Image = imgRec(1).Image
                If UI.lOperMode = 0 Then
                    timerScreenUpdate.Interval = 1000
                End If
                m_oStud.UpdateStudRecState("C", True)
            Case 4
                ' Buttons 4 and 5 adjust with m_bStudVol False, and 8 and 9 with it True;
                ' m_bVolDirUp sets the direction. ChangeVolume runs once straight away so a single
                ' click moves one step. timerVolSet then repeats the step until MouseUp disables
                ' it.
                imgRecBtn(4).Image = imgVolPlus(1).Image
                m_bStudVol = False
                m_bVolDirUp = True
                timerVolSet.Enabled = True
                ChangeVolume()
            Case 5
                imgRecBtn(5).Image = imgVolMinus(1).Image
                m_bStudVol = False
                m_bVolDirUp = False
                timerVolSet.Enabled = True
                ChangeVolume()
            Case 6
                imgRecBtn(6).Image = imgStop(1).Image
                ' Stop also halts the screen timer in mode 0 and draws the final recorder state
                ' once.
                m_oStud.UpdateStudRecState("S", True)
                If UI.lOperMode = 0 Then
                    timerScreenUpdate.Enabled = False
                    ShowRecorderStateInLCD()
                End If
            Case 7
                imgRecBtn(7).Image = imgRecap(1).Image
                m_oStud.UpdateStudRecState("E", True)
            Case 8
                imgRecBtn(8).Image = imgVolplusStud(1).Image
                m_bStudVol = True
                m_bVolDirUp = True
                timerVolSet.Enabled = True
                ChangeVolume()
            Case 9
                imgRecBtn(9).Image = imgVolminusStud(1).Image
                m_bStudVol = True
                m_bVolDirUp = False
                timerVolSet.Enabled = True
                ChangeVolume()
            Case 10
                imgRecBtn(10).Image = imgFF(1).Image
                m_oStud.UpdateStudRecState("S", True)
                m_oStud.UpdateStudRecState("F", True)
                If UI.lOperMode = 0 Then
                    timerScreenUpdate.Interval = 100
                    timerScreenUpdate.Enabled = True
                End If
                ShowRecorderStateInLCD()
            Case 11
                ' Play enables the screen timer in every operating mode, so the LCD keeps updating
                ' during playback.
                imgRecBtn(11).Image = imgPlay(1).Image
                m_oStud.UpdateStudRecState("P", True)
                timerScreenUpdate.Enabled = True
                ShowRecorderStateInLCD()
        End Select
    End Sub

    Private Sub imgRecBtn_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRecBtn.MouseUp

        Dim index As Short = imgRecBtn.GetIndex(eventSender)

        If Val(imgRecBtn(index).Tag) = 2 Then
            Exit Sub
        End If

        Select Case index
            Case 0
                imgRecBtn(0).Image = imgMode(0).Image
            Case 1
            Case 2
                imgRecBtn(2).Image = imgRew(0).Image
                ' Only in mode 0 does releasing rewind or fast-forward send stop and reset the
                ' timer to 1000 ms. In other modes the wind continues after release and only the
                ' LCD is redrawn.
                If UI.lOperMode = 0 Then
                    m_oStud.UpdateStudRecState("S", False)
                    timerScreenUpdate.Interval = 1000
                    timerScreenUpdate.Enabled = False
                End If
                ShowRecorderStateInLCD()
            Case 3
                imgRecBtn(3).Image = imgRec(0).Image
            Case 4
                imgRecBtn(4).Image = imgVolPlus(0).Image
                timerVolSet.Enabled = False
            Case 5
                imgRecBtn(5).Image = imgVolMinus(0).Image
                timerVolSet.Enabled = False
            Case 6
                imgRecBtn(6).Image = imgStop(0).Image
            Case 7
                imgRecBtn(7).Image = imgRecap(0).Image
            Case 8
                imgRecBtn(8).Image = imgVolplusStud(0).Image
                timerVolSet.Enabled = False
            Case 9
                imgRecBtn(9).Image = imgVolminusStud(0).Image
                timerVolSet.Enabled = False
            Case 10
                imgRecBtn(10).Image = imgFF(0).Image
                If UI.lOperMode = 0 Then
                    m_oStud.UpdateStudRecState("S", False)
                    timerScreenUpdate.Interval = 1000
                    timerScreenUpdate.Enabled = False
                End If
                ShowRecorderStateInLCD()
            Case 11
                imgRecBtn(11).Image = imgPlay(0).Image
        End Select

    End Sub

    Private Sub imgUAP_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgUAP.MouseMove
        SetButtonHilit(imgUAP)
    End Sub

    Private Sub lblSec_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblSec.MouseMove
        SetButtonHilit(lblSec)
    End Sub

    Private Sub lblStepPeriod_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblStepPeriod.MouseMove
        SetButtonHilit(lblStepPeriod)
    End Sub

    ''' <summary>
    ''' Cycles the auto-monitor to the next student in round-robin order. Members are keyed by their
    ''' position as a string, "0" to Count-1, and the index wraps to 0 when it reaches Count. For
    ''' example, with Count 4 and last student 3, the next index is 4, which wraps to 0. Students
    ''' not Present or not connected are skipped before the grade form is refreshed and the student
    ''' is clicked.
    ''' </summary>
    Private Sub timerAutoMonitor_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerAutoMonitor.Tick

        If Not UI.bAllCallConnected Then
            UI.lLastClickedStudent += 1
            If UI.lLastClickedStudent = GROUP.cGroupMembers.Count Then UI.lLastClickedStudent = 0
            Dim oStudent As clsStudent = CType(GROUP.cGroupMembers.Item(CStr(UI.lLastClickedStudent)), clsStudent)
            Do While Not oStudent.Present Or Not oStudent.bConnected
                If UI.lLastClickedStudent = GROUP.cGroupMembers.Count Then
                    UI.lLastClickedStudent = 0
                Else
                    UI.lLastClickedStudent += 1
                    If UI.lLastClickedStudent = GROUP.cGroupMembers.Count Then UI.lLastClickedStudent = 0
                End If
                oStudent = CType(GROUP.cGroupMembers.Item(CStr(UI.lLastClickedStudent)), clsStudent)
            Loop
            If UI.lLastClickedStudent = GROUP.cGroupMembers.Count Then UI.lLastClickedStudent = 0
            frmGrade.refreshStudents(m_oStud.lSessionID, m_oStud.lStudentID)
            frmDigiLab.StudentClick(UI.lLastClickedStudent, True, False, 0)
        End If

    End Sub

    ''' <summary>
    ''' Outside mode 0, each tick polls smGet7Segment and smGetLCD before redrawing. In mode 0 it
    ''' only redraws from the values already held. Nothing is drawn while the all-call is connected.
    ''' </summary>
    Private Sub timerScreenUpdate_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerScreenUpdate.Tick

        If UI.lOperMode <> 0 Then
            APPLOG.WriteLine("-> smGet7Segment(" & m_oStud.lStudentID & ")")
            m_lRetVal = smGet7Segment(m_oStud.lStudentID)
            If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smGet7Segment(" & m_oStud.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
            APPLOG.WriteLine("-> smGetLCD(" & m_oStud.lStudentID & ")")
            m_lRetVal = smGetLCD(m_oStud.lStudentID)
            If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smGetLCD(" & m_oStud.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
        End If

        If Not UI.bAllCallConnected Then
            Show7SegmentsInLCD()
            ShowRecorderStateInLCD()
        End If

    End Sub

    Private Sub timerVolSet_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerVolSet.Tick

        ' This runs on each tick while a volume button is held, giving auto-repeat. MouseUp stops
        ' it by disabling the timer.
        ChangeVolume()

    End Sub

    ''' <summary>
    ''' Validates the auto-monitor interval in seconds. Text that is not a number, or is below 1,
    ''' becomes 5; above 60 becomes 60; and more than 4 characters is cut to 4. Assigning Text
    ''' raises TextChanged again, so this handler runs once more with the corrected value.
    ''' </summary>
    Private Sub txtInterval_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInterval.TextChanged

        If Not m_bFormLoaded Then Exit Sub
        ' The timer stays off while the value is checked and is restarted only when
        ' auto-monitoring was already started.
        timerAutoMonitor.Enabled = False
        If Val(txtInterval.Text) < 1 Then
            txtInterval.Text = CStr(5)
            Beep()
        End If

        If Val(txtInterval.Text) > 60 Then
            txtInterval.Text = CStr(60)
            Beep()
        End If

        If Len(txtInterval.Text) > 4 Then
            txtInterval.Text = txtInterval.Text.Substring(0, 4)
            Beep()
        End If
        ' Seconds are converted to milliseconds for the timer, so "15" gives an interval of 15000.
        timerAutoMonitor.Interval = CInt(Val(txtInterval.Text) * 1000)
        UI.lAutoMonitorInterval = CInt(Val(txtInterval.Text))

        If UI.bAutomonitorStarted Then timerAutoMonitor.Enabled = True

    End Sub

    Private Sub txtInterval_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtInterval.MouseMove
        SetButtonHilit(txtInterval)
    End Sub

    Private Sub ucBtnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClose.Click

        ' Closing reports a classroom click with argument 1 before the panel is unloaded.
        frmDigiLab.ClassRoomMouseDown(1)
        Call UnloadStudRecControlsForm()

    End Sub

    Private Sub ucBtnClose_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClose.MouseMove
        SetButtonHilit(ucBtnClose)
    End Sub

    Private Sub ucBtnGrade_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnGrade.Click
        ' The grade form is refreshed for this student's session before it is shown, owned by
        ' frmDigiLab.
        frmGrade.refreshStudents(m_oStud.lSessionID, m_oStud.lStudentID)
        frmGrade.Show(frmDigiLab)
    End Sub

    Private Sub ucBtnGrade_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnGrade.MouseMove
        SetButtonHilit(ucBtnGrade)
    End Sub

    ''' <summary>
    ''' While auto-monitoring is started, each click pauses or resumes its timer. The intercom then
    ''' toggles. Disconnecting calls smStartMonitor for the last clicked student, turns off the
    ''' on-air light, deactivates connected students and restores the main buttons. Connecting
    ''' lights on-air, starts the active students and leaves only the fourth main button enabled.
    ''' </summary>
    Public Sub ucBtnIntercom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnIntercom.Click

        If UI.bAutomonitorStarted Then
            If timerAutoMonitor.Enabled Then
                timerAutoMonitor.Enabled = False
            Else
                timerAutoMonitor.Enabled = True
            End If
        End If

        If UI.bIntercomConnected Then
            m_lRetVal = smStartMonitor(0, UI.lLastClickedStudent)
            APPLOG.WriteLine("-> smStartMonitor(" & CStr(0) & "," & UI.lLastClickedStudent & ")")
            If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & CStr(0) & "," & UI.lLastClickedStudent & ")" & ERR_CANNOT_CONTINUE, False, "")
            UI.bIntercomConnected = False
            SetOnTheAirLight(False)
            DeActivateConnectedStudents()
            frmDigiLab.UpdateMainButtons()
            ucBtnIntercom.ButtonState = False
        Else
            UI.bIntercomConnected = True
            SetOnTheAirLight(True)
            StartIntercomActiveStudents()
            frmDigiLab.EnableMainButtons(False, False, False, True, False)
        End If

        RefreshStudentIcons(-1)

    End Sub

    Private Sub ucBtnIntercom_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnIntercom.MouseMove
        SetButtonHilit(ucBtnIntercom)
    End Sub

End Class
