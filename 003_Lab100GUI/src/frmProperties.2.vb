' Runs a settings dialog with two sheets, indexes 0 and 3, that Load sizes to the same rectangle
' and fills from the shared UI settings. Activated re-selects the sheet in ActiveSheet each time
' the form regains focus. Podcast directory records arrive as eight concatenated setting strings,
' are split on "|" into the aPodcastRD array, and are shown in lstRD. Two input box handlers
' append or replace a record so that each list position and array index stay equal. A shift plus
' left click on the form shows the log button, and closing disposes the nested menu and message
' forms.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmProperties
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Each dialog field is declared WithEvents so that the Handles clauses further down bind to
	''' its ButtonPressed or other events.
	''' </summary>
	Private WithEvents fMenu As frmMenu
	Private WithEvents fMessage As frmSimpleMessage
	Private WithEvents fRFolderSelection As frmFolderSelection
	Private WithEvents fInputboxPwd As frmInputBox
	''' <summary>
	''' fInputbox and fInputBoxMod share a type but are separate variables, so a confirmation from
	''' the add dialog and one from the edit dialog reach different handlers.
	''' </summary>
	Private WithEvents fInputbox As frmInputBoxMultiline
    Private WithEvents fInputBoxMod As frmInputBoxMultiline

    Private Sub frmProperties_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        ' Form display settings
        m_LanguageNumbers = New SortedList

        ' Sheet 0 is the first selection; the Activated handler reads this value to show it.
        ActiveSheet = 0

        ucBtnSheet0.ToggleButton = True
        ucBtnSheet3.ToggleButton = True

        Me.Width = 470
        Me.Height = 543
        ' Sheet 3 copies sheet 0's position and size right after this block, so both sheets occupy
        ' one rectangle and only the selected one is meant to be seen.
        With frmSheet(0)
            .Top = 43
            .Left = 4
            .Height = 460
            .Width = 460
        End With
        With frmSheet(3)
            .Top = frmSheet(0).Top
            .Left = frmSheet(0).Left
            .Height = frmSheet(0).Height
            .Width = frmSheet(0).Width
        End With
        ' OK and Cancel stay under the sheets, where the designer puts them (Mono's font scaling would
        ' move them up under the sheets).
        ucBtnOK.Top = 520 : ucBtnCancel.Top = 520

        Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))

        ' Title
        With lblTitle
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
            .Width = Me.Width
        End With

        ' TextBoxes
        With txtComboBox
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
            .Cursor = System.Windows.Forms.Cursors.Hand
            ' The box shows the name of the current language, looked up from its number.
            .Text = LANGUAGE.GetLangName(LANGUAGE.CurrentLangNumber)
            .Font = New System.Drawing.Font(.Font.Name, 10, System.Drawing.FontStyle.Bold)
            .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            .Height = 23
        End With

        With picDD
            ' AutoSize is set and the image assigned before Left is computed, so .Width below is
            ' the image's width. The arrow then sits 2 pixels inside the right edge of
            ' txtComboBox.
            .SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
            .BackColor = txtComboBox.BackColor
            .Cursor = System.Windows.Forms.Cursors.Hand
            .Image = My.Forms.frmDigiLab.imgDD(0).Image
            .Left = txtComboBox.Left + txtComboBox.Width - .Width - 2
            .Top = 2
        End With

        With txtMP
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
            .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            .Text = UI.sMediaPlayer
        End With
        ' The label's right edge lines up with the text box's right edge, and its bottom touches
        ' the box's top. The web help and knowledge base labels below use the same placement.
        lblMPOpen.Location = New Point(txtMP.Left + txtMP.Width - lblMPOpen.Width, txtMP.Top - lblMPOpen.Height)
        lblMPOpen.ForeColor = lblMP.ForeColor
        ToolTip1.SetToolTip(lblMPOpen, "Open player")

        With txtWebHelp
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
            .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            ' An empty help path is replaced by a default and written back into UI.sHelpPath, not
            ' only into the text box.
            If UI.sHelpPath = "" Then
                UI.sHelpPath = "http://www.vendor.example/help/lab-100/"
            End If
            .Text = UI.sHelpPath
        End With
        lblWebHelpTry.Location = New Point(txtWebHelp.Left + txtWebHelp.Width - lblWebHelpTry.Width, txtWebHelp.Top - lblWebHelpTry.Height)
        lblWebHelpTry.ForeColor = lblMP.ForeColor
        ToolTip1.SetToolTip(lblWebHelpTry, "Goto site")

        With txtKB
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
            .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            ' As with the help path, an empty knowledge base path is replaced in UI itself before
            ' it is shown.
            If UI.sKnowledgeBasePath = "" Then
                UI.sKnowledgeBasePath = "http://download.vendor.example/online/kb/lab100"
            End If
            .Text = UI.sKnowledgeBasePath
        End With
        lblKBTry.Location = New Point(txtKB.Left + txtKB.Width - lblKBTry.Width, txtKB.Top - lblKBTry.Height)
        lblKBTry.ForeColor = lblMP.ForeColor
        ToolTip1.SetToolTip(lblKBTry, "Goto site")

        With txtReplicationFolder
            .BackColor = txtComboBox.BackColor
            .Text = UI.sReplicationFolder
        End With
        ' The folder is also copied into a form-level variable, apart from the text box and from
        ' UI.
        sReplicationFolder = UI.sReplicationFolder

        ' Command Buttons
        SetButtonProperties(ucBtnMP, 1500)
        SetButtonProperties(ucBtnMPClear, 1500)
        SetButtonProperties(ucBtnSelectFolderReplication, 1500)
        SetButtonProperties(ucBtnAdminPwdClear, 1500)
        SetButtonProperties(ucBtnAdminPwdSet, 1500)
        SetButtonProperties(ucBtnClearFolderReplication, 1500)
        SetButtonProperties(ucBtnCancel, 1500)

        ' Properties container forms
        With frmSheet(0)
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        End With
        With frmSheet(3)
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        End With
        With frmRemoteDirectory
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        End With

        ' Option Sheet 0 !!!!!!!!!!!!!!!!!!!!!!

        ' Mixer control, hidden
        lblMixerControl.Visible = False
        picMixerControl.Visible = False
        optMixerControlDisabled.Visible = False
        optMixerControlEnabled.Visible = False
        optMixerControlDisabled.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        optMixerControlEnabled.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))

        ' The podcast controls are set up from the stored flag before the radio buttons below are
        ' checked to match it.
        setPodcastControls(UI.bPodcastFeature)

        If UI.bPodcastFeature = True Then
            optPodcastFeatureEnabled.Checked = True
            optPodcastFeatureDisabled.Checked = False
        Else
            optPodcastFeatureEnabled.Checked = False
            optPodcastFeatureDisabled.Checked = True
        End If
        If UI.bPodcastSecure = True Then
            optFTPSecure.Checked = True
            optFTPNotSecure.Checked = False
        Else
            optFTPSecure.Checked = False
            optFTPNotSecure.Checked = True
        End If

        txtServerAddress.Text = UI.sPodcastServerAddress
        txtServerPort.Text = UI.sPodcastServerPort
        txtLoginName.Text = UI.sPodcastLoginName
        txtLoginPassword.Text = UI.sPodcastLoginPassword
        txtRSSPath.Text = UI.sPodcastRSSPath
        ' Fill the list of podcasts
        Dim rds As String = UI.sPodcastDirs1 + UI.sPodcastDirs2 + UI.sPodcastDirs3 + UI.sPodcastDirs4 + UI.sPodcastDirs5 + UI.sPodcastDirs6 + UI.sPodcastDirs7 + UI.sPodcastDirs8
        Dim rdsarray() As String = Split(rds, "|")
        Dim i As Short
        Dim rdssubarray() As String

        lstRD.Items.Clear()
        ' Both branches start the count at -1, so the first stored record goes to index 0.
        If UBound(rdsarray) > -1 Then
            ReDim aPodcastRD(UBound(rdsarray))
            ' aPodcastRD_count holds the highest index, not the number of entries. Two records
            ' give highest index 1, so the count is 1. The add handler depends on this when it grows the
            ' array by one.
            aPodcastRD_count = -1
        Else
            aPodcastRD_count = -1
        End If
        For i = 0 To UBound(rdsarray)
            If rdsarray(i) <> "" Then
                rdssubarray = Split(rdsarray(i), ";")
                ' Each record is split on ";" and its third field (index 2), the directory, is the
                ' text shown in the list.
                lstRD.Items.Add(rdssubarray(2))
                ' Empty records add no list item and take no slot in aPodcastRD, so list and
                ' array indices stay aligned.
                aPodcastRD_count += 1
                aPodcastRD(aPodcastRD_count) = rdsarray(i)
            End If
        Next i
        ' The array is cut down to the slots actually filled. If every record is empty, the count
        ' stays -1 and the array ends up with no elements.
        ReDim Preserve aPodcastRD(aPodcastRD_count)

        optStudentLoginOn.Cursor = System.Windows.Forms.Cursors.Hand
        optStudentLoginOff.Cursor = System.Windows.Forms.Cursors.Hand
        optTeacherLoignDisabled.Cursor = System.Windows.Forms.Cursors.Hand
        optTeacherLoignEnabled.Cursor = System.Windows.Forms.Cursors.Hand
        chkShowInAtt.Cursor = System.Windows.Forms.Cursors.Hand

        optPodcastFeatureDisabled.Cursor = System.Windows.Forms.Cursors.Hand
        optPodcastFeatureEnabled.Cursor = System.Windows.Forms.Cursors.Hand
        optFTPNotSecure.Cursor = System.Windows.Forms.Cursors.Hand
        optFTPSecure.Cursor = System.Windows.Forms.Cursors.Hand

        optFTPNotSecure.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        optFTPSecure.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        optPodcastFeatureDisabled.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        optPodcastFeatureEnabled.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        optTeacherLoignDisabled.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        optTeacherLoignEnabled.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        ' Each radio pair is set from a single stored Boolean, and its partner takes the negation,
        ' so exactly one of the pair is checked.
        optTeacherLoignEnabled.Checked = UI.bLoginEnabled
        optTeacherLoignDisabled.Checked = Not optTeacherLoignEnabled.Checked
        optStudentLoginOn.Checked = UI.bStudentLogin
        optStudentLoginOff.Checked = Not UI.bStudentLogin
        optStudentLoginOff.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        optStudentLoginOn.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))

        ' Load the show in attendance option
        chkShowInAtt.Checked = IIf(UI.bStudentLoginShowInAttendance, True, False)
        chkShowInAtt.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))

        ' original language
        iOriginalLanguage = TRANSLATION.DefaultLanguage
        ' the grade scale in use, which a language change or Cancel hands back to frmGrade
        lGradetype = frmGrade.GradeType

        picLanguage.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        picReplication.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        picAdminPwd.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        picMixerControl.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        picTeacherLogin.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        picStudLogin.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        picPodcastFeature.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        picPodcastLoginName.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        picPodcastLoginPwd.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        picPodcastProtocol.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        picPodcastRSSPath.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        picPodcastServerAddress.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        picMP.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        picKB.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        picWebHelp.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))

        ' This branch runs after the podcast options were loaded, so when UI.Lab90 is set it
        ' overrides the stored podcast choice with Disabled. It also locks the replication,
        ' podcast and admin password controls.
        If UI.Lab90 Then
            txtReplicationFolder.Enabled = False
            ucBtnSelectFolderReplication.Enabled = False
            ucBtnClearFolderReplication.Enabled = False
            optPodcastFeatureDisabled.Checked = True
            optPodcastFeatureDisabled.Enabled = False
            optPodcastFeatureEnabled.Enabled = False
            ucBtnAdminPwdClear.Enabled = False
            ucBtnAdminPwdSet.Enabled = False
        End If

        ' Options
        SetButtonProperties(ucBtnSheet0, 1500)
        SetButtonProperties(ucBtnSheet3, 1500)
        SetButtonProperties(ucBtnPodcastRDAdd, 1500)
        SetButtonProperties(ucBtnPodcastRDDelete, 1500)
        SetButtonProperties(ucBtnPodcastRDEdit, 1500)
        SetButtonProperties(ucBtnOK, 1500)
        ' The log button gets width 1000, not the 1500 used by the others. It stays hidden until
        ' the shift click in the MouseDown handler.
        SetButtonProperties(ucButtonViewLog, 1000)

        ' Form di menu audio
        fMenu = New frmMenu

        ' Set captions to CURRENT language
        SetCaptions()

        ' Logging
        APPLOG.WriteLine("Properties window opened")

    End Sub

    Private Sub frmProperties_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Runs on each mouse move over the form itself, not over its child controls, passing the
        ' language box.
        SetButtonHilit(txtComboBox)
    End Sub


    Private Sub frmProperties_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and written back unchanged, so this handler never blocks the close.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' Make sure nested forms are unloaded as well!!!!
        If fMenu IsNot Nothing Then
            fMenu.Close()
            fMenu.Dispose()
            fMenu = Nothing
        End If
        If fMessage IsNot Nothing Then
            fMessage.Close()
            fMessage.Dispose()
            fMessage = Nothing
        End If
        eventArgs.Cancel = Cancel
    End Sub


    Private Sub frmProperties_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' The sheet's click handler is called directly with Nothing as event args. That handler
        ' must not rely on its eventArgs.
        Select Case ActiveSheet
            Case 0 : ucBtnSheet0_Click(ucBtnSheet0, Nothing)
            Case 3 : ucBtnSheet3_Click(ucBtnSheet3, Nothing)
        End Select

        ' ToOle converts the colour because ForeColorDisabled takes an OLE colour value.
        ucBtnSheet0.ForeColorDisabled = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)
        ucBtnSheet3.ForeColorDisabled = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)
    End Sub
    ' ==========================================================================================================
    ' VIEW LOG
    ' ==========================================================================================================
    Private Sub frmProperties_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' The comparison with ModifierKeys is exact, so a left click with Ctrl+Shift hides the
        ' button. Any click other than shift plus left click hides it.
        If eventArgs.Button = Windows.Forms.MouseButtons.Left And System.Windows.Forms.Control.ModifierKeys = Windows.Forms.Keys.Shift Then

            ucButtonViewLog.Visible = True

        Else
            ucButtonViewLog.Visible = False
        End If
    End Sub

    Private Sub fInputBox_ButtonPressed(ByRef iButtonID As Short) Handles fInputbox.ButtonPressed
        Dim Sname As Object
        Dim Ssurname As Object
        Dim SRD As Object
        Dim sStudentInfo As String
        Dim i As Short
        ' Button ID 0 confirms. Any other ID closes the dialog without changing the list.
        If iButtonID = 0 Then
            Sname = fInputbox.StrValue
            Ssurname = fInputbox.StrValue2
            SRD = fInputbox.StrValue3
            ' This dialog is closed only after validation, so input that fails checkPodcastInputs
            ' stays open for correction.
            If checkPodcastInputs(CStr(Sname), CStr(Ssurname), CStr(SRD)) = False Then
                Exit Sub
            End If
            fInputbox.Close()
            Dim temp As Boolean
            temp = False
            ' The first field is passed with the flag False and the second with True. The
            ' directory field is stored as entered.
            Sname = correctPodcastField(CStr(Sname), temp)
            temp = True
            Ssurname = correctPodcastField(CStr(Ssurname), temp)


            'the separator ";" was added between the podcast directory information
            i = 0
            ' The record has the same "first;second;directory" layout that Load parses, so field 2
            ' is again the directory.
            sStudentInfo = Sname & ";" & Ssurname & ";" & SRD

            lstRD.Items.Add(SRD)
            ' The array grows by one and the count moves to the new highest index. For example,
            ' with two records the count is 1, so the array grows to index 2 and the new record
            ' goes there, the same position as the item just added to lstRD.
            ReDim Preserve aPodcastRD(aPodcastRD_count + 1)
            ' Then put it in the list
            aPodcastRD_count += 1
            aPodcastRD(aPodcastRD_count) = sStudentInfo
        Else
            fInputbox.Close()
        End If
    End Sub

    Private Sub fInputBoxMod_ButtonPressed(ByRef iButtonID As Short) Handles fInputBoxMod.ButtonPressed
        Dim Sname As Object
        Dim Ssurname As Object
        Dim SRD As Object
        Dim sStudentInfo As String
        Dim i As Short
        If iButtonID = 0 Then
            Sname = fInputBoxMod.StrValue
            Ssurname = fInputBoxMod.StrValue2
            SRD = fInputBoxMod.StrValue3
            ' As in the add handler, failed validation returns before closing, so the edit dialog
            ' stays open.
            If checkPodcastInputs(CStr(Sname), CStr(Ssurname), CStr(SRD)) = False Then
                Exit Sub
            End If
            Dim temp As Boolean
            temp = False
            Sname = correctPodcastField(CStr(Sname), temp)
            temp = True
            Ssurname = correctPodcastField(CStr(Ssurname), temp)

            'the separator ";" was added between the podcast directory information
            sStudentInfo = Sname & ";" & Ssurname & ";" & SRD
            fInputBoxMod.Close()
            ' Get the item from the listbox
            i = lstRD.SelectedIndex  ' + 1 not needed, used to be a listbox index problem
            ' Modify the items in the list
            VB6.SetItemString(lstRD, i, CStr(SRD))
            ' Modify rd in the list
            aPodcastRD(i) = sStudentInfo

        Else
            ' Any button other than 0 closes the edit dialog and leaves the record unchanged.
            fInputBoxMod.Close()
        End If
    End Sub
End Class
