' Builds the seating-plan menu from the .CLF files in a folder under UI.sSeatingPlanFolderRoot and
' carries out its actions. A top-level menu, where m_fParent is Nothing, lists the root folder and
' adds open, save and report. A submenu lists a sub-folder and offers to remove it. Timer1 opens
' and closes those submenus as the hovered item changes. Confirmations go through a modal
' frmSimpleMessage whose ButtonPressed handler sets m_bOKButtonPressed, which callers read once
' ShowDialog has returned. Open, save and the dialog handlers put frmDigiLab back into OBSERVE
' mode with no session state.
Imports Scripting

''' <summary>
''' The seating-plan part of frmMenu: the folder submenus and the open, save, remove, report and
''' folder items of the seating-plan menu.
''' </summary>
Partial Public Class frmMenu

    Private WithEvents fSimpleMessage As frmSimpleMessage
    Private WithEvents fSaveSeatingPlan As frmSaveSeatingPlan

    ''' <summary>
    ''' Any key not listed here, such as a plan's relative file name, falls through and does
    ''' nothing.
    ''' </summary>
    Private Sub SeatingPlanMenuClick(ByVal sMenuKey As String)
        Select Case sMenuKey
            Case "openSP"
                openSeatingPlan()
            Case "saveSP"
                saveSeatingPlan()
            Case "removeSP"
                removeSeatingPlan()
            Case "removeF"
                removeFolder()
            Case "emptyF"
                emptyFolder()
            Case "ReportSP"
                reportSeatingPlan()
        End Select
    End Sub

    ''' <summary>
    ''' sDirectoryPath is relative to the root, and empty means the root itself. A missing folder is
    ''' created first. If that fails, the function returns False and adds no items. Only files
    ''' ending in .CLF, checked in any letter case, become items: the caption is the name without
    ''' its last four characters, and the key is the path relative to the root. For example, "Year7"
    ''' with "Smith.clf" gives the caption "Smith" and the key "Year7\Smith.clf".
    ''' </summary>
    Public Function AddSeatingPlansMenu(ByRef sDirectoryPath As String) As Boolean
        Dim lCounter As Integer
        Dim sTmp As String
        Dim sName As String
        Dim sFileNameKey As String
        Dim fsoFolder As New FileSystemObject()
        Dim cFolder As Folder
        Dim lNrOfItems As Integer
        If Not fsoFolder.FolderExists(UI.sSeatingPlanFolderRoot & "\" & sDirectoryPath) Then
            If CreateFolder(UI.sSeatingPlanFolderRoot & "\" & sDirectoryPath) = False Then
                AddSeatingPlansMenu = False
                GoTo AddSeatingPlansMenuExit
            End If
        End If
        cFolder = fsoFolder.GetFolder(UI.sSeatingPlanFolderRoot & "\" & sDirectoryPath)
        ' The sorted copy is a VB Collection, so it is indexed from 1 to Count.
        Dim cSortedFiles As Collection = frmReplicate.sort(cFolder.Files)

        lNrOfItems = cSortedFiles.Count
        For lCounter = 1 To lNrOfItems
            sTmp = cSortedFiles.Item(lCounter).ToString.ToUpper
            If sTmp.EndsWith(".CLF") Then
                sName = CStr(cSortedFiles.Item(lCounter))
                sFileNameKey = sDirectoryPath & "\" & sName
                ' At the root, the key is the bare file name rather than one with a leading
                ' backslash.
                If sDirectoryPath = vbNullString Then sFileNameKey = sName
                sTmp = sName.Substring(0, Len(sName) - 4)
                AddMenuItem(sTmp, sFileNameKey)
            End If
        Next lCounter
        AddSeatingPlansMenu = True

        ' Only the top-level menu gets this item, whose caption and key are both text 10504, ahead
        ' of the separator.
        If m_fParent Is Nothing Then
            AddMenuItem(TRANSLATION.text(10504, ""), TRANSLATION.text(10504, ""))
        End If
        AddSeparator()
        If m_fParent Is Nothing Then
            AddMenuItem(TRANSLATION.text(10759, ""), "openSP")
            AddMenuItem(TRANSLATION.text(10752, ""), "saveSP")
            AddMenuItem(TRANSLATION.text(11149, ""), "ReportSP")

        Else
            AddMenuItem(TRANSLATION.text(10754, ""), "removeF")
        End If
AddSeatingPlansMenuExit:

    End Function
    ''' <summary>
    ''' sFileName is relative to the root and has no extension, so ".CLF" is appended. After a
    ''' successful save, the text before the last "\" becomes the current folder and the rest
    ''' becomes the plan name. "Year7\Smith" gives "Year7" and "Smith"; "Smith" gives "" and
    ''' "Smith". Cancel (1) saves nothing, but it still resets the mode and closes the dialog.
    ''' </summary>
    Private Sub fSaveSeatingPlan_ButtonPressed(ByRef iButtonID As Short, ByRef sFileName As String) Handles fSaveSeatingPlan.ButtonPressed
        Dim sFile As String
        Dim lFolderSeparatorLocation As Integer
        sFile = UI.sSeatingPlanFolderRoot & "\" & sFileName & ".CLF"
        Select Case iButtonID
            Case 0
                If SaveNewSeatingPlanFile(sFile) Then

                    lFolderSeparatorLocation = InStrRev(sFileName, "\")
                    If lFolderSeparatorLocation > 0 Then
                        UI.sSeatingPlanFolder = sFileName.Substring(0, lFolderSeparatorLocation - 1)
                    Else
                        UI.sSeatingPlanFolder = ""
                    End If
                    UI.sTeacherName = Mid(sFileName, lFolderSeparatorLocation + 1, Len(sFileName) - lFolderSeparatorLocation)

                Else
                    Dim sTitleCaption As String = TRANSLATION.text(10571, "") & " " & 7000
                    Dim sMessage As String = TRANSLATION.text(10845, "") & "__" & TRANSLATION.text(10576, "") & TRANSLATION.text(10506, "") & Space(5) & sFileName
                    ' The error box is placed at the save dialog's position, with each coordinate
                    ' multiplied by 15.
                    ShowMessage(sTitleCaption, sMessage, 15 * fSaveSeatingPlan.Left, 15 * fSaveSeatingPlan.Top)
                End If
            Case 1
        End Select

        frmDigiLab.m_lMode = LESSON_MODE.OBSERVE
        frmDigiLab.m_lSessionState = DigiSessionState.NONE


        fSaveSeatingPlan.Close()
    End Sub
    ''' <summary>
    ''' Stores which button closed the message for removeSeatingPlan, removeFolder and emptyFolder
    ''' to read after ShowDialog returns. Any other ID leaves the previous value in place. Closing
    ''' the message here is what ends its ShowDialog.
    ''' </summary>
    Private Sub fSimpleMessage_ButtonPressed(ByRef iButtonID As Short) Handles fSimpleMessage.ButtonPressed
        Select Case iButtonID
            Case 0
                'OK
                m_bOKButtonPressed = True
            Case 1
                'CANCEL
                m_bOKButtonPressed = False
        End Select


        frmDigiLab.m_lMode = LESSON_MODE.OBSERVE

        frmDigiLab.m_lSessionState = DigiSessionState.NONE


        fSimpleMessage.Close()
    End Sub
    ''' <summary>
    ''' Opens the seating-plan report modally over frmDigiLab. It is registered in UI.cReportWindows
    ''' under the key 0 before it is shown.
    ''' </summary>
    Private Sub reportSeatingPlan()
        Dim ReportWindow As New frmReport
        With ReportWindow
            .ReportType = frmReport.REPORT_TYPE.SEATING_PLAN
            .TitleCaption = TRANSLATION.text(11148, "")
            .TitleColor = RGB(213, 43, 30)
            .ID = 0
            UI.cReportWindows.Add(ReportWindow, 0)

            If UI.bRightToLeft Then
                .RightToLeft = System.Windows.Forms.RightToLeft.Yes
                .RightToLeftLayout = True
                ' .Controls holds only the report's direct children, so nested controls keep their
                ' own RightToLeft setting.
                For Each FControl As System.Windows.Forms.Control In .Controls
                    FControl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                Next
            Else
                .RightToLeft = System.Windows.Forms.RightToLeft.No
                .RightToLeftLayout = False
                For Each FControl As System.Windows.Forms.Control In .Controls
                    FControl.RightToLeft = System.Windows.Forms.RightToLeft.No
                Next
            End If
            ReportWindow.ShowDialog(frmDigiLab)
        End With
        ReportWindow = Nothing


    End Sub
    ''' <summary>
    ''' Runs once per start, because the first line stops the timer. m_lCurrentIndex is the hovered
    ''' item. An item whose identifier is a key in SubMenus is a folder. Hovering the folder whose
    ''' submenu is already open closes it. Another folder reuses the open submenu for the new
    ''' folder. With none open, a new frmMenu is created and filled. Any other item, or an index
    ''' outside 1 to Count, closes an open submenu.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Dim cMenuItem As clsMenuItem
        Dim iErrCode As Integer

        If m_lCurrentIndex >= 1 And m_lCurrentIndex <= cKeys_MenuItems.Count Then
            cMenuItem = MenuItems.Item(m_lCurrentIndex)
            If KeyExistsInCollection(cMenuItem.sIdentifier, SubMenus, iErrCode) Then
                If isSubMenuShown Then
                    If fSubMenu.parentSubmenuIndex = m_lCurrentIndex Then
                        fSubMenu.Close()
                        isSubMenuShown = False
                    Else
                        fSubMenu.Close()
                        fSubMenu.Show()
                        fSubMenu.m_fParent = Me
                        fSubMenu.Parent = Me
                        fSubMenu.parentSubmenuIndex = m_lCurrentIndex
                        fSubMenu.sFolderPath = cMenuItem.sIdentifier
                        ' The submenu is given the folder path before it is filled, so its removeF
                        ' item acts on that folder.
                        If fSubMenu.AddSeatingPlansMenu(cMenuItem.sIdentifier) Then
                            With lblMenuItem(m_lCurrentIndex)
                                fSubMenu.DisplayMenuItems(lblMenuItem(m_lCurrentIndex), Me.Width - OFFSET_ITEMTEXT, 15 * .Height - 15 * imgTxMenuHilit.Height)
                                isSubMenuShown = True
                            End With

                        Else

                        End If
                    End If
                Else

                    fSubMenu = New frmMenu

                    fSubMenu.m_fParent = Me

                    fSubMenu.parentSubmenuIndex = m_lCurrentIndex
                    fSubMenu.sFolderPath = cMenuItem.sIdentifier
                    If fSubMenu.AddSeatingPlansMenu(cMenuItem.sIdentifier) Then
                        With lblMenuItem(m_lCurrentIndex)
                            fSubMenu.DisplayMenuItems(lblMenuItem(m_lCurrentIndex), Me.Left + Me.Width, 0, 0)
                            isSubMenuShown = True
                        End With
                    Else
                        fSubMenu.Close()
                        isSubMenuShown = False
                    End If
                End If
            Else
                If isSubMenuShown Then
                    fSubMenu.Close()
                    isSubMenuShown = False
                End If
            End If
        Else
            If isSubMenuShown Then
                fSubMenu.Close()
                isSubMenuShown = False
            End If

        End If
        Timer1.Enabled = False

    End Sub
    ''' <summary>
    ''' A save dialog starts in the root folder, or in the teacher's default folder under the common
    ''' documents when no root is set. After a successful save, the plan name is the text between
    ''' the last "\" and the last ".". For "C:\Plans\Year7\Smith.CLF" the start is 16, the dot is at
    ''' 21 and Mid takes 5 characters, giving "Smith". UI.sSeatingPlanFolder is left as it was.
    ''' MenuHide is raised whether or not anything was saved.
    ''' </summary>
    Private Sub saveSeatingPlan()
        Dim sFileName As String
        Dim lFgnFolderSeparatorLocation As Integer
        Dim lFBkSlsahSeparatorLocation As Integer

        Dim sSaveDialog As New SaveFileDialog
        sSaveDialog.Title = TRANSLATION.text(10752, "")
        Dim iReturnValue As System.Windows.Forms.DialogResult
        Dim sInitialDirectory As String
        If UI.sSeatingPlanFolderRoot = vbNullString Then
            sInitialDirectory = getCOMMON_DOC_DIR() & "\Teacher Files\" & Teacher.name & "\Seating Plans"
        Else
            sInitialDirectory = UI.sSeatingPlanFolderRoot
        End If
        sSaveDialog.InitialDirectory = sInitialDirectory
        sSaveDialog.CheckPathExists = True
        sSaveDialog.DefaultExt = ".CLF"
        sSaveDialog.Filter = TRANSLATION.text(10760, "") & "|*.clf"

        iReturnValue = sSaveDialog.ShowDialog(frmDigiLab)

        If iReturnValue = System.Windows.Forms.DialogResult.OK Then
            ' Forward slashes become backslashes, so the InStrRev searches below find every folder
            ' separator.
            sFileName = Replace(sSaveDialog.FileName, "/", "\")

            If SaveNewSeatingPlanFile(sFileName) Then

                lFgnFolderSeparatorLocation = InStrRev(sFileName, "\") + 1
                If lFgnFolderSeparatorLocation < 1 Then lFgnFolderSeparatorLocation = 1
                lFBkSlsahSeparatorLocation = InStrRev(sFileName, ".")
                If lFBkSlsahSeparatorLocation > Len(sFileName) Then lFBkSlsahSeparatorLocation = Len(sFileName)
                ' Clamping the start to the dot position gives an empty name when the last dot
                ' lies in a folder name. For "C:\a.b\x", the start of 8 becomes 5 and the length
                ' becomes 0.
                If lFgnFolderSeparatorLocation > lFBkSlsahSeparatorLocation Then lFgnFolderSeparatorLocation = lFBkSlsahSeparatorLocation
                UI.sTeacherName = Mid(sFileName, lFgnFolderSeparatorLocation, lFBkSlsahSeparatorLocation - lFgnFolderSeparatorLocation)

                RefreshStudentIcons(-1)
                frmDigiLab.SetStatusBarText(TRANSLATION.text(11339, "File saved"), True)
            Else
                MessageBox.Show("Saving seating plan failed", "Exception", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If
        End If

        sSaveDialog = Nothing

        frmDigiLab.m_lMode = LESSON_MODE.OBSERVE
        frmDigiLab.m_lSessionState = DigiSessionState.NONE
        RaiseEvent MenuHide()
    End Sub

    ''' <summary>
    ''' Loads the chosen plan through GetStudentNames before the plan name is derived from its path.
    ''' The derivation is the same as in saveSeatingPlan. Then the student icons are redrawn and the
    ''' menu is hidden, even when the dialog was cancelled.
    ''' </summary>
    Public Sub openSeatingPlan()
        Dim sFileName As String
        Dim lFgnFolderSeparatorLocation As Integer
        Dim lFBkSlsahSeparatorLocation As Integer


        Dim sSaveDialog As New OpenFileDialog
        sSaveDialog.Title = TRANSLATION.text(10759, "")
        Dim iReturnValue As System.Windows.Forms.DialogResult
        Dim sInitialDirectory As String
        If UI.sSeatingPlanFolderRoot = vbNullString Then
            sInitialDirectory = getCOMMON_DOC_DIR() & "\Teacher Files\" & Teacher.name & "\Seating Plans"
        Else
            sInitialDirectory = UI.sSeatingPlanFolderRoot
        End If
        sSaveDialog.Filter = TRANSLATION.text(10760, "") & "|*.clf"
        sSaveDialog.InitialDirectory = sInitialDirectory
        sSaveDialog.Multiselect = False

        iReturnValue = sSaveDialog.ShowDialog(frmDigiLab)

        If iReturnValue = System.Windows.Forms.DialogResult.OK Then
            sFileName = Replace(sSaveDialog.FileName, "/", "\")

            GetStudentNames(sFileName)

            lFgnFolderSeparatorLocation = InStrRev(sFileName, "\") + 1
            If lFgnFolderSeparatorLocation < 1 Then lFgnFolderSeparatorLocation = 1

            lFBkSlsahSeparatorLocation = InStrRev(sFileName, ".")
            If lFBkSlsahSeparatorLocation > Len(sFileName) Then lFBkSlsahSeparatorLocation = Len(sFileName)
            If lFgnFolderSeparatorLocation > lFBkSlsahSeparatorLocation Then lFgnFolderSeparatorLocation = lFBkSlsahSeparatorLocation
            UI.sTeacherName = Mid(sFileName, lFgnFolderSeparatorLocation, lFBkSlsahSeparatorLocation - lFgnFolderSeparatorLocation)
            RefreshStudentIcons(-1)
        End If

        sSaveDialog = Nothing

        frmDigiLab.m_lMode = LESSON_MODE.OBSERVE

        frmDigiLab.m_lSessionState = DigiSessionState.NONE

        RaiseEvent MenuHide()
    End Sub

    ''' <summary>
    ''' Removes the current plan file, built from the root, UI.sSeatingPlanFolder and
    ''' UI.sTeacherName, but only after the user confirms. A successful delete resets the student
    ''' names with text 10504; a failure shows an error at the same place as the confirmation.
    ''' </summary>
    Private Function removeSeatingPlan() As Boolean
        Dim sFile As String
        Dim sMessage As String
        Dim sTitleCaption As String
        Dim lLeft As Integer
        Dim lTop As Integer

        sFile = UI.sSeatingPlanFolderRoot & "\" & UI.sSeatingPlanFolder & "\" & UI.sTeacherName & ".CLF"

        ' Every term is multiplied by 15. lLeft centres this menu's width on the classroom
        ' picture, and lTop puts it one full menu height above the picture's middle.
        lLeft = 15 * frmDigiLab.Left + 15 * frmDigiLab.picClassroom.Left + 15 * frmDigiLab.picClassroom.Width / 2 - 15 * Me.Width / 2
        lTop = 15 * frmDigiLab.Top + 15 * frmDigiLab.picClassroom.Top + 15 * frmDigiLab.picClassroom.Height / 2 - 15 * Me.Height

        fSimpleMessage = New frmSimpleMessage
        With fSimpleMessage
            .SetMessage(TRANSLATION.text(10802, "") & "__" & Space(10) & UI.sSeatingPlanFolder & "\" & UI.sTeacherName & vbCrLf, "")
            .SetWinPosition(lLeft, lTop)
            .ShowDialog(frmDigiLab)
        End With
        fSimpleMessage = Nothing
        ' Set by fSimpleMessage_ButtonPressed while the modal ShowDialog above was running.
        If m_bOKButtonPressed Then
            If DeleteFile(sFile) Then
                With frmDigiLab
                    .UpdateStudentNames(TRANSLATION.text(10504, ""), True)
                End With

            Else
                sTitleCaption = TRANSLATION.text(10571, "") & " " & 7000
                sMessage = TRANSLATION.text(10834, "") & "__" & TRANSLATION.text(10576, "") & TRANSLATION.text(10506, "") & Space(5) & ParseFileName(sFile, "\")
                ShowMessage(sTitleCaption, sMessage, lLeft, lTop)
            End If
        End If
    End Function

    ''' <summary>
    ''' Removes this submenu's folder, sFolderPath, after a confirmation. The first DeleteFolder
    ''' passes bNonEmpty = False. If that fails, a second confirmation allows a retry with bNonEmpty
    ''' = True. If the retry also fails, a notice with only an OK button is shown.
    ''' </summary>
    Private Function removeFolder() As Boolean
        Dim sFile As String
        Dim sMessage As String
        Dim sTitleCaption As String
        Dim lLeft As Integer
        Dim lTop As Integer
        Dim bNonEmpty As Boolean
        lLeft = 15 * frmDigiLab.Left + 15 * frmDigiLab.picClassroom.Left + 15 * frmDigiLab.picClassroom.Width / 2 - 15 * Me.Width / 2
        lTop = 15 * frmDigiLab.Top + 15 * frmDigiLab.picClassroom.Top + 15 * frmDigiLab.picClassroom.Height / 2 - 15 * Me.Height

        sTitleCaption = TRANSLATION.text(10754, "")
        sMessage = TRANSLATION.text(10852, "") & "__" & TRANSLATION.text(10757, "") & TRANSLATION.text(10506, "") & vbCrLf & vbCrLf & sFolderPath

        ShowMessage(sTitleCaption, sMessage, lLeft, lTop)

        ' m_bOKButtonPressed was set by the message that ShowMessage just showed modally.
        If m_bOKButtonPressed = False Then Exit Function


        sFile = UI.sSeatingPlanFolderRoot & "\" & sFolderPath
        bNonEmpty = False
        If DeleteFolder(sFile, bNonEmpty) Then

        Else
            ' Here sMessage holds the title and sTitleCaption holds the text; they are passed to
            ' ShowMessage in its title-then-message order.
            sMessage = TRANSLATION.text(10754, "")
            sTitleCaption = TRANSLATION.text(10853, "") & "__" & TRANSLATION.text(10757, "") & TRANSLATION.text(10506, "") & vbCrLf & vbCrLf & sFolderPath

            ShowMessage(sMessage, sTitleCaption, lLeft, lTop)
            If m_bOKButtonPressed = False Then GoTo removeFolderExit


            sFile = UI.sSeatingPlanFolderRoot & "\" & sFolderPath
            bNonEmpty = True
            If DeleteFolder(sFile, bNonEmpty) Then
                GoTo removeFolderExit
            End If

            fSimpleMessage = New frmSimpleMessage
            With fSimpleMessage
                .SetTitleCaption(TRANSLATION.text(10571, ""))
                .SetMessage("_" & TRANSLATION.text(10851, "") & "__", "")

                .SetWinPosition(lLeft, lTop)
                ' Passing BUTTONTYPE.NOTIFICATION for the other two captions leaves the notice
                ' with a single OK button.
                .SetButtonCaption(TRANSLATION.text(10621, ""), CStr(BUTTONTYPE.NOTIFICATION), CStr(BUTTONTYPE.NOTIFICATION))
                .ShowDialog(frmDigiLab)
            End With

            fSimpleMessage.Close()
            fSimpleMessage = Nothing
        End If
removeFolderExit:

    End Function
    ''' <summary>
    ''' Empties this submenu's folder by deleting it with bNonEmpty = True and then creating it
    ''' again under the same path. If the delete fails, the same OK-only notice as in removeFolder
    ''' is shown.
    ''' </summary>
    Private Function emptyFolder() As Boolean
        Dim sFile As String
        Dim sMessage As String
        Dim sTitleCaption As String
        Dim lLeft As Integer
        Dim lTop As Integer
        Dim bNonEmpty As Boolean
        lLeft = 15 * frmDigiLab.Left + 15 * frmDigiLab.picClassroom.Left + 15 * frmDigiLab.picClassroom.Width / 2 - 15 * Me.Width / 2
        lTop = 15 * frmDigiLab.Top + 15 * frmDigiLab.picClassroom.Top + 15 * frmDigiLab.picClassroom.Height / 2 - 15 * Me.Height

        sTitleCaption = TRANSLATION.text(10755, "")
        sMessage = TRANSLATION.text(10854, "") & "__" & TRANSLATION.text(10757, "") & TRANSLATION.text(10506, "") & Space(5) & sFolderPath

        ShowMessage(sTitleCaption, sMessage, lLeft, lTop)

        If m_bOKButtonPressed = False Then Exit Function


        sFile = UI.sSeatingPlanFolderRoot & "\" & sFolderPath
        bNonEmpty = True
        If DeleteFolder(sFile, bNonEmpty) Then
            CreateFolder(UI.sSeatingPlanFolderRoot & "\" & sFolderPath)
        Else
            fSimpleMessage = New frmSimpleMessage
            With fSimpleMessage

                .SetTitleCaption(TRANSLATION.text(10571, ""))
                .SetMessage("_" & TRANSLATION.text(10851, "") & "__", "")
                .SetWinPosition(lLeft, lTop)
                .SetButtonCaption(TRANSLATION.text(10621, ""), CStr(BUTTONTYPE.NOTIFICATION), CStr(BUTTONTYPE.NOTIFICATION))
                .ShowDialog(frmDigiLab)
            End With

            fSimpleMessage.Close()
            fSimpleMessage = Nothing
        End If

    End Function
    ''' <summary>
    ''' Shows a modal message through the shared fSimpleMessage field, so its ButtonPressed handler
    ''' updates m_bOKButtonPressed before this returns. The field is cleared afterwards, and the
    ''' next message creates a new form.
    ''' </summary>
    Private Sub ShowMessage(ByRef sTitle As String, ByRef sMessage As String, ByRef lLeft As Integer, ByRef lTop As Integer)
        fSimpleMessage = New frmSimpleMessage
        With fSimpleMessage
            .SetTitleCaption(sTitle)
            .SetMessage(sMessage, "")
            .SetWinPosition(lLeft, lTop)
            .ShowDialog(frmDigiLab)
        End With
        fSimpleMessage = Nothing
    End Sub

End Class
