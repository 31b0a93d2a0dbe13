' Handles the event logic of a properties dialog: switching the interface language, showing
' messages and an administrator-password input box, translating and mirroring captions, and
' highlighting its picture buttons. A language-menu click loads the chosen language and then
' pushes new captions through this form, the main form and each window held in the UI collections,
' and sets right-to-left layout for Arabic or Hebrew. SetButtonHilit and UnHilitButtons share the
' highlight work: they match controls by their Name string and swap between two images taken from
' frmDigiLab. m_bMenuVisible stops the dropdown picture from being changed while its menu is open.
' The podcast helpers trim slashes from path fields, check inputs, enable or disable the podcast
' controls as a group and fill in a default port when the protocol changes.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports CommDPLib

Partial Friend Class frmProperties
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button 0 stores the entered text as the password of the user named Administrator through
    ''' clsUserFilesDirs. Any other button leaves the password alone, and in both cases the input
    ''' box is closed.
    ''' </summary>
    Private Sub fInputboxPwd_ButtonPressed(ByRef iButtonID As Short) Handles fInputboxPwd.ButtonPressed
        Dim uf As New clsUserFilesDirs
        If iButtonID = 0 Then
            uf.setPasswordbyUserName("Administrator", fInputboxPwd.StrValue)
        End If
        fInputboxPwd.Close()
    End Sub

    Private Sub fMenu_MenuClick(ByRef lIndex As Integer, ByRef sMenukey As String, ByRef sMenuText As String) Handles fMenu.MenuClick
        Dim sErrMsg As String
        Dim lError As Integer
        Dim sCaption As String

        Dim cMenuForm As frmTMethod = Nothing
        Dim cStatusBar As frmStatusBar = Nothing
        Dim cSourceControlWindow As frmSourceControls = Nothing
        Dim cCDPlayerWindow As frmCDPlayer = Nothing

        ' Menu indexes start at 1 while m_LanguageNumbers is read at lIndex - 1, so the first menu
        ' entry maps to element 0. Setting DefaultLanguage is the load attempt, and a non-empty
        ' LastErrorMsg read right after it is what marks failure, so the two lines must stay
        ' together.
        TRANSLATION.DefaultLanguage = m_LanguageNumbers.GetByIndex(lIndex - 1)
        sErrMsg = TRANSLATION.LastErrorMsg

        ' On failure the language DLL name is looked up only to show it in the message. If that
        ' lookup also fails, sCaption is Nothing and the message shows just the surrounding text.
        ' The combo box is then set back to the name of LANGUAGE.CurrentLangNumber rather than the
        ' rejected choice.
        If Len(sErrMsg) > 0 Then
            If Not TRANSLATION.GetLanguageDllName(m_LanguageNumbers.Item(lIndex - 1), sCaption, lError) Then
                sCaption = Nothing
            End If
            ShowMessage(TRANSLATION.text(10571, "") & " " & CStr(7000), TRANSLATION.text(10831, "") & "__" & Space(5) & sCaption & "__" & TRANSLATION.text(10832, ""))
            txtComboBox.Text = LANGUAGE.GetLangName(LANGUAGE.CurrentLangNumber)
        Else

            ' Set the UI language and all the properties in the GUI
            'UPGRADE_WARNING: Couldn't resolve default property of object m_LanguageNumbers(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Dim sLang As String = LANGUAGE.GetCultureName((m_LanguageNumbers.GetByIndex(lIndex - 1)))
            ' The culture name from LANGUAGE becomes the thread's UI culture, and the same
            ' CultureInfo supplies the ISO code and English name written to the log at the end.
            Dim CurrentCI As New Globalization.CultureInfo(sLang)
            System.Threading.Thread.CurrentThread.CurrentUICulture = CurrentCI
            ' The menu text must be in txtComboBox before SetCaptions runs, because SetCaptions
            ' recomputes UI.bRightToLeft from that text ("Arabic" or "Hebrew") and overwrites the
            ' value chosen from the culture name just below.
            txtComboBox.Text = sMenuText
            Select Case sLang
                Case "ar", "he"
                    UI.bRightToLeft = True
                Case Else
                    UI.bRightToLeft = False
            End Select

            ' This form is re-captioned first, then the main, grade and copy forms. The
            ' student-record controls and the monitor panel are re-captioned only when their
            ' visibility flags are set. GradeType is assigned just before frmGrade.SetCaptions.
            SetCaptions()
            frmDigiLab.SetCaptions()
            frmGrade.GradeType = lGradetype
            frmGrade.SetCaptions()
            frmCopyBG.SetCaptions()
            If UI.bStudRecWindowVisible Then
                frmStudRecControls.SetCaptions()
            End If
            If UI.bMonitorWindowVisible Then
                frmDigiLab.SetMonitorPanelCaptions()
            End If

            ' Each window held in the UI collections is re-captioned as well, so windows opened
            ' before the switch pick up the new language without being reopened.
            For Each cMenuForm In UI.cMethodForms
                cMenuForm.SetCaptions()
            Next

            For Each cStatusBar In UI.cStatusBars
                cStatusBar.SetCaptions()
            Next

            For Each cSourceControlWindow In UI.cSourceControlWindows
                cSourceControlWindow.SetCaptions()
            Next

            For Each cCDPlayerWindow In UI.cCDPlayerWindows
                cCDPlayerWindow.SetCaptions()
            Next

            ' Right to left for Arabic and Hebrew
            If UI.bRightToLeft Then
                ' The monitor panel and its grade menu are mirrored only when the monitor window
                ' is visible. The flag tested above was last written by the SetCaptions calls, not
                ' by the culture-name check earlier in this branch.
                If UI.bMonitorWindowVisible Then
                    With frmDigiLab.fMonitorPanel
                        .RightToLeft = System.Windows.Forms.RightToLeft.Yes
                        .RightToLeftLayout = True 'required for the shape.ctl
                        .fGrademenu.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                        .fGrademenu.RightToLeftLayout = True
                    End With
                End If
            Else
                If UI.bMonitorWindowVisible Then
                    With frmDigiLab.fMonitorPanel
                        .RightToLeft = System.Windows.Forms.RightToLeft.No
                        .RightToLeftLayout = False 'required for the shape.ctl
                        .fGrademenu.RightToLeft = System.Windows.Forms.RightToLeft.No
                        .fGrademenu.RightToLeftLayout = False
                    End With
                End If
            End If

            APPLOG.WriteLine("GUI language changed to: " & CurrentCI.TwoLetterISOLanguageName.ToString & " = " & CurrentCI.EnglishName)
        End If
    End Sub


    ''' <summary>
    ''' Puts the dropdown picture back to image 0, the normal state, since SetButtonHilit uses image
    ''' 1 for highlight. Clearing m_bMenuVisible lets later hover highlighting change picDD again.
    ''' </summary>
    Private Sub fMenu_MenuHide() Handles fMenu.MenuHide
        m_bMenuVisible = False
        picDD.Image = frmDigiLab.imgDD(0).Image
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' fMessage is shown modally by ShowMessage. Closing it here ends that ShowDialog call, after
    ''' which ShowMessage disposes it.
    ''' </summary>
    Private Sub fMessage_ButtonPressed(ByRef iButtonID As Short) Handles fMessage.ButtonPressed
        fMessage.Close()
        m_bMessageWindowVisible = False
    End Sub

    ''' <summary>
    ''' An empty name matches no button, so UnHilitButtons returns every button to its normal image
    ''' when the pointer moves over the sheet area.
    ''' </summary>
    Private Sub frmSheet_MouseMove(ByRef Index As Short, ByRef Button As Short, ByRef Shift As Short, ByRef X As Single, ByRef Y As Single)
        UnHilitButtons("")
    End Sub

    ''' <summary>
    ''' Sets m_bMessageWindowVisible before showing and relies on fMessage_ButtonPressed to clear
    ''' it. The form is created fresh on each call and released once ShowDialog returns, so fMessage
    ''' is Nothing whenever no message is open.
    ''' </summary>
    Private Sub ShowMessage(ByRef sTitle As String, ByRef sMessage As String)
        m_bMessageWindowVisible = True
        fMessage = New frmSimpleMessage
        With fMessage
            .SetTitleCaption(sTitle)
            .SetMessage(sMessage, "")
            ' SetWinPosition receives this form's Left and Top each multiplied by 15, which places
            ' the message relative to this form.
            .SetWinPosition(15 * Me.Left, 15 * Me.Top)
            .ShowDialog(Me)
        End With
        fMessage.Dispose()
        fMessage = Nothing
    End Sub

    ''' <summary>
    ''' Every translated string is fetched from TRANSLATION by numeric ID with an empty default, so
    ''' this must run again after each language change. It also sets right-to-left layout for this
    ''' form and for the main form's three menus.
    ''' </summary>
    Private Sub SetCaptions()

        lblTitle.Text = "Lab 100 " & TRANSLATION.text(10633, "") 'Properties
        lblSelectLanguage.Text = TRANSLATION.text(10661, "")
        ucBtnSheet0.Caption = TRANSLATION.text(10633, "")
        ucBtnSheet3.Caption = TRANSLATION.text(11241, "") 'ViewLog
        ucBtnPodcastRDAdd.Caption = TRANSLATION.text(11196, "")
        ucBtnPodcastRDDelete.Caption = TRANSLATION.text(11197, "")
        ucBtnPodcastRDEdit.Caption = TRANSLATION.text(10564, "")
        ' The title of the separate remote-directory form is translated here as well, so it
        ' follows the language switch even though that form is not walked below.
        frmRemoteDirectory.Text = TRANSLATION.text(11198, "")
        ucBtnMP.Caption = TRANSLATION.text(10746, "")
        ucBtnMPClear.Caption = TRANSLATION.text(10525, "")
        ucBtnOK.Caption = TRANSLATION.text(10621, "")
        ucButtonViewLog.Caption = "Open log"
        ucBtnCancel.Caption = TRANSLATION.text(10522, "")

        lblSelectReplicationFolder.Text = TRANSLATION.text(11137, "")
        ucBtnSelectFolderReplication.Caption = TRANSLATION.text(10746, "")
        lblAdminPwd.Text = TRANSLATION.text(11259, "")
        ucBtnAdminPwdClear.Caption = TRANSLATION.text(10525, "")
        ucBtnAdminPwdSet.Caption = TRANSLATION.text(11260, "")
        ucBtnClearFolderReplication.Caption = TRANSLATION.text(10525, "")

        lblProtocol.Text = TRANSLATION.text(11199, "")
        optFTPNotSecure.Text = TRANSLATION.text(11200, "")
        optFTPSecure.Text = TRANSLATION.text(11201, "")

        Dim displayPodcast = True
        ' The podcast label and both options are made visible unconditionally each time captions
        ' are set.
        lblPodcastFeature.Visible = True
        optPodcastFeatureDisabled.Visible = True
        optPodcastFeatureEnabled.Visible = True

        lblPodcastFeature.Text = TRANSLATION.text(11202, "")
        optPodcastFeatureDisabled.Text = TRANSLATION.text(11129, "")
        optPodcastFeatureEnabled.Text = TRANSLATION.text(11128, "")
        lblServerAddress.Text = TRANSLATION.text(11203, "")
        lblLoginName.Text = TRANSLATION.text(11204, "")
        lblLoginPassword.Text = TRANSLATION.text(11205, "")
        lblRSSPath.Text = TRANSLATION.text(11206, "")

        picMP.Visible = True
        lblMP.Text = TRANSLATION.text(11242, "")

        'Knowledge Base
        lblKB.Text = TRANSLATION.text(11283, "")
        lblWebhelp.Text = TRANSLATION.text(11284, "")

        lblMixerControl.Text = TRANSLATION.text(11178, "")
        optMixerControlEnabled.Text = TRANSLATION.text(11128, "")
        optMixerControlDisabled.Text = TRANSLATION.text(11129, "")

        'Teacher Login
        lblTeacherLogin.Text = TRANSLATION.text(11261, "")
        optTeacherLoignDisabled.Text = TRANSLATION.text(11129, "")
        optTeacherLoignEnabled.Text = TRANSLATION.text(11128, "")

        'Student Login
        lblStudLogin.Text = TRANSLATION.text(10796, "")
        optStudentLoginOff.Text = TRANSLATION.text(10798, "")
        optStudentLoginOn.Text = TRANSLATION.text(10797, "")

        ' UI.bRightToLeft is derived from the combo's displayed language name, not from the
        ' culture. Any text other than exactly "Arabic" or "Hebrew" gives left-to-right.
        Select Case txtComboBox.Text
            Case "Arabic", "Hebrew"
                UI.bRightToLeft = True
            Case Else
                UI.bRightToLeft = False
        End Select
        ' Right to left for Arabic and Hebrew
        If UI.bRightToLeft Then
            frmDigiLab.fMenu.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            frmDigiLab.fMenu.RightToLeftLayout = True
            frmDigiLab.fHelpMenu.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            frmDigiLab.fHelpMenu.RightToLeftLayout = True
            frmDigiLab.fSeatingPlanMenu.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            frmDigiLab.fSeatingPlanMenu.RightToLeftLayout = True
            Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            Me.RightToLeftLayout = True
            Dim parent1 As Control
            'UPGRADE_WARNING: Couldn't resolve default property of object Me.Controls. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            For Each parent1 In Me.Controls
                ' The walk reaches only three levels: controls placed directly on the form,
                ' children of a GroupBox, and children of a Panel inside a GroupBox. Controls
                ' nested any other way keep their previous setting.
                parent1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                If TypeOf parent1 Is GroupBox Then
                    Dim parent2 As Control
                    'UPGRADE_WARNING: Couldn't resolve default property of object parent1.Controls. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    For Each parent2 In parent1.Controls
                        parent2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                        If TypeOf parent2 Is Panel Then
                            Dim ctrl As Control
                            'UPGRADE_WARNING: Couldn't resolve default property of object parent2.Controls. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            For Each ctrl In parent2.Controls
                                ctrl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                                ' Labels inside those panels keep RightToLeft set to No but get
                                ' TopRight alignment, so their text sits against the right edge of
                                ' the mirrored layout.
                                If TypeOf ctrl Is Label Then
                                    ctrl.RightToLeft = System.Windows.Forms.RightToLeft.No
                                    CType(ctrl, Label).TextAlign = ContentAlignment.TopRight
                                End If
                            Next ctrl
                        End If
                    Next parent2
                End If
            Next parent1
        Else
            ' This branch undoes every property the right-to-left branch set, including label
            ' alignment back to TopLeft. Switching away from Arabic or Hebrew therefore restores
            ' the left-to-right layout.
            frmDigiLab.fMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
            frmDigiLab.fMenu.RightToLeftLayout = False
            frmDigiLab.fHelpMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
            frmDigiLab.fHelpMenu.RightToLeftLayout = False
            frmDigiLab.fSeatingPlanMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
            frmDigiLab.fSeatingPlanMenu.RightToLeftLayout = False
            Me.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.RightToLeftLayout = False
            Dim parent1 As Control
            'UPGRADE_WARNING: Couldn't resolve default property of object Me.Controls. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            For Each parent1 In Me.Controls
                parent1.RightToLeft = System.Windows.Forms.RightToLeft.No
                If TypeOf parent1 Is GroupBox Then
                    Dim parent2 As Control
                    'UPGRADE_WARNING: Couldn't resolve default property of object parent1.Controls. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    For Each parent2 In parent1.Controls
                        parent2.RightToLeft = System.Windows.Forms.RightToLeft.No
                        If TypeOf parent2 Is Panel Then
                            Dim ctrl As Control
                            'UPGRADE_WARNING: Couldn't resolve default property of object parent2.Controls. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            For Each ctrl In parent2.Controls
                                ctrl.RightToLeft = System.Windows.Forms.RightToLeft.No
                                If TypeOf ctrl Is Label Then
                                    CType(ctrl, Label).TextAlign = ContentAlignment.TopLeft
                                End If
                            Next ctrl
                        End If
                    Next parent2
                End If
            Next parent1
        End If
        ' Runs after both walks, so it overrides whatever they set on the combo box and keeps
        ' language names left-to-right in either mode.
        txtComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Dim parentCtrl As Object
        'UPGRADE_WARNING: Couldn't resolve default property of object Me.Controls. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        For Each parentCtrl In Me.Controls
            If (TypeOf parentCtrl Is TextBox) Or (TypeOf parentCtrl Is Label) Or (TypeOf parentCtrl Is RadioButton) Then
            End If
            If TypeOf parentCtrl Is Lab100PicButton Then
            End If
        Next
        parentCtrl = Nothing

    End Sub

    ''' <summary>
    ''' Strips all trailing slashes, then all leading ones, then optionally adds a single leading
    ''' slash. For example, "//feeds/rss/" becomes "feeds/rss" and then "/feeds/rss"; with
    ''' putSlashBefore False it stays "feeds/rss". An empty input, or one made only of slashes,
    ''' returns "", because the loops stop once Right or Left yields an empty string and no slash is
    ''' added to an empty result.
    ''' </summary>
    Function correctPodcastField(ByVal s As String, Optional ByRef putSlashBefore As Boolean = True) As String
        Dim sAns As String

        sAns = ""
        'UPGRADE_WARNING: Couldn't resolve default property of object s. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Do While ((VB.Right(s, 1) = "/") And (Len(s) >= 0))
            'UPGRADE_WARNING: Couldn't resolve default property of object s. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            s = VB.Left(s, Len(s) - 1)
        Loop
        'UPGRADE_WARNING: Couldn't resolve default property of object s. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Do While ((VB.Left(s, 1) = "/") And (Len(s) >= 0))
            'UPGRADE_WARNING: Couldn't resolve default property of object s. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            s = VB.Right(s, Len(s) - 1)
        Loop
        If putSlashBefore Then
            If s <> "" Then
                'UPGRADE_WARNING: Couldn't resolve default property of object s. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                s = "/" & s
            End If
        End If
        'UPGRADE_WARNING: Couldn't resolve default property of object correctPodcastField. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        correctPodcastField = s
    End Function

    ''' <summary>
    ''' Returns False only when s3 is empty. The values of s1 and s2 do not affect the result.
    ''' </summary>
    Function checkPodcastInputs(ByVal s1 As String, ByVal s2 As String, ByVal s3 As String) As Boolean
        Dim bAns As Boolean

        bAns = True
        If s3 = "" Then
            bAns = False
        End If
        'UPGRADE_WARNING: Couldn't resolve default property of object checkPodcastInputs. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        checkPodcastInputs = bAns
    End Function

    ''' <summary>
    ''' Switches the protocol options, the server, port, login and RSS fields, and the
    ''' remote-directory list with its add, delete and edit buttons as one group. The podcast enable
    ''' and disable options themselves are not touched.
    ''' </summary>
    Private Sub setPodcastControls(ByRef bEnabled As Boolean)
        optFTPNotSecure.Enabled = bEnabled
        optFTPSecure.Enabled = bEnabled
        txtLoginName.Enabled = bEnabled
        txtLoginPassword.Enabled = bEnabled
        txtServerAddress.Enabled = bEnabled
        txtRSSPath.Enabled = bEnabled
        txtServerPort.Enabled = bEnabled
        ucBtnPodcastRDAdd.Enabled = bEnabled
        ucBtnPodcastRDDelete.Enabled = bEnabled
        ucBtnPodcastRDEdit.Enabled = bEnabled
        lstRD.Enabled = bEnabled
    End Sub

    ''' <summary>
    ''' The number goes into the separate port text box, converted to text implicitly under Option
    ''' Strict Off. The server address field is not changed.
    ''' </summary>
    Private Sub addPortToIPAddress(ByRef port As Short)
        txtServerPort.Text = port
    End Sub

    ''' <summary>
    ''' Returns each of the thirteen picture buttons to normal image 0 of frmDigiLab.imgBtn1500
    ''' unless its Name equals name_Renamed. picDD is not handled here, and a button missing from
    ''' this list is never reset.
    ''' </summary>
    Private Sub UnHilitButtons(ByVal name_Renamed As String)

        If name_Renamed <> "ucBtnSheet0" Then
            ucBtnSheet0.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If
        If name_Renamed <> "ucBtnSheet3" Then
            ucBtnSheet3.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If
        If name_Renamed <> "ucBtnPodcastRDAdd" Then
            ucBtnPodcastRDAdd.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If
        If name_Renamed <> "ucBtnPodcastRDDelete" Then
            ucBtnPodcastRDDelete.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If
        If name_Renamed <> "ucBtnPodcastRDEdit" Then
            ucBtnPodcastRDEdit.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If
        If name_Renamed <> "ucBtnMP" Then
            ucBtnMP.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If
        If name_Renamed <> "ucBtnMPClear" Then
            ucBtnMPClear.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If
        If name_Renamed <> "ucBtnOK" Then
            ucBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If
        If name_Renamed <> "ucBtnCancel" Then
            ucBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If
        If name_Renamed <> "ucBtnSelectFolderReplication" Then
            ucBtnSelectFolderReplication.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If
        If name_Renamed <> "ucBtnClearFolderReplication" Then
            ucBtnClearFolderReplication.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If
        If name_Renamed <> "ucBtnAdminPwdClear" Then
            ucBtnAdminPwdClear.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If
        If name_Renamed <> "ucBtnAdminPwdSet" Then
            ucBtnAdminPwdSet.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If
    End Sub

    ''' <summary>
    ''' Order matters: picDD is reset first unless its menu is open, then every other button is
    ''' reset, and only the matched one gets image 1. Matching is by Name string, so renaming a
    ''' control stops its highlight without any error. A name that matches no Case only gets the
    ''' resets.
    ''' </summary>
    Private Sub SetButtonHilit(ByRef cHilitControl As Control)

        'UPGRADE_WARNING: Couldn't resolve default property of object picDD.Image. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If m_bMenuVisible = False Then
            picDD.Image = frmDigiLab.imgDD(0).Image
        End If

        ' un hilit all other buttons
        UnHilitButtons(cHilitControl.Name)
        'UPGRADE_WARNING: Couldn't resolve default property of object cHilitControl.Name. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Select Case cHilitControl.Name

            Case "ucBtnSheet0"
                'UPGRADE_WARNING: Couldn't resolve default property of object frmDigiLab.imgBtn1500(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                ucBtnSheet0.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

            Case "ucBtnSheet3"
                'UPGRADE_WARNING: Couldn't resolve default property of object frmDigiLab.imgBtn1500(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                ucBtnSheet3.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

            Case "ucBtnPodcastRDAdd"
                'UPGRADE_WARNING: Couldn't resolve default property of object frmDigiLab.imgBtn1500(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                ucBtnPodcastRDAdd.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

            Case "ucBtnPodcastRDDelete"
                'UPGRADE_WARNING: Couldn't resolve default property of object frmDigiLab.imgBtn1500(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                ucBtnPodcastRDDelete.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

            Case "ucBtnPodcastRDEdit"
                'UPGRADE_WARNING: Couldn't resolve default property of object frmDigiLab.imgBtn1500(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                ucBtnPodcastRDEdit.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

            Case "ucBtnMP"
                'UPGRADE_WARNING: Couldn't resolve default property of object frmDigiLab.imgBtn1500(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                ucBtnMP.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

            Case "ucBtnMPClear"
                'UPGRADE_WARNING: Couldn't resolve default property of object frmDigiLab.imgBtn1500(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                ucBtnMPClear.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

            Case "ucBtnOK"
                'UPGRADE_WARNING: Couldn't resolve default property of object frmDigiLab.imgBtn1500(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                ucBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

            Case "ucBtnCancel"
                'UPGRADE_WARNING: Couldn't resolve default property of object frmDigiLab.imgBtn1500(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                ucBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

            Case "ucBtnSelectFolderReplication"
                'UPGRADE_WARNING: Couldn't resolve default property of object frmDigiLab.imgBtn1500(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                ucBtnSelectFolderReplication.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

            Case "ucBtnClearFolderReplication"
                'UPGRADE_WARNING: Couldn't resolve default property of object frmDigiLab.imgBtn1500(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                ucBtnClearFolderReplication.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

            Case "ucBtnAdminPwdClear"
                'UPGRADE_WARNING: Couldn't resolve default property of object frmDigiLab.imgBtn1500(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                ucBtnAdminPwdClear.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

            Case "ucBtnAdminPwdSet"
                'UPGRADE_WARNING: Couldn't resolve default property of object frmDigiLab.imgBtn1500(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                ucBtnAdminPwdSet.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image

            ' picDD is highlighted only while its menu is closed, matching the check at the top
            ' and fMenu_MenuHide, so an open menu keeps its current picture.
            Case "picDD"
                'UPGRADE_WARNING: Couldn't resolve default property of object picDD.Image. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If m_bMenuVisible = False Then
                    picDD.Image = frmDigiLab.imgDD(1).Image
                End If

        End Select
        ' Recorded for every control passed in, including names that matched no Case.
        m_cLastHilit = cHilitControl
    End Sub

    ''' <summary>
    ''' Returns the chosen executable's full path, or Nothing when the dialog is cancelled.
    ''' CheckFileExists and CheckPathExists make the dialog refuse names that do not exist, and the
    ''' filter offers only .exe files. Browsing starts in the all-users Start menu Programs folder.
    ''' </summary>
    Private Function selectMediaPlayerFile() As String
        Dim oDlg1 As System.Windows.Forms.OpenFileDialog
        Dim Result As DialogResult
        Dim sResult As String
        oDlg1 = New OpenFileDialog
        With oDlg1
            .Title = TRANSLATION.text(11242, "")
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.CommonPrograms)
            .Filter = "Executable files|*.exe"
            .RestoreDirectory = True
            .CheckPathExists = True
            .CheckFileExists = True
            .ShowReadOnly = False
            Result = .ShowDialog(Me)
            If Result = DialogResult.Cancel Then
                sResult = Nothing
            Else
                sResult = .FileName
            End If
        End With
        oDlg1.Dispose()
        oDlg1 = Nothing
        ' The line is logged even on cancel, in which case nothing follows the text.
        APPLOG.WriteLine("Teacher Media player changed: " & sResult)
        selectMediaPlayerFile = sResult
    End Function

    ''' <summary>
    ''' A double-click on a remote-directory entry acts exactly like pressing the Edit button,
    ''' passing Nothing as event args, so that handler must not rely on eventArgs.
    ''' </summary>
    Private Sub lstRD_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstRD.DoubleClick
        Call ucBtnPodcastRDEdit_Click(ucBtnPodcastRDEdit, Nothing)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when a radio button loses its check and when it gains it, so the
    ''' Checked test applies only the newly selected protocol's port. Selecting plain FTP writes 21,
    ''' the well-known FTP port, replacing whatever was typed in the port box. eventSender.Checked
    ''' is resolved late-bound, which Option Strict Off allows.
    ''' </summary>
    Private Sub optFTPNotSecure_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFTPNotSecure.CheckedChanged
        If eventSender.Checked Then
            addPortToIPAddress(21)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the secure option, which writes 22, the well-known SSH port, over the
    ''' current port text.
    ''' </summary>
    Private Sub optFTPSecure_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFTPSecure.CheckedChanged
        If eventSender.Checked Then
            addPortToIPAddress(22)
        End If
    End Sub

End Class
