' Sets up a session's teaching-method form. On load it positions and styles the member, activity
' and source panels, the buttons and the combo drop-down pictures, then calls SetCaptions to apply
' translated texts. SetCaptions fills captions from TRANSLATION by numeric key and adds
' activity-specific texts when the form's session is in UI.cSessions. It also writes pair or
' observer labels onto frmDigiLab for matching group members, then applies the current language
' font and right-to-left layout to the controls and to picture boxes up to two levels deep. The
' two group-size boxes keep their values between 2 and the active session's member count when
' focus leaves them.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmTMethod
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every caption is assigned outright rather than appended to, so running this again replaces
    ''' earlier texts; Load calls it once, after all positions are set.
    ''' </summary>
    Sub SetCaptions()
        'this sub translates captions and determines some settings according to the session that resumed
        Dim index As String
        ' Holds the per-student label text built inside the activity loops below.
        Dim index1 As String
        Dim TStudent As clsStudent

        ' Each caption is looked up by numeric key in TRANSLATION. Several controls share a key
        ' (Fixed and FixedAP, Manual and ManualAP, Save, SaveAODFile and SaveQA, both report
        ' buttons), so they always show the same text.
        ucBtnAllStudents.Caption = TRANSLATION.text(10517)
        ucBtnEdit.Caption = TRANSLATION.text(10564)
        ucBtnMix.Caption = TRANSLATION.text(11182)
        ucBtnGrade.Caption = TRANSLATION.text(10780)
        ucBtnSuspend.Caption = TRANSLATION.text(11162)
        ucBtnExitSession.Caption = TRANSLATION.text(10570)
        ucBtnFileOptions.Caption = TRANSLATION.text(10548)
        ucBtnAdvanced.Caption = TRANSLATION.text(10714)
        ucBtnPCControl.Caption = TRANSLATION.text(11316)
        ucBtnSelectStudents.Caption = TRANSLATION.text(10512)
        ucBtnSelectSourceStudent.Caption = TRANSLATION.text(10663)
        ucBtnSessionCall.Caption = TRANSLATION.text(10666)
        ucBtnFixed.Caption = TRANSLATION.text(10575)
        ucBtnLoad.Caption = TRANSLATION.text(11298)
        ucBtnSave.Caption = TRANSLATION.text(10648)
        ucBtnFixedAP.Caption = TRANSLATION.text(10575)
        ucBtnOpenSeatingPlan.Caption = TRANSLATION.text(10759)
        ucBtnRandom.Caption = TRANSLATION.text(10636)
        ucBtnManual.Caption = TRANSLATION.text(10601)
        ucBtnManualAP.Caption = TRANSLATION.text(10601)
        ucBtnOpenAODFile.Caption = TRANSLATION.text(10624)
        ucBtnSaveAODFile.Caption = TRANSLATION.text(10648)
        ucBtnReportAODFile.Caption = TRANSLATION.text(10645)
        ucBtnReportSTS.Caption = TRANSLATION.text(10645)
        ucBtnOpenAutoQuiz.Caption = TRANSLATION.text(11145)
        ucBtnSaveAutoQuiz.Caption = TRANSLATION.text(11146)
        ucBtnOpenQA.Caption = TRANSLATION.text(10624)
        ucBtnSaveQA.Caption = TRANSLATION.text(10648)
        ucBtnStartAutoQA.Caption = TRANSLATION.text(10674)

        lblFixed.Text = TRANSLATION.text(10513)
        lblGroupSize.Text = TRANSLATION.text(10583)
        lblGroupSizeAP.Text = TRANSLATION.text(10583)
        lblLongDist.Text = TRANSLATION.text(10600)
        lblManual.Text = TRANSLATION.text(10655)
        lblRandom.Text = TRANSLATION.text(10638)

        lblSelectActivity.Text = TRANSLATION.text(10657)
        lblSelectProgramSource.Text = TRANSLATION.text(10658)
        lblSelMembers.Text = TRANSLATION.text(10665)

        lblActivity.Text = TRANSLATION.text(10510)
        lblSession.Text = TRANSLATION.text(10667)

        lblFree.Text = TRANSLATION.text(10573)
        lblLock.Text = TRANSLATION.text(10598)
        lblReplay.Text = TRANSLATION.text(10644)
        lblPause.Text = TRANSLATION.text(10631)
        lblEnd.Text = TRANSLATION.text(10567)
        ' lblStart and lblPause get their default texts here; the TEM_STS_VIDEO branch below
        ' overwrites both, so these lines must stay before that branch.
        lblStart.Text = TRANSLATION.text(10674)

        ' The session collection is looked up with a string key, so the numeric m_ID is converted
        ' first.
        index = CStr(m_ID)

        ' Activity-specific texts are applied only while this form's session ID is still a key in
        ' UI.cSessions; otherwise only the general captions set above and below remain.
        If KeyExistsInCollection(index, UI.cSessions, m_lErrCode) Then
            Select Case m_oSes.ActivityType
                Case ACTIVITY_TYPE.TEM_STS_VIDEO
                    lblStart.Text = TRANSLATION.text(10634)
                    lblPause.Text = TRANSLATION.text(11142)
                Case ACTIVITY_TYPE.EXPLORER
                    lblInfo.Text = TRANSLATION.text(11289)
                ' For this activity, each member of this session who is present and connected gets
                ' a grey, visible pair label on the main form, for example a translated word
                ' followed by " 3" for lPairID 3.
                Case ACTIVITY_TYPE.AUDIO_SCRIPTING_LANGUAGE
                    lblInfo.Text = TRANSLATION.text(11288)
                    'Write membernames af pairs
                    For Each TStudent In GROUP.cGroupMembers
                        ' The And here evaluates all three conditions; a member missing any one of
                        ' them gets no pair label.
                        If TStudent.lSessionID = m_ID And TStudent.Present And TStudent.bConnected = True Then
                            index1 = TRANSLATION.text(10581) & " " & CStr(TStudent.lPairID)
                            ' lStudentID, converted to Short, indexes frmDigiLab.lblStudentPair,
                            ' so each matching student's ID must match an element of that control
                            ' array.
                            WriteShortName(index1, frmDigiLab.lblStudentPair.Item(CShort(TStudent.lStudentID)))
                            frmDigiLab.lblStudentPair.Item(CShort(TStudent.lStudentID)).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(80, 80, 80))
                            frmDigiLab.lblStudentPair.Item(CShort(TStudent.lStudentID)).Visible = True
                        End If
                    Next TStudent
                ' Every top-level node of trvSTS gets the same translated text. Only members in
                ' the OBSERVER role get a label, without the presence or connection check and
                ' without the colour and visibility changes used for pairs.
                Case ACTIVITY_TYPE.LIVE_QUIZ, ACTIVITY_TYPE.TEM_VIDEO
                    lblSelectInterpreter.Text = TRANSLATION.text(11115)
                    ucBtnIntroductionSTS.Caption = TRANSLATION.text(11172)
                    For Each tnodeTextLoop As TreeNode In trvSTS.Nodes
                        tnodeTextLoop.Text = TRANSLATION.text(11116)
                    Next
                    For Each TStudent In GROUP.cGroupMembers
                        If TStudent.lSessionID = m_ID And TStudent.STS_Role = clsStudent.STS_TYPE.OBSERVER Then
                            index1 = TRANSLATION.text(11117)
                            WriteShortName(index1, frmDigiLab.lblStudentPair.Item(CShort(TStudent.lStudentID)))
                        End If
                    Next TStudent
                Case ACTIVITY_TYPE.RECORD_AND_COMPARE
                    lblSelectMSUFile.Text = TRANSLATION.text(10664)
                    ' trvMSU must hold a node keyed "msu"; if Nodes("msu") returns Nothing,
                    ' setting Text throws.
                    trvMSU.Nodes("msu").Text = TRANSLATION.text(10614)
                Case ACTIVITY_TYPE.AUTO_QUIZ
                    lblSelectFoldersAndFiles.Text = TRANSLATION.text(10771)
                ' These four types, like any type not listed, add no texts beyond the general
                ' captions.
                Case ACTIVITY_TYPE.AP_EXAM
                Case ACTIVITY_TYPE.EXAM
                Case ACTIVITY_TYPE.QUIZ_GENERATOR
                Case ACTIVITY_TYPE.TIME_MANAGEMENT
            End Select
        End If

        lblIDEnter.Text = TRANSLATION.text(10585)

        lblTestingAudio.Text = TRANSLATION.text(10690)

        lblCorrectAnswer.Text = TRANSLATION.text(10555)
        lblTrueFalse.Text = TRANSLATION.text(10695)
        lblNumericAnswers.Text = TRANSLATION.text(10615)
        lblQUIZQuestion.Text = TRANSLATION.text(10634)
        lblQUIZStart.Text = TRANSLATION.text(10674)
        lblQUIZStop.Text = TRANSLATION.text(10679)
        lblAnsweringTime.Text = TRANSLATION.text(10519)
        lblQUIZEnd.Text = TRANSLATION.text(10567)

        lblExam.Text = TRANSLATION.text(10569)
        lblAPOnOff.Text = TRANSLATION.text(10674)
        lblAPSample.Text = TRANSLATION.text(10647)
        lblAPRecord.Text = TRANSLATION.text(10639)
        lblAPReplay.Text = TRANSLATION.text(10644)
        lblAPStart.Text = TRANSLATION.text(10674)
        lblAPStop.Text = TRANSLATION.text(10679)
        lblAPCollect.Text = TRANSLATION.text(10543)
        lblSec.Text = TRANSLATION.text(10654)
        lblFixedAnsweringTime.Text = TRANSLATION.text(10575)
        lblPairingCaption.Text = TRANSLATION.text(10662)

        'Update the activity combo to the right language
        If txtActivityCombo.Text <> vbNullString Then
            ' The activity name is refreshed only when a selection is already shown, so an empty
            ' combo stays empty; the name gets two leading spaces.
            txtActivityCombo.Text = Space(2) & TranslateActivityText()
        End If

        Try
            ' C is typed As Object so that, with Option Strict Off, Font, FontName and Font.name
            ' are resolved by late binding without casts.
            Dim C As Object
            For Each C In Me.Controls
                If TypeOf C Is TextBox Or TypeOf C Is Label Or TypeOf C Is RadioButton Then
                    ' A new Font is built from the current language font family at the control's
                    ' existing size; bold or italic style is not carried over.
                    C.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, CType(C, Control).Font.Size)
                End If
                ' Lab100PicButton controls take the font through their own FontName property
                ' instead of a Font object.
                If TypeOf C Is Lab100PicButton Then
                    C.FontName = LANGUAGE.CurrentFont
                End If
                If TypeOf C Is System.Windows.Forms.TreeView Then
                    C.Font.name = LANGUAGE.CurrentFont
                End If
            Next C
            C = Nothing
        Catch ex As Exception
            ' An exception stops the remaining font updates and is only written to the console;
            ' the layout code below still runs.
            Console.Out.WriteLine(ex.ToString)
        End Try

        'Set Combo controls
        With picActivityDD
            ' The drop-down arrow sits 2 pixels inside the combo's left edge for right-to-left,
            ' otherwise 2 pixels inside its right edge. For example, a combo with Left 10 and
            ' Width 200 and an arrow 16 wide gives Left 192. Top is the combo's Top plus 3 either
            ' way.
            If UI.bRightToLeft Then
                .Left = txtActivityCombo.Left + 2
                .Top = txtActivityCombo.Top + 3
            Else
                .Left = txtActivityCombo.Left + txtActivityCombo.Width - .Width - 2
                .Top = txtActivityCombo.Top + 3
            End If
        End With
        With picSourceDD
            If UI.bRightToLeft Then
                .Left = txtSourceCombo.Left + 2
                .Top = txtSourceCombo.Top + 3
            Else
                .Left = txtSourceCombo.Left + txtSourceCombo.Width - .Width - 2
                .Top = txtSourceCombo.Top + 3
            End If
        End With


        'Set the Properties of each part of the GUI, based on the language
        For Each AControl As Control In Me.Controls
            ' In right-to-left mode each control is mirrored, but labels opt out of mirroring and
            ' are aligned top right instead. This is done for top-level controls, for children of
            ' picture boxes and for grandchildren inside nested picture boxes; deeper levels are
            ' not visited.
            If UI.bRightToLeft Then
                AControl.RightToLeft = RightToLeft.Yes
                If TypeOf AControl Is Label Then
                    CType(AControl, Label).RightToLeft = RightToLeft.No
                    CType(AControl, Label).TextAlign = ContentAlignment.TopRight
                End If
                If TypeOf AControl Is PictureBox Then
                    For Each InsideC As Control In AControl.Controls
                        InsideC.RightToLeft = RightToLeft.Yes
                        If TypeOf InsideC Is Label Then
                            CType(InsideC, Label).RightToLeft = RightToLeft.No
                            CType(InsideC, Label).TextAlign = ContentAlignment.TopRight
                        End If
                        If TypeOf InsideC Is PictureBox Then
                            For Each MCControl As Control In InsideC.Controls
                                MCControl.RightToLeft = RightToLeft.Yes
                                If TypeOf MCControl Is Label Then
                                    CType(MCControl, Label).RightToLeft = RightToLeft.No
                                    CType(MCControl, Label).TextAlign = ContentAlignment.TopRight
                                End If
                            Next MCControl
                        End If
                    Next InsideC
                End If
            Else
                ' In left-to-right mode labels are reset to TopLeft only inside picture boxes;
                ' top-level labels keep whatever alignment they already have.
                AControl.RightToLeft = RightToLeft.No
                'Left the inside pic buttons align Left
                If TypeOf AControl Is PictureBox Then
                    For Each InsideC As Control In AControl.Controls
                        InsideC.RightToLeft = RightToLeft.No
                        If TypeOf InsideC Is Label Then
                            CType(InsideC, Label).TextAlign = ContentAlignment.TopLeft
                        End If
                        'Left the inside pic buttons align Left
                        If TypeOf InsideC Is PictureBox Then
                            For Each MCControl As Control In InsideC.Controls
                                MCControl.RightToLeft = RightToLeft.No
                                If TypeOf MCControl Is Label Then
                                    CType(MCControl, Label).TextAlign = ContentAlignment.TopLeft
                                End If
                            Next MCControl
                        End If
                    Next InsideC
                End If
            End If
        Next AControl

    End Sub

    ''' <summary>
    ''' Returns the activity's display name by type. YAIS and AP_EXAM use a fixed literal and the
    ''' METHOD_NAME_AP_EXAM constant, so they do not change with the language. A type not listed
    ''' leaves the result unassigned, which returns Nothing, and the combo then shows only the two
    ''' spaces.
    ''' </summary>
    Private Function TranslateActivityText() As String
        Select Case m_oSes.ActivityType
            Case ACTIVITY_TYPE.WEB_TOUR
                TranslateActivityText = TRANSLATION.text(11000)
            Case ACTIVITY_TYPE.EXPLORER
                TranslateActivityText = TRANSLATION.text(11007)
            Case ACTIVITY_TYPE.AUDIO_SCRIPTING_LANGUAGE
                TranslateActivityText = TRANSLATION.text(11004)
            Case ACTIVITY_TYPE.SIMULATED_CHAT
                TranslateActivityText = TRANSLATION.text(11001)
            Case ACTIVITY_TYPE.VIDEO_CHAT
                TranslateActivityText = TRANSLATION.text(11002)
            Case ACTIVITY_TYPE.TEXT_CHAT
                TranslateActivityText = TRANSLATION.text(11003)
            Case ACTIVITY_TYPE.SPLIT_SCREEN
                TranslateActivityText = TRANSLATION.text(11005)
            Case ACTIVITY_TYPE.MICROSOFT
                TranslateActivityText = TRANSLATION.text(11006)
            Case ACTIVITY_TYPE.QUIZ_GENERATOR
                TranslateActivityText = TRANSLATION.text(11009)
            Case ACTIVITY_TYPE.YAIS 'Temp name
                TranslateActivityText = "YKI Testi"
            Case ACTIVITY_TYPE.AP_EXAM
                TranslateActivityText = METHOD_NAME_AP_EXAM
            Case ACTIVITY_TYPE.TIME_MANAGEMENT
                TranslateActivityText = TRANSLATION.text(11010)
            Case ACTIVITY_TYPE.RECORD_AND_COMPARE
                TranslateActivityText = TRANSLATION.text(11011)
            Case ACTIVITY_TYPE.AUTO_QUIZ
                TranslateActivityText = TRANSLATION.text(11012)
            Case ACTIVITY_TYPE.LIVE_QUIZ
                TranslateActivityText = TRANSLATION.text(11013)
            Case ACTIVITY_TYPE.TEM_VIDEO
                TranslateActivityText = TRANSLATION.text(11014)
            Case ACTIVITY_TYPE.TEM_STS_VIDEO
                TranslateActivityText = TRANSLATION.text(11015)
        End Select
    End Function

    ''' <summary>
    ''' The form is hidden while controls are moved and shown again at the end. Positions are
    ''' chained: picActivity sits below picSelectMembers, picProgramSource below picActivity, and
    ''' ucBtnSessionCall below picProgramSource, so this order has to be kept.
    ''' </summary>
    Private Sub frmTMethod_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Visible = False
        ' m_bShowStudentName is forced on each time the form loads.
        m_bShowStudentName = True    'This should be always on in this mode

        With picSelectMembers
            .Top = 28
            .Left = 53
            .BackColor = System.Drawing.Color.Transparent
        End With

        ' All three timers tick once per second (1000 ms) but are left disabled here.
        With timerDuration
            .Enabled = False
            .Interval = 1000
        End With

        With timerTEM4
            .Enabled = False
            .Interval = 1000
        End With

        With timerTEM8
            .Enabled = False
            .Interval = 1000
        End With

        SetButtonProperties(ucBtnSelectStudents, 1500)
        ucBtnSelectStudents.ToggleButton = True
        SetButtonProperties(ucBtnAllStudents, 1500)

        ' ucBtnAllStudents is placed 7 pixels to the right of ucBtnSelectStudents; the combos'
        ' widths below depend on this position.
        ucBtnAllStudents.Left = (ucBtnSelectStudents.Left + ucBtnSelectStudents.Width) + 7

        ucBtnSelectSourceStudent.ToggleButton = True

        With txtActivityCombo
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
            .Cursor = System.Windows.Forms.Cursors.Hand
            .Text = vbNullString
            .Font = New System.Drawing.Font(.Font.FontFamily, 10.0!, Drawing.FontStyle.Bold)
            .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            ' The width is the right edge of ucBtnAllStudents (its Left plus its Width).
            .Width = ucBtnAllStudents.Left + ucBtnAllStudents.Width
        End With
        With picActivityDD
            .BorderStyle = System.Windows.Forms.BorderStyle.None
            .SizeMode = PictureBoxSizeMode.AutoSize
            .BackColor = txtActivityCombo.BackColor
            .Cursor = System.Windows.Forms.Cursors.Hand
            ' With AutoSize on, the picture's Width comes from its image, so the image must be
            ' assigned before Left is computed from .Width on the next line.
            .Image = frmDigiLab.imgDD.Item(0).Image
            .Left = txtActivityCombo.Left + txtActivityCombo.Width - .Width - 2
            .Top = txtActivityCombo.Top + 3
        End With

        With picActivity
            .BackColor = System.Drawing.Color.Transparent
            .Top = picSelectMembers.Top + picSelectMembers.Height
            .Left = picSelectMembers.Left
        End With

        With txtSourceCombo
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
            .Cursor = System.Windows.Forms.Cursors.Hand
            .Text = vbNullString
            .Font = New System.Drawing.Font(.Font.FontFamily, 10.0!, Drawing.FontStyle.Bold)
            .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            .Width = ucBtnAllStudents.Left + ucBtnAllStudents.Width
        End With
        With picSourceDD
            .BorderStyle = System.Windows.Forms.BorderStyle.None
            .SizeMode = PictureBoxSizeMode.AutoSize
            .BackColor = txtSourceCombo.BackColor
            .Cursor = System.Windows.Forms.Cursors.Hand
            .Image = frmDigiLab.imgDD.Item(0).Image
            .Left = txtSourceCombo.Left + txtSourceCombo.Width - .Width - 2
            .Top = txtSourceCombo.Top + 3
        End With

        With picProgramSource
            ' The panel's height reaches the bottom of ucBtnFileOptions plus a 13-pixel margin.
            .Height = ucBtnFileOptions.Top + ucBtnFileOptions.Height + 13
            .Top = picActivity.Top + picActivity.Height
            .Left = picActivity.Left
        End With

        ' The session-call button starts hidden and sits directly below picProgramSource, at the
        ' same Left as picActivity.
        SetButtonProperties(ucBtnSessionCall, 1)
        With ucBtnSessionCall
            .ToggleButton = True
            .Visible = False
            .Top = (picProgramSource.Top + picProgramSource.Height)
            .Left = picActivity.Left
        End With

        SetButtonProperties(ucBtnEdit, 1100)
        SetButtonProperties(ucBtnMix, 1100)

        With ucBtnEdit
            .ToggleButton = True
            ' ucBtnEdit is right-aligned with the source combo's right edge.
            .Left = txtSourceCombo.Left + txtSourceCombo.Width - .Width
        End With


        With ucBtnMix
            .ToggleButton = True
            ' The Left of ucBtnEdit's parent is added to ucBtnEdit's own Left, which turns its
            ' position into the coordinates one container level up. ucBtnMix lines up with
            ' ucBtnEdit when it sits at that level.
            .Left = ucBtnEdit.Parent.Left + ucBtnEdit.Left
            .Top = ucBtnSessionCall.Top
        End With

        ' The Tag marks the file-options button for reading files.
        ucBtnFileOptions.Tag = FILEACCESS_TYPE.READ_FILE

        SetButtonProperties(ucBtnSuspend, 3300)
        SetButtonProperties(ucBtnIntroductionSTS, 2)

        SetButtonProperties(ucBtnGrade, 1000)
        ucBtnGrade.Left = 53
        ' Grading is disabled whenever UI.Lab90 is set.
        ucBtnGrade.Enabled = Not UI.Lab90

        SetButtonProperties(ucBtnExitSession, 0)
        With ucBtnExitSession
            .Left = ucBtnGrade.Left + ucBtnGrade.Width + 7
            .Enabled = True
        End With

        picCommonControls.Left = picProgramSource.Left

        SetButtonProperties(ucBtnAdvanced, 1500)
        SetButtonProperties(ucBtnPCControl, 1500)

        txtGroupSize.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
        frNumeric.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(145, 150, 153))
        frBoolean.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(145, 150, 153))

        lblTrueFalse.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
        lblNumericAnswers.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
        lblAnsweringTime.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
        lblCorrectAnswer.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
        lblActivity.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
        lblSession.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))

        ' Each combo gets its own frmMenu instance. m_lPrevAODWidth is reset to 0 on every load.
        fActivityMenu = New frmMenu
        fSourceMenu = New frmMenu
        m_lPrevAODWidth = 0

        ' SetCaptions runs after all sizing, because it places the drop-down pictures relative to
        ' the combos' final positions and widths.
        SetCaptions()

        ' The playback window is created before the form becomes visible.
        fVideoPlaybacWindow = New VideoPlaybackWindow
        Me.Visible = True
    End Sub

    ''' <summary>
    ''' Passing 0 applies only the range clamp with no step; a variable is used because the
    ''' parameter is ByRef.
    ''' </summary>
    Private Sub txtGroupSizeAP_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGroupSizeAP.Leave
        Dim i As Integer = 0
        UpdateGroupSizeAP(i)

    End Sub

    ''' <summary>
    ''' First clamps the text to the range 2 to member count, then applies a step of -1 or +1, again
    ''' clamped. With 5 members, "7" and step 0 gives "5", and "5" with +1 stays "5". Both "1" and
    ''' non-numeric text (Val gives 0) become "2". If the session has fewer than 2 members, the
    ''' upper clamp runs second and wins, so 1 member gives "1".
    ''' </summary>
    Private Sub UpdateGroupSizeAP(ByRef lAddValue As Integer)
        'Check if value given by user is within range of 2 - numberofstudents
        Dim lStudentActiveSessionId As Integer = CInt(UI.sActiveTab)
        Dim lStudents As Integer
        ' The member count comes from the session whose ID is UI.sActiveTab; CInt throws if that
        ' tab text is not numeric.
        lStudents = GetSessionMembersCount(lStudentActiveSessionId)

        'Check that value is not less than 2
        If Val(txtGroupSizeAP.Text) + lAddValue < 2 Then
            txtGroupSizeAP.Text = CStr(2)
        End If

        ' This upper check runs after the lower one, so the member count overrides the minimum of
        ' 2.
        If Val(txtGroupSizeAP.Text) + lAddValue > lStudents Then
            txtGroupSizeAP.Text = CStr(lStudents)
        End If

        'Otherwise add/decrement it
        Select Case lAddValue
            Case -1
                If Val(txtGroupSizeAP.Text) + lAddValue < 2 Then
                    txtGroupSizeAP.Text = CStr(2)
                Else
                    txtGroupSizeAP.Text = CStr(Val(txtGroupSizeAP.Text) + lAddValue)
                End If
            Case 1
                If Val(txtGroupSizeAP.Text) + lAddValue > lStudents Then
                    txtGroupSizeAP.Text = CStr(lStudents)
                Else
                    txtGroupSizeAP.Text = CStr(Val(txtGroupSizeAP.Text) + lAddValue)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same as the AP box: a zero step applies only the range clamp.
    ''' </summary>
    Private Sub txtGroupSize_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGroupSize.Leave
        Dim i As Integer = 0
        UpdateGroupSize(i)
    End Sub

    ''' <summary>
    ''' Same clamping and stepping as UpdateGroupSizeAP, applied to txtGroupSize; with 4 members,
    ''' "3" and +1 gives "4", and "4" and +1 stays "4".
    ''' </summary>
    Private Sub UpdateGroupSize(ByRef lAddValue As Integer)

        'Check if value given by user is within range of 2 - numberofstudents
        Dim lStudentActiveSessionId As Integer = CInt(UI.sActiveTab)
        Dim lStudents As Integer
        lStudents = GetSessionMembersCount(lStudentActiveSessionId)

        'Check that value is not less than 2
        If Val(txtGroupSize.Text) + lAddValue < 2 Then
            txtGroupSize.Text = CStr(2)
        End If

        ' As in the AP version, the member count is applied last, so a session with fewer than 2
        ' members shows its actual count.
        If Val(txtGroupSize.Text) + lAddValue > lStudents Then
            txtGroupSize.Text = CStr(lStudents)
        End If

        'Otherwise add/decrement it
        Select Case lAddValue
            Case -1
                If Val(txtGroupSize.Text) + lAddValue < 2 Then
                    txtGroupSize.Text = CStr(2)
                Else
                    txtGroupSize.Text = CStr(Val(txtGroupSize.Text) + lAddValue)
                End If
            Case 1
                If Val(txtGroupSize.Text) + lAddValue > lStudents Then
                    txtGroupSize.Text = CStr(lStudents)
                Else
                    txtGroupSize.Text = CStr(Val(txtGroupSize.Text) + lAddValue)
                End If
        End Select
    End Sub
End Class
