' Saves the Properties window's fields, handles the language drop-down, the administrator password
' buttons and the podcast on/off switch, and highlights controls under the mouse. OK writes each
' value into one settings section and joins the podcast directory records into a single string
' spread over eight keys. It then reloads the settings with GetRegistryEntries and raises
' PropertiesWindowHide. The language menu is rebuilt from the registry on each press and shown
' through fMenu. m_bMenuVisible stops a second press from opening it again, and fMenu_MenuClick
' maps the chosen index through m_LanguageNumbers.
Option Strict Off
Option Explicit On

''' <summary>
''' The Properties window's OK button, which stores what the window edits in the settings file
''' where GetRegistryEntries reads it back, the language list, the admin password buttons, the
''' podcast options, the title-bar drag and the hover handlers.
''' </summary>
Partial Friend Class frmProperties

    Private Sub ucBtnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnOK.Click
        ' S is the one section every value below is written to.
        Const S As String = REGKEY_THISAPPLICATIONSETTINGS
        Dim i As Integer
        Dim sDirs As String = ""

        ' The replication folder comes from the sReplicationFolder field, not from a text box.
        SetValueToIniFile(S, REGVAL_REPLICATION_FOLDER, sReplicationFolder, True)
        SetValueToIniFile(S, REGVAL_MEDIA_PLAYER, txtMP.Text, True)
        SetValueToIniFile(S, REGVAL_HELP, txtWebHelp.Text, True)
        SetValueToIniFile(S, REGVAL_KNOWLEDGEBASE, txtKB.Text, True)
        ' The student login option and its attendance display are stored as the STUDENT_LOGIN_ON
        ' and STUDENT_LOGIN_OFF constants, not as 1 and 0.
        SetValueToIniFile(S, REGVAL_STUDENT_LOGIN, IIf(optStudentLoginOn.Checked, STUDENT_LOGIN_ON, STUDENT_LOGIN_OFF), True)
        SetValueToIniFile(S, REGVAL_STUDENT_LOGIN_SHOW_ATT, IIf(chkShowInAtt.Checked, STUDENT_LOGIN_ON, STUDENT_LOGIN_OFF), True)
        ' 1 and 0: the reader takes -1 for "not set"
        SetValueToIniFile(S, REGVAL_LOGIN_ENABLED, IIf(optTeacherLoignEnabled.Checked, 1, 0), True)
        SetValueToIniFile(S, REGVAL_PODCAST_FEATURE_ENABLED, IIf(optPodcastFeatureEnabled.Checked, 1, 0), True)
        SetValueToIniFile(S, REGVAL_PODCAST_PROTOCOL_SECTURE, IIf(optFTPSecure.Checked, 1, 0), True)
        SetValueToIniFile(S, REGVAL_PODCAST_SERVER_ADDRESS, txtServerAddress.Text, True)
        SetValueToIniFile(S, REGVAL_PODCAST_SERVER_PORT, txtServerPort.Text, True)
        SetValueToIniFile(S, REGVAL_PODCAST_LOGIN_NAME, txtLoginName.Text, True)
        ' The file gets what EncryptString returns, not the typed text.
        SetValueToIniFile(S, REGVAL_PODCAST_LOGIN_PWD, EncryptString(txtLoginPassword.Text), True)
        SetValueToIniFile(S, REGVAL_PODCAST_RSS_PATH, txtRSSPath.Text, True)

        ' The records, "|"-separated, go in the first of the eight values that the reader joins.
        For i = 0 To aPodcastRD_count
            ' Empty records are skipped and each kept record is prefixed with "|": for records A
            ' and B, sDirs becomes "|A|B".
            If aPodcastRD(i) <> "" Then sDirs = sDirs & "|" & aPodcastRD(i)
        Next i
        ' Mid from position 2 drops the leading "|", so "|A|B" becomes "A|B"; with no records the
        ' string stays empty.
        sDirs = Mid(sDirs, 2)
        ' The first key gets the joined string; sDirs is then cleared, so keys 2 to 8 are written
        ' empty and nothing left in them is joined back in when the settings are read.
        For Each sKey As String In New String() {REGVAL_PODCAST_DIRS1, REGVAL_PODCAST_DIRS2, REGVAL_PODCAST_DIRS3, REGVAL_PODCAST_DIRS4, REGVAL_PODCAST_DIRS5, REGVAL_PODCAST_DIRS6, REGVAL_PODCAST_DIRS7, REGVAL_PODCAST_DIRS8}
            SetValueToIniFile(S, sKey, sDirs, True)
            sDirs = ""
        Next sKey

        ' Reads the stored values back so the program uses them before the window is hidden.
        GetRegistryEntries()
        APPLOG.WriteLine("Properties changes SAVED")
        RaiseEvent PropertiesWindowHide()
    End Sub

    Private Sub ucBtnOK_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnOK.MouseMove
        SetButtonHilit(ucBtnOK)
    End Sub

    ''' <summary>
    ''' The languages listed in the registry; fMenu_MenuClick finds the chosen one's number at
    ''' the menu index in m_LanguageNumbers.
    ''' </summary>
    Private Sub txtComboBox_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtComboBox.MouseDown
        ' The list is fetched again on every press, so languages added to the registry appear
        ' without reopening the window.
        Dim asLanguageIDs() As String = clsRegistryHandler.GetLanguageIDs()
        ' Does nothing if the menu is already showing or the registry lists no languages.
        If m_bMenuVisible Or asLanguageIDs Is Nothing Then Exit Sub
        m_LanguageNumbers.Clear()
        With fMenu
            .MenuItemFontSize = 10
            .CboBoxType = True
            .ClearMenu()
            For Each sID As String In asLanguageIDs
                ' The key is the item's position: the first language gets key 0, the second key 1,
                ' which matches the menu index.
                m_LanguageNumbers.Add(m_LanguageNumbers.Count, CInt(sID))
                .AddMenuItem(LANGUAGE.GetLangName(CInt(sID)), sID, False, False, False)
            Next sID
            ' The menu is placed in screen coordinates: the form's offset plus the parent's offset
            ' plus the box's own, with 5 added across and three box heights plus 17 added down.
            .DisplayMenuItems(txtComboBox, Me.Left + txtComboBox.Parent.Left + txtComboBox.Left + 5, Me.Top + txtComboBox.Parent.Top + (txtComboBox.Height * 3) + 17, txtComboBox.Width, txtComboBox.Height)
        End With
        picDD.Image = frmDigiLab.imgDD(2).Image
        m_bMenuVisible = True
    End Sub

    Private Sub txtComboBox_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtComboBox.MouseMove
        SetButtonHilit(txtComboBox)
    End Sub

    Private Sub picDD_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picDD.MouseDown
        ' A press on the arrow picture acts as a press on the box itself.
        txtComboBox_MouseDown(txtComboBox, eventArgs)
    End Sub

    Private Sub picDD_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picDD.MouseMove
        SetButtonHilit(picDD)
    End Sub

    Private Sub picLanguage_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picLanguage.MouseMove
        SetButtonHilit(picLanguage)
    End Sub

    Private Sub picReplication_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picReplication.MouseMove
        SetButtonHilit(picReplication)
    End Sub

    Private Sub txtReplicationFolder_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtReplicationFolder.TextChanged
        ' Keeps the caret at the end of the text, so the end of a long path stays in view.
        txtReplicationFolder.SelectionStart = Len(txtReplicationFolder.Text)
    End Sub

    ''' <summary>
    ''' Asks for the new Administrator password; fInputboxPwd_ButtonPressed stores it.
    ''' </summary>
    Private Sub ucBtnAdminPwdSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnAdminPwdSet.Click
        fInputboxPwd = New frmInputBox
        With fInputboxPwd
            .setFormToPwd()
            .SetTitleCaption(lblAdminPwd.Text)
            .SetMessage(TRANSLATION.text(11258, ""), "", "")
            .SetButtonCaption(TRANSLATION.text(10621, ""), TRANSLATION.text(10522, ""))
            .ShowDialog(Me)
        End With
        ' ShowDialog is modal, so fInputboxPwd_ButtonPressed has already run by this line and the
        ' reference can be released.
        fInputboxPwd = Nothing
    End Sub

    ''' <summary>
    ''' An empty password lets the Administrator in without asking (frmLogin).
    ''' </summary>
    Private Sub ucBtnAdminPwdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnAdminPwdClear.Click
        Dim uf As New clsUserFilesDirs
        ' Takes effect at once, independent of the OK button.
        uf.setPasswordbyUserName("Administrator", "")
        APPLOG.WriteLine("Administrator password cleared")
    End Sub

    Private Sub optPodcastFeatureEnabled_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPodcastFeatureEnabled.CheckedChanged
        ' Both option buttons fire CheckedChanged when the choice changes; only the one that
        ' becomes checked acts, so each switch calls setPodcastControls once.
        If eventSender.Checked Then setPodcastControls(True)
    End Sub

    Private Sub optPodcastFeatureDisabled_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPodcastFeatureDisabled.CheckedChanged
        If eventSender.Checked Then setPodcastControls(False)
    End Sub

    Private Sub ucBtnPodcastRDAdd_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnPodcastRDAdd.MouseMove
        SetButtonHilit(ucBtnPodcastRDAdd)
    End Sub

    Private Sub ucBtnPodcastRDDelete_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnPodcastRDDelete.MouseMove
        SetButtonHilit(ucBtnPodcastRDDelete)
    End Sub

    Private Sub ucBtnPodcastRDEdit_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnPodcastRDEdit.MouseMove
        SetButtonHilit(ucBtnPodcastRDEdit)
    End Sub

    Private Sub ucBtnSheet0_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSheet0.MouseMove
        SetButtonHilit(ucBtnSheet0)
    End Sub

    Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
        If eventArgs.Button = MouseButtons.Left Then
            MOVE_OFFSET_X = eventArgs.X 'Record where we are on the form
            MOVE_OFFSET_Y = eventArgs.Y
        End If
    End Sub

    Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
        If eventArgs.Button = MouseButtons.Left And Me.WindowState = FormWindowState.Normal Then
            ' BoundsSpecified.X Or BoundsSpecified.Y changes only the location, so the zero width
            ' and height are ignored.
            Me.SetBounds(Me.Left + eventArgs.X - MOVE_OFFSET_X, Me.Top + eventArgs.Y - MOVE_OFFSET_Y, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
        End If
    End Sub

End Class
