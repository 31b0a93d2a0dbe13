' Load copies the UI globals into the controls, and copies the folders, grade type and 20
' activities' options into form fields that the rest of the window edits. OK writes all of these
' into the per-user settings file (bCommon False), under the application section. On/off choices
' are stored as 1 or 0. It then reloads the globals with GetRegistryEntries and raises
' SettingsHide. The grade and MP3 menus are created on each Load and disposed when the window
' closes.
Option Strict Off
Option Explicit On

''' <summary>
''' The "My settings" window's Load, which shows the settings as GetRegistryEntries read them,
''' its OK button, which stores them where GetRegistryEntries and the other readers read them
''' back, its closing and its title-bar drag.
''' </summary>
Partial Friend Class frmSettings

    Private Sub frmSettings_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        Dim btn As Lab100PicButton

        ' Sheet 1 lies on sheet 0, as in the Properties window; the sheet buttons decide which one shows.
        Me.Width = 470
        ' Fixed size, since sheet 1 is placed over sheet 0 instead of being laid out from the
        ' designer.
        Me.Height = 543
        frmSheet(1).Location = frmSheet(0).Location
        Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        With lblTitle
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
            ' The title spans the whole window width.
            .Width = Me.Width
        End With

        ' Runs before the loops below, which read AdvancedButtons(i); UnHilitButtons skips those
        ' buttons while the array is Nothing.
        InitAdvancedButtons()
        For Each btn In New Lab100PicButton() {ucBtnDefault, ucBtnSheet0, ucBtnSheet1, ucBtnOK, ucBtnCancel, _
                ucBtnDefaultSeatingPlanClear, ucBtnDefaultSeatingPlanBrowse, ucBtnSelectFolderQuiz, ucBtnClearFolderQuiz, _
                ucBtnClearFolderSeatingPlan, ucBtnSelectFolderSeatingPlan, ucBtnSaveCurrent}
            ' The widths 1500, 1000 and 500 match the picture sets that UnHilitButtons restores
            ' (imgBtn1500, imgBtn1000, imgBtn500).
            SetButtonProperties(btn, 1500)
        Next btn
        For Each btn In New Lab100PicButton() {ucBtnSelectFolderStudentTrack, ucBtnDefaultFolderStudentTrack, _
                ucBtnClearFolderStudentTrack, ucBtnAddGrade, ucBtnRemoveGrade, ucBtnModifyGrade}
            SetButtonProperties(btn, 1000)
        Next btn
        ucBtnSheet0.ToggleButton = True
        ucBtnSheet1.ToggleButton = True
        ' New menus on each Load; FormClosing closes and disposes them.
        fGrademenu = New frmMenu
        fMP3CollMenu = New frmMenu
        iOriginalLanguage = TRANSLATION.DefaultLanguage

        ' The advanced options of each activity, as SetDefaultActivityOptions finds them.
        ReDim advancedSettings(19)
        ' The 20 activity rows are 0 to 19; ReDim(19) gives exactly 20 entries.
        For i = 0 To 19
            SetButtonProperties(AdvancedButtons(i), 500)
            With advancedSettings(i)
                ' Each option key is its name with the row number appended, e.g. the MixSave key
                ' followed by 3 for row 3.
                .FreeModePossible = StoredActivityOption(REGVAL_ACTIVITY_OPT_FREEMODEPOSSIBLE, i, ACTIVITY_OPTION.FreeModePossible)
                .FeedbackSound = StoredActivityOption(REGVAL_ACTIVITY_OPT_FEEDBACKSOUND, i, ACTIVITY_OPTION.FeedbackSound)
                .RecordMasterTrack = StoredActivityOption(REGVAL_ACTIVITY_OPT_RECORDMASTERTRACK, i, ACTIVITY_OPTION.RecordMasterTrack)
                .RecordStudentTrack = StoredActivityOption(REGVAL_ACTIVITY_OPT_RECORDSTUDENTTRACK, i, ACTIVITY_OPTION.RecordStudentTrack)
                .MixSave = StoredActivityOption(REGVAL_ACTIVITY_OPT_MIXSAVE, i, ACTIVITY_OPTION.MixSave)
            End With
        Next i

        ' The two folders are kept in fields, and OK saves those fields; the seating-plan folder
        ' is saved straight from its text box.
        sStudentTracksFolder = UI.sStudentTracksFolder
        txtStudentTracksFolder.Text = sStudentTracksFolder
        optAutoFolderCreateEnabled.Checked = UI.bEnableAutomaticFolderCreation
        optAutoFolderCreateDisabled.Checked = Not UI.bEnableAutomaticFolderCreation
        ' The automatic-folder choice can be changed only when a student tracks folder is set.
        optAutoFolderCreateEnabled.Enabled = (sStudentTracksFolder <> "")
        optAutoFolderCreateDisabled.Enabled = (sStudentTracksFolder <> "")
        txtSetingPlanFolder.Text = UI.sSeatingPlanFolderRoot
        sQuizFolder = UI.sQuizFolder
        txtQuizFolder.Text = sQuizFolder
        txtDefaultSeatingPlan.Text = UI.sDefaultSeatingPlan
        optBCEnabled.Checked = UI.bEnableBackgroundCollection
        optBCDisabled.Checked = Not UI.bEnableBackgroundCollection
        optDelOrigWavsEnabled.Checked = UI.bEnableDeleteOriginalWavs
        optDelOrigWavsDisabled.Checked = Not UI.bEnableDeleteOriginalWavs
        optDSEnabled.Checked = UI.bEnableDefaultSession
        optDSDisabled.Checked = Not UI.bEnableDefaultSession
        optCallOrderEnabled.Checked = UI.bEnableTeacherCallOrder
        optCallOrderDisabled.Checked = Not UI.bEnableTeacherCallOrder
        optModelGroupGroup.Checked = UI.bModelGroup
        optModelGroupStudent.Checked = Not UI.bModelGroup
        optSaveToOneFileEnabled.Checked = UI.bSaveToOneFile
        optSaveToOneFileDisabled.Checked = Not UI.bSaveToOneFile
        optDelegateSaveOneFileEnabled.Checked = UI.bDelegateSaveOneFile
        optDelegateSaveOneFileDisabled.Checked = Not UI.bDelegateSaveOneFile
        optDetailedFilenamesEnabled.Checked = UI.bDetailedFileNames
        optDetailedFilenamesDisabled.Checked = Not UI.bDetailedFileNames
        optFreeTimeAskEnabled.Checked = UI.bFreeTimeAsk
        optFreeTimeAskDisabled.Checked = Not UI.bFreeTimeAsk
        ' If the stored format is none of these four, no option starts checked, and OK then saves
        ' WAV.
        optSaveMP3.Checked = (UI.iDefaultSaveFormat = clsFile.FILE_TYPE.MP3)
        optSaveWAV.Checked = (UI.iDefaultSaveFormat = clsFile.FILE_TYPE.WAV)
        optSaveWMA.Checked = (UI.iDefaultSaveFormat = clsFile.FILE_TYPE.WMV)
        optSaveMP4.Checked = (UI.iDefaultSaveFormat = clsFile.FILE_TYPE.MP4)
        ' ResetWindowPositions 1 places the windows anew, 0 where they were left
        chkRememberWndPos.Checked = (UI.ResetWindowPositions = 0)
        chkAutoAttendance.Checked = (UI.AutoAttendance <> 0)
        ' Shown by name; OK turns the name back into the constant with getMP3ConstByName.
        txtMP3CollCombo.Text = getMP3SettingNameById(UI.lMP3EncodeQuality)
        lGradetype = frmGrade.GradeType
        txtGradeCombo.Text = frmGrade.Item(lGradetype)
        ' Grade type 0 can be neither removed nor modified.
        ucBtnRemoveGrade.Enabled = (lGradetype > 0)
        ucBtnModifyGrade.Enabled = (lGradetype > 0)

        loadAcivityNames()
        ' Each row's advanced button is shown and usable only while its activity box is ticked.
        For i = 0 To 19
            AdvancedButtons(i).Visible = chkActivity(i).Checked
            AdvancedButtons(i).Enabled = chkActivity(i).Checked
        Next i
        ' SetCaptions also fills the fixed file length box that OK reads back.
        SetCaptions()
        APPLOG.WriteLine("My settings window opened")
    End Sub

    ''' <summary>
    ''' The stored option of activity row Index, else the activity's default.
    ''' </summary>
    Private Function StoredActivityOption(ByVal sName As String, ByVal Index As Short, ByVal eOption As ACTIVITY_OPTION) As Integer
        Dim lValue As Integer
        ' Returns the stored value only when the key exists and parses as an integer; missing,
        ' empty or non-numeric keys fall back to the default for that row's activity type.
        If GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, sName & Index, lValue, False) Then Return lValue
        Return getDefaultOptionsByActivityID(getActivityTypeByIndex(Index), eOption)
    End Function

    Private Sub ucBtnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnOK.Click
        Const S As String = REGKEY_THISAPPLICATIONSETTINGS
        Dim i As Short

        ' Every write uses bCommon False, so all of them go to the per-user file that Load read
        ' from.
        SetValueToIniFile(S, REGVAL_STUDENT_TRACKS_FOLDER_PATH, sStudentTracksFolder, False)
        SetValueToIniFile(S, REGVAL_SEATING_PLANS_FOLDER, txtSetingPlanFolder.Text, False)
        SetValueToIniFile(S, REGVAL_QUIZ_FOLDER, sQuizFolder, False)
        SetValueToIniFile(S, REGVAL_DEFAULT_SEATINGPLAN, txtDefaultSeatingPlan.Text, False)
        ' 1 and 0: several readers take -1 for "not set"
        SetValueToIniFile(S, REGVAL_ENABLE_BC, IIf(optBCEnabled.Checked, 1, 0), False)
        SetValueToIniFile(S, REGVAL_AUTOMATIC_FOLDER_CREATE, IIf(optAutoFolderCreateEnabled.Checked, 1, 0), False)
        SetValueToIniFile(S, REGVAL_DELETE_ORIG_WAVS, IIf(optDelOrigWavsEnabled.Checked, 1, 0), False)
        SetValueToIniFile(S, REGVAL_ENABLE_DS, IIf(optDSEnabled.Checked, 1, 0), False)
        SetValueToIniFile(S, REGVAL_ENABLE_CO, IIf(optCallOrderEnabled.Checked, 1, 0), False)
        SetValueToIniFile(S, REGVAL_MODEL_GROUP, IIf(optModelGroupGroup.Checked, 1, 0), False)
        SetValueToIniFile(S, REGVAL_SAVE_TO_ONE_FILE, IIf(optSaveToOneFileEnabled.Checked, 1, 0), False)
        SetValueToIniFile(S, REGVAL_DELEGATES_TO_ONE_FILE, IIf(optDelegateSaveOneFileEnabled.Checked, 1, 0), False)
        SetValueToIniFile(S, REGVAL_DETAILED_FILENAMES, IIf(optDetailedFilenamesEnabled.Checked, 1, 0), False)
        SetValueToIniFile(S, REGVAL_FREE_TIME_ASK, IIf(optFreeTimeAskEnabled.Checked, 1, 0), False)
        ' Checked in the order MP3, WMA, MP4; if none of those is checked, WAV is stored.
        SetValueToIniFile(S, REGVAL_DEFAULT_COLLECT_FILE_FORMAT, IIf(optSaveMP3.Checked, clsFile.FILE_TYPE.MP3, IIf(optSaveWMA.Checked, clsFile.FILE_TYPE.WMV, IIf(optSaveMP4.Checked, clsFile.FILE_TYPE.MP4, clsFile.FILE_TYPE.WAV))), False)
        ' Inverted: a ticked box stores 0, meaning windows reopen where they were left.
        SetValueToIniFile(S, REGVAL_RESET_WINDOW_POS, IIf(chkRememberWndPos.Checked, 0, 1), False)
        SetValueToIniFile(S, REGVAL_AUTOATTENDANCE, IIf(chkAutoAttendance.Checked, 1, 0), False)
        SetValueToIniFile(S, REGVAL_MP3QUALITY, getMP3ConstByName(txtMP3CollCombo.Text), False)
        SetValueToIniFile(S, REGVAL_GRADE_SCALE, lGradetype, False)
        ' the box shows GetFixedFileLength() / 600 (SetCaptions)
        SetValueToIniFile(S, REGVAL_FIXED_FILE_LENGTH, CInt(Val(txtFixedFileLength.Text) * 600), False)
        For i = 0 To 19
            ' Keys end with the row number, matching the keys that StoredActivityOption reads.
            SetValueToIniFile(S, REGVAL_ACTIVITY_CHECKED & i, IIf(chkActivity(i).Checked, 1, 0), False)
            SetValueToIniFile(S, REGVAL_ACTIVITY_NAME & i, txtActivity(i).Text, False)
            With advancedSettings(i)
                SetValueToIniFile(S, REGVAL_ACTIVITY_OPT_FREEMODEPOSSIBLE & i, IIf(.FreeModePossible, 1, 0), False)
                SetValueToIniFile(S, REGVAL_ACTIVITY_OPT_FEEDBACKSOUND & i, IIf(.FeedbackSound, 1, 0), False)
                SetValueToIniFile(S, REGVAL_ACTIVITY_OPT_RECORDMASTERTRACK & i, IIf(.RecordMasterTrack, 1, 0), False)
                SetValueToIniFile(S, REGVAL_ACTIVITY_OPT_RECORDSTUDENTTRACK & i, IIf(.RecordStudentTrack, 1, 0), False)
                ' MixSave is written as its stored integer, not turned into 1 or 0 like the other
                ' options.
                SetValueToIniFile(S, REGVAL_ACTIVITY_OPT_MIXSAVE & i, .MixSave, False)
            End With
        Next i

        ' Must come after all the writes so that the UI globals take the saved values.
        GetRegistryEntries()
        APPLOG.WriteLine("My settings changes SAVED")
        ' The window is not closed here; the handler of SettingsHide decides.
        RaiseEvent SettingsHide()
    End Sub

    Private Sub frmSettings_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The menus made in Load go with the window.
        If fGrademenu IsNot Nothing Then
            fGrademenu.Close()
            fGrademenu.Dispose()
            fGrademenu = Nothing
        End If
        If fMP3CollMenu IsNot Nothing Then
            fMP3CollMenu.Close()
            fMP3CollMenu.Dispose()
            fMP3CollMenu = Nothing
        End If
    End Sub

    Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
        If eventArgs.Button = MouseButtons.Left Then
            MOVE_OFFSET_X = eventArgs.X 'Record where we are on the form
            MOVE_OFFSET_Y = eventArgs.Y
        End If
    End Sub

    Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
        If eventArgs.Button = MouseButtons.Left And Me.WindowState = FormWindowState.Normal Then
            ' Only X and Y are applied, so the zero width and height are ignored.
            Me.SetBounds(Me.Left + eventArgs.X - MOVE_OFFSET_X, Me.Top + eventArgs.Y - MOVE_OFFSET_Y, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
        End If
    End Sub

End Class
