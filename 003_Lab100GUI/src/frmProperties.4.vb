' Holds the Properties window's Cancel path, its folder, media player and log buttons, and the
' link-like "try" labels. Cancel puts back the language held in iOriginalLanguage, resets the UI
' culture and the right-to-left flag, re-applies captions and mirroring across the main window and
' every open child window, and raises PropertiesWindowHide as its last step. The replication
' folder is chosen through a frmFolderSelection dialog, which reports back through its
' FolderSelected event and is disposed inside that handler. Each try label briefly swaps a shared
' UI path for the text typed in this window, starts the process, then restores the old path.
Partial Friend Class frmProperties
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parameterless signature for the PropertiesWindowHide event, which the Cancel handler raises
    ''' only after every window has been re-translated.
    ''' </summary>
    Public Delegate Sub PropertiesWindowHideEventHandler()
#Region "Handlers for Cancel/Close button"

    ''' <summary>
    ''' Undoes any language change made in this window by restoring the language that was saved when
    ''' the window opened, then redoing all culture-dependent captions and layout.
    ''' </summary>
    Private Sub ucBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCancel.Click

        'set language back to original if they hit cancel earlier on.
        TRANSLATION.DefaultLanguage = iOriginalLanguage


        ' The culture name drives both the thread's UI culture and the right-to-left choice, and
        ' the CultureInfo constructor throws if the name is not a known culture.
        Dim sLName = LANGUAGE.GetCultureName(TRANSLATION.DefaultLanguage)
        Dim loc As System.Globalization.CultureInfo = New System.Globalization.CultureInfo(sLName)


        System.Threading.Thread.CurrentThread.CurrentUICulture = loc
        ' Only the exact names "ar" and "he" turn on right-to-left; a regional name such as
        ' "ar-SA" falls to Case Else and gives left-to-right.
        Select Case sLName
            Case "ar", "he" 'Is the selected language Hebrew or Arabic - Right to Left
                UI.bRightToLeft = True
            Case Else
                UI.bRightToLeft = False
        End Select


        ' The three main-window menus get both RightToLeft and RightToLeftLayout, so the text
        ' direction and the mirrored layout change together.
        If UI.bRightToLeft = True Then 'Is the selected language Hebrew or Arabic - Right to Left
            frmDigiLab.fMenu.RightToLeft = Windows.Forms.RightToLeft.Yes
            frmDigiLab.fMenu.RightToLeftLayout = True
            frmDigiLab.fSeatingPlanMenu.RightToLeft = Windows.Forms.RightToLeft.Yes
            frmDigiLab.fSeatingPlanMenu.RightToLeftLayout = True
            frmDigiLab.fHelpMenu.RightToLeft = Windows.Forms.RightToLeft.Yes
            frmDigiLab.fHelpMenu.RightToLeftLayout = True
        Else
            frmDigiLab.fMenu.RightToLeft = Windows.Forms.RightToLeft.No
            frmDigiLab.fMenu.RightToLeftLayout = False
            frmDigiLab.fSeatingPlanMenu.RightToLeft = Windows.Forms.RightToLeft.No
            frmDigiLab.fSeatingPlanMenu.RightToLeftLayout = False
            frmDigiLab.fHelpMenu.RightToLeft = Windows.Forms.RightToLeft.No
            frmDigiLab.fHelpMenu.RightToLeftLayout = False
        End If

        '======================================
        '      Add new user lang (set title)
        '======================================

        frmDigiLab.SetCaptions()

        '====================================
        '   GRADE WINDOWS
        '====================================


        frmGrade.GradeType = lGradetype
        ' GradeType is restored first so the grade window's captions are rebuilt for the restored
        ' type.
        frmGrade.SetCaptions()

        frmCopyBG.SetCaptions()

        ' The student record controls and the monitor panel are re-captioned only while shown, so
        ' a hidden one keeps its old captions.
        If UI.bStudRecWindowVisible = True Then
            frmStudRecControls.SetCaptions()
        End If

        'Re-translate the main monitor panel
        If UI.bMonitorWindowVisible = True Then
            frmDigiLab.SetMonitorPanelCaptions()
        End If


        'Default language is for all Windows

        Dim cForm As frmTMethod
        ' Each open window in the shared UI collections re-reads its captions, so the restored
        ' language reaches every instance and not just the first.
        For Each cForm In UI.cMethodForms
            cForm.SetCaptions()
        Next cForm

        Dim cStatusBarForm As frmStatusBar
        For Each cStatusBarForm In UI.cStatusBars
            cStatusBarForm.SetCaptions()
        Next cStatusBarForm

        Dim cSourceControlWindow As frmSourceControls
        For Each cSourceControlWindow In UI.cSourceControlWindows
            cSourceControlWindow.SetCaptions()
        Next cSourceControlWindow

        Dim cCDForm As frmCDPlayer
        For Each cCDForm In UI.cCDPlayerWindows
            cCDForm.SetCaptions()
        Next cCDForm

        'Resets Right-To-Left Display if Changed
        If UI.bRightToLeft = True Then 'Is the selected language Hebrew or Arabic - Right to Left

            ' The monitor panel and its grade menu are mirrored only while the panel is visible,
            ' and this runs after its captions have been rebuilt.
            If UI.bMonitorWindowVisible = True Then

                'arabic monitor panel dynamic menu
                Dim fMP As IMonitorPanel
                fMP = frmDigiLab.fMonitorPanel
                With fMP
                    .RightToLeft = Windows.Forms.RightToLeft.Yes
                    .RightToLeftLayout = True
                    .fGrademenu.RightToLeft = Windows.Forms.RightToLeft.Yes
                    .fGrademenu.RightToLeftLayout = True

                End With
            End If
        Else
            If UI.bMonitorWindowVisible = True Then
                Dim fMP As IMonitorPanel
                fMP = frmDigiLab.fMonitorPanel
                With fMP
                    .RightToLeft = Windows.Forms.RightToLeft.No
                    .RightToLeftLayout = False
                    .fGrademenu.RightToLeft = Windows.Forms.RightToLeft.No
                    .fGrademenu.RightToLeftLayout = False
                End With
            End If
        End If


        ' Raised last, so whatever hides the window sees every caption and layout already
        ' restored.
        RaiseEvent PropertiesWindowHide()

    End Sub

    Private Sub ucBtnCancel_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCancel.MouseMove
        ' Each MouseMove handler here only passes its own button to SetButtonHilit.
        SetButtonHilit(ucBtnCancel)
    End Sub

#End Region

#Region "Handlers for options which apply immediately or inside corresponding function (sounds, replication, admin password)"

    Private Sub ucBtnSaveCurrent_Click()
        frmDigiLab.SaveDefaultSession()
    End Sub

#End Region

#Region "Handlers for Replication Folder"


    Private Sub ucBtnSelectFolderReplication_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSelectFolderReplication.Click
        ' A new dialog is made on each click and kept in the fRFolderSelection field, so the
        ' FolderSelected handler below can reach it, close it and dispose it.
        fRFolderSelection = New frmFolderSelection
        With fRFolderSelection
            .FolderName = sReplicationFolder
            .Title = TRANSLATION.Text(11137, "") ' Replication folder
            .LoadWindow()
            .ShowDialog(Me)
        End With
    End Sub
    ''' <summary>
    ''' Makes sure the stored path ends in the Lab100Replication subfolder: "C:\Data" becomes
    ''' "C:\Data\Lab100Replication", while "C:\Data\Lab100Replication" is kept as is. EndsWith is
    ''' case-sensitive here, so "C:\Data\lab100replication" still gets the suffix added.
    ''' </summary>
    Private Sub fRFolderSelection_FolderSelected(ByRef sFolder As String) Handles fRFolderSelection.FolderSelected
        If sFolder.EndsWith("Lab100Replication") = True Then
            sReplicationFolder = sFolder
        Else
            sReplicationFolder = sFolder & "\Lab100Replication"
        End If

        txtReplicationFolder.Text = sFolder
        APPLOG.WriteLine("Replication folder changed: " & sReplicationFolder)

        ' The dialog is closed, disposed and released from inside its own event, so each selection
        ' needs a fresh dialog from the button handler.
        fRFolderSelection.Close()
        fRFolderSelection.Dispose()
        fRFolderSelection = Nothing
    End Sub

    Private Sub ucBtnSelectFolderReplication_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSelectFolderReplication.MouseMove
        SetButtonHilit(ucBtnSelectFolderReplication)
    End Sub

#End Region

#Region "Handlers for Admin Password"

    Private Sub ucBtnAdminPwdClear_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnAdminPwdClear.MouseMove
        SetButtonHilit(ucBtnAdminPwdClear)
    End Sub

    Private Sub ucBtnAdminPwdSet_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnAdminPwdSet.MouseMove
        SetButtonHilit(ucBtnAdminPwdSet)
    End Sub


#End Region


    Private Sub ucBtnClearFolderReplication_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClearFolderReplication.Click
        ' Clears the stored folder and the text box together, so neither keeps the old path.
        sReplicationFolder = Nothing
        txtReplicationFolder.Text = Nothing
    End Sub

    Private Sub ucBtnClearFolderReplication_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClearFolderReplication.MouseMove
        SetButtonHilit(ucBtnClearFolderReplication)
    End Sub

#Region "Handlers for MediaPlayer"

    Private Sub ucBtnMP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnMP.Click
        Dim sSelectedFile As String
        ' Only a non-empty result is written to txtMP, so cancelling the picker keeps the current
        ' text. sMediaPlayer is not touched here, whereas the Clear button resets both.
        sSelectedFile = selectMediaPlayerFile()
        If sSelectedFile <> "" And sSelectedFile <> Nothing Then
            txtMP.Text = sSelectedFile
        End If
    End Sub

    Private Sub ucBtnMPClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnMPClear.Click
        sMediaPlayer = ""
        txtMP.Text = ""
    End Sub

    Private Sub ucBtnMP_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnMP.MouseMove
        SetButtonHilit(ucBtnMP)
    End Sub

    Private Sub ucBtnMPClear_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnMPClear.MouseMove
        SetButtonHilit(ucBtnMPClear)
    End Sub

#End Region

#Region "Handlers for View Log Button"

    Private Sub ucButtonViewLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucButtonViewLog.Click
        ' Opens the application log with the program the system has registered for its file type,
        ' using the "open" verb on the log's file name.
        Call ShellExecute(Handle.ToInt32, "open", APPLOG.FileName, vbNullString, vbNullString, 1)
    End Sub

#End Region

#Region "Mouse Enter/Leave/Click handlers for imitating hyperlinks"

    Private Sub lblWebHelpTry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWebHelpTry.Click
        Dim sPreviousPath As String
        sPreviousPath = UI.sHelpPath

        ' A blank or whitespace-only entry launches nothing, but a non-blank entry is used
        ' untrimmed.
        If txtWebHelp.Text.Trim.Length > 0 Then
            UI.sHelpPath = txtWebHelp.Text

            ' The typed path stands in UI.sHelpPath only for this StartNewProcess call, and the
            ' old value is put back right after, so trying a link does not keep the typed path.
            StartNewProcess(ProcessItem.WebHelp)

            UI.sHelpPath = sPreviousPath
        End If
    End Sub

    Private Sub lblWebHelpTry_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWebHelpTry.MouseEnter
        ' Red on hover mimics a hyperlink, and MouseLeave restores the color of the matching
        ' caption label rather than a fixed color.
        lblWebHelpTry.ForeColor = Color.Red
    End Sub

    Private Sub lblWebHelpTry_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWebHelpTry.MouseLeave
        lblWebHelpTry.ForeColor = lblWebhelp.ForeColor
    End Sub

    Private Sub lblKBTry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblKBTry.Click
        Dim sPreviousPath As String
        sPreviousPath = UI.sKnowledgeBasePath

        ' Works like the web help try: a non-blank entry is swapped into UI.sKnowledgeBasePath
        ' around the launch, and the old path is restored after.
        If txtKB.Text.Trim.Length > 0 Then
            UI.sKnowledgeBasePath = txtKB.Text

            StartNewProcess(ProcessItem.KnowledgeBase)

            UI.sKnowledgeBasePath = sPreviousPath
        End If
    End Sub

    Private Sub lblKBTry_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblKBTry.MouseEnter
        lblKBTry.ForeColor = Color.Red
    End Sub

    Private Sub lblKBTry_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblKBTry.MouseLeave
        lblKBTry.ForeColor = lblKB.ForeColor
    End Sub

    Private Sub lblMPOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMPOpen.Click
        Dim sPreviousPath As String
        sPreviousPath = UI.sMediaPlayer

        ' Launches the typed media player path through the same swap and restore of
        ' UI.sMediaPlayer, leaving the saved player setting unchanged.
        If txtMP.Text.Trim.Length > 0 Then
            UI.sMediaPlayer = txtMP.Text

            StartNewProcess(ProcessItem.MediaPlayer)

            UI.sMediaPlayer = sPreviousPath
        End If
    End Sub

    Private Sub lblMPOpen_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMPOpen.MouseEnter
        Me.lblMPOpen.ForeColor = Color.Red
    End Sub

    Private Sub lblMPOpen_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMPOpen.MouseLeave
        Me.lblMPOpen.ForeColor = Me.lblMP.ForeColor
    End Sub

#End Region
End Class
