' Localises the settings form's captions, sets its right-to-left layout, and handles events from
' child dialogs and drop-down menus. Each handler writes the user's choice back into a text box
' and, in some cases, into a shared variable that the rest of the form reads. The child forms are
' held in WithEvents fields, so their events arrive at the handlers below. Message boxes are
' created, shown modally and disposed within one call. Each activation replays the click of
' whichever sheet iActiveSheet names, so the visible sheet stays in step with that variable.
Option Strict OFF
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Partial Friend Class frmSettings
	Inherits System.Windows.Forms.Form
	
    Public WithEvents optSaveMP4 As System.Windows.Forms.RadioButton
    Public WithEvents chkRememberWndPos As System.Windows.Forms.CheckBox
    Public WithEvents lblRememberWndPos As System.Windows.Forms.Label
    Public WithEvents chkAutoAttendance As System.Windows.Forms.CheckBox
    Public WithEvents lblAutoAttendance As System.Windows.Forms.Label
	'Menu form
	Private WithEvents fMenu As frmMenu
	
	'Messagebox form
	Private WithEvents fMessage As frmSimpleMessage
	
	'Folder selection form
	Private WithEvents fFolderSelection As frmFolderSelection
	Private WithEvents fRFolderSelection As frmFolderSelection
	''' <summary>
	''' The quiz folder gets its own picker instance, so its FolderSelected event goes to a separate
	''' handler that writes sQuizFolder rather than going through the foldType switch.
	''' </summary>
	Private WithEvents fQuizFolderSelection As frmFolderSelection
    'Method settings form
    Private WithEvents fMethodControls As frmMethodControls
	'Grade and MP3 collection menus
	Private WithEvents fGrademenu As frmMenu
	''' <summary>
	''' Both menus are frmMenu instances, and separate fields keep their MenuClick and MenuHide
	''' events apart: one fills the grade box, the other the MP3 collection box.
	''' </summary>
	Private WithEvents fMP3CollMenu As frmMenu
	
    'Input box form
    Private WithEvents fInputbox As frmInputBoxMultiline
    Private WithEvents fInputBoxMod As frmInputBoxMultiline

	Public Event SettingsHide As SettingsHideEventHandler


	''' <summary>
	''' A new frmSimpleMessage is built on every call and shown modally with this form as owner.
	''' After ShowDialog returns, it is closed, disposed and the field set to Nothing, so no earlier
	''' instance stays wired to the WithEvents field.
	''' </summary>
	Private Sub ShowMessage(ByRef sTitle As String, ByRef sMessage As String)

        fMessage = New frmSimpleMessage

		With fMessage
			.SetTitleCaption(sTitle)
            .SetMessage(sMessage, "")
            ' The form's Left and Top are each multiplied by 15 before they are passed on; for
            ' example, Left 100 becomes 1500.
            .SetWinPosition(15 * Left, 15 * Top)
			.ShowDialog(Me)
		End With
		
		fMessage.Close()
		fMessage.Dispose()
		fMessage = Nothing
		
	End Sub
	
	''' <summary>
	''' Each text comes from TRANSLATION.text by numeric ID with an empty second argument. The
	''' method then applies the UI.bRightToLeft direction to this form and both menu forms.
	''' fGrademenu and fMP3CollMenu must already exist when this runs, or setting their properties
	''' throws.
	''' </summary>
	Private Sub SetCaptions()

		lblTitle.Text = TRANSLATION.text(11279, "")
		ucBtnSheet0.Caption = TRANSLATION.text(10633, "")
		ucBtnSheet1.Caption = TRANSLATION.text(10714, "")
		ucBtnDefault.Caption = TRANSLATION.text(11180, "")
		
		'Setting the captions for the advanced Settings
		Dim i As Short
		Dim btn As Lab100PicButton
		' Exactly 20 advanced buttons, indices 0 to 19, all get the same caption. AdvancedButtons
		' must therefore hold at least 20 Lab100PicButton entries.
		For i = 0 To 19
            btn = AdvancedButtons.GetValue(CInt(i))
            btn.Caption = TRANSLATION.text(11271, "")
        Next i

		ucBtnOK.Caption = TRANSLATION.text(10621, "")
		ucBtnCancel.Caption = TRANSLATION.text(10522, "")

		lblSelectFolderStudentTracks.Text = TRANSLATION.text(10748, "")
		ucBtnSelectFolderStudentTrack.Caption = TRANSLATION.text(10746, "")
		ucBtnDefaultFolderStudentTrack.Caption = TRANSLATION.text(11270, "")
        ucBtnClearFolderStudentTrack.Caption = TRANSLATION.text(10525, "")
        ucBtnClearFolderQuiz.Caption = TRANSLATION.text(11270, "")
		
		ucBtnAddGrade.Caption = TRANSLATION.text(11104, "")
		ucBtnRemoveGrade.Caption = TRANSLATION.text(11105, "")
		ucBtnModifyGrade.Caption = TRANSLATION.text(11106, "")
		
		lblSelectGradeScale.Text = TRANSLATION.text(10790, "")
		
		lblStudentOrder.Text = TRANSLATION.text(10791, "")
		optAlfa.Text = TRANSLATION.text(10792, "")
		optNum.Text = TRANSLATION.text(10793, "")
		
		lblQuizFilesFolder.Text = TRANSLATION.text(11138, "")
		ucBtnSelectFolderQuiz.Caption = TRANSLATION.text(10746, "")
		ucBtnSelectFolderSeatingPlan.Caption = TRANSLATION.text(10746, "")
		ucBtnClearFolderSeatingPlan.Caption = TRANSLATION.text(11270, "")
        ucBtnDefaultSeatingPlanBrowse.Caption = TRANSLATION.text(10746, "")
        ucBtnDefaultSeatingPlanClear.Caption = TRANSLATION.text(10525, "")
		
		lblBackgroundCollection.Text = TRANSLATION.text(11126, "")
        lblAutoFolderCreate.Text = TRANSLATION.text(11292, "")
        lblDelOrigWavs.Text = TRANSLATION.text(11293, "")
        lblMP3Coll.Text = TRANSLATION.text(11272, "")
		
		optBCEnabled.Text = TRANSLATION.text(11128, "")
		optBCDisabled.Text = TRANSLATION.text(11129, "")

        optDelOrigWavsEnabled.Text = TRANSLATION.text(11128, "")
        optDelOrigWavsDisabled.Text = TRANSLATION.text(11129, "")

        optAutoFolderCreateEnabled.Text = TRANSLATION.text(11128, "")
        optAutoFolderCreateDisabled.Text = TRANSLATION.text(11129, "")

        lblDefaultSession.Text = TRANSLATION.text(11127, "")

		optDSEnabled.Text = TRANSLATION.text(11128, "")
		optDSDisabled.Text = TRANSLATION.text(11129, "")
		
		ucBtnSaveCurrent.Caption = TRANSLATION.text(11122, "")
		
		lblCallOrder.Text = TRANSLATION.text(11139, "")
		
		optCallOrderEnabled.Text = TRANSLATION.text(11128, "")
		optCallOrderDisabled.Text = TRANSLATION.text(11129, "")
		
		lblDelegateSave.Text = TRANSLATION.text(11195, "")
		
		optDelegateSaveOneFileDisabled.Text = TRANSLATION.text(11129, "")
		optDelegateSaveOneFileEnabled.Text = TRANSLATION.text(11128, "")
		
		lblSaveToOneFile.Text = TRANSLATION.text(11183, "")
		optSaveToOneFileDisabled.Text = TRANSLATION.text(11129, "")
		optSaveToOneFileEnabled.Text = TRANSLATION.text(11128, "")
        lblDetailedFilenames.Text = TRANSLATION.text(11184, "")
        optDetailedFilenamesDisabled.Text = TRANSLATION.text(11129, "")
        optDetailedFilenamesEnabled.Text = TRANSLATION.text(11128, "")
	
		lblFixedFileLength.Text = TRANSLATION.text(11185, "")
        ' The stored length is shown divided by 600. A stored 3000 displays as "5". Because /
        ' yields a Double, 3100 displays as a long fraction rather than a rounded number.
        txtFixedFileLength.Text = CStr(GetFixedFileLength() / 600)
        picDefaultSeatingPlan.Visible = True
		lblDefaultSeatingPlan.Text = TRANSLATION.text(11247, "")
		lblSelectSetingPlanFolder.Text = TRANSLATION.text(11276, "")
		
		optModelGroupGroup.Text = TRANSLATION.text(10581, "")
		optModelGroupStudent.Text = TRANSLATION.text(10681, "")
		lblModelGroup.Text = TRANSLATION.text(11168, "")
		
		lblDefaultCollectFileFormat.Text = TRANSLATION.text(11173, "")
		
		lblFreeTimeAsk.Text = TRANSLATION.text(11169, "")
		
		optFreeTimeAskDisabled.Text = TRANSLATION.text(11129, "")
        optFreeTimeAskEnabled.Text = TRANSLATION.text(11128, "")
        lblRememberWndPos.Text = TRANSLATION.text(11121, "")
        ' The RGB value is an OLE colour, so it is converted before being assigned as a .NET
        ' BackColor.
        chkRememberWndPos.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        ' This caption is a fixed literal and is not passed through TRANSLATION.
        lblAutoAttendance.Text = "Multimedia students only"
        chkAutoAttendance.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))

        If UI.bRightToLeft = True Then
            Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            Me.RightToLeftLayout = True
            fGrademenu.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            fGrademenu.RightToLeftLayout = True
            fMP3CollMenu.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            fMP3CollMenu.RightToLeftLayout = True
            ' Only three levels are set explicitly: top-level controls, children of GroupBoxes,
            ' and children of Panels inside those GroupBoxes. Anything deeper, or any Panel
            ' outside a GroupBox, keeps whatever it inherits.
            For Each ob1 As System.Windows.Forms.Control In Me.Controls
                ob1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                If TypeOf ob1 Is GroupBox Then
                    For Each ob2 As System.Windows.Forms.Control In ob1.Controls
                        ob2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                        If TypeOf ob2 Is System.Windows.Forms.Panel Then
                            For Each ob3 As System.Windows.Forms.Control In ob2.Controls
                                ob3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                                ' Labels inside panels are set back to left-to-right reading order
                                ' but aligned top-right, so their text stays flush with the
                                ' mirrored layout without its characters being reordered.
                                If TypeOf ob3 Is Label Then
                                    ob3.RightToLeft = System.Windows.Forms.RightToLeft.No
                                    CType(ob3, Label).TextAlign = System.Drawing.ContentAlignment.TopRight
                                End If
                            Next ob3
                        End If
                    Next ob2
                End If
            Next ob1
        Else
            Me.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.RightToLeftLayout = False
            fGrademenu.RightToLeft = System.Windows.Forms.RightToLeft.No
            fGrademenu.RightToLeftLayout = False
            fMP3CollMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
            fMP3CollMenu.RightToLeftLayout = False
            For Each ob1 As System.Windows.Forms.Control In Me.Controls
                ob1.RightToLeft = System.Windows.Forms.RightToLeft.No
                If TypeOf ob1 Is GroupBox Then
                    For Each ob2 As System.Windows.Forms.Control In ob1.Controls
                        ob2.RightToLeft = System.Windows.Forms.RightToLeft.No
                        If TypeOf ob2 Is System.Windows.Forms.Panel Then
                            For Each ob3 As System.Windows.Forms.Control In ob2.Controls
                                ob3.RightToLeft = System.Windows.Forms.RightToLeft.No
                                ' In left-to-right mode, reading order is already No from the line
                                ' above, so only the alignment needs resetting to top-left.
                                If TypeOf ob3 Is Label Then
                                    CType(ob3, Label).TextAlign = System.Drawing.ContentAlignment.TopLeft
                                End If
                            Next ob3
                        End If
                    Next ob2
                End If
            Next ob1
        End If
	End Sub
	
	Private Sub fFolderSelection_FolderSelected(ByRef sFolder As String) Handles fFolderSelection.FolderSelected
        ' foldType selects the target for the chosen folder. The student tracks case updates both
        ' the shared sStudentTracksFolder and the text box, while the seating plan case updates
        ' only the text box. Any other foldType value discards the selection.
        Select Case foldType
            Case FOLDERTYPE.STUDENT_FILE_FOLDER
                'student tracks folder
                sStudentTracksFolder = sFolder
                txtStudentTracksFolder.Text = sFolder

            Case FOLDERTYPE.SEATING_PLAN_FOLDER

                txtSetingPlanFolder.Text = sFolder
        End Select

	End Sub
	
	''' <summary>
	''' Whatever buttonID is pressed, the five values from the method controls form are copied into
	''' the advancedSettings entry at advancedSettings_actindex. The dialog is then closed, disposed
	''' and the field cleared. frmDigiLab is brought to the front first.
	''' </summary>
	Private Sub fMethodControls_ButtonPressed(ByRef buttonID As Short) Handles fMethodControls.ButtonPressed
		With advancedSettings(advancedSettings_actindex)
			.FeedbackSound = fMethodControls.my_bFeedbackSound
			.FreeModePossible = fMethodControls.my_bFreeModePossible
			.MixSave = fMethodControls.my_lMixSave
			.RecordMasterTrack = fMethodControls.my_bRecordMasterTrack
			.RecordStudentTrack = fMethodControls.my_bRecordStudentTrack
		End With
        frmDigiLab.BringToFront()
		fMethodControls.Close()
		fMethodControls.Dispose()
        fMethodControls = Nothing
	End Sub
	
	Private Sub fMP3CollMenu_MenuClick(ByRef lIndex As Integer, ByRef sMenukey As String, ByRef sMenuText As String) Handles fMP3CollMenu.MenuClick
		txtMP3CollCombo.Text = sMenuText
	End Sub
	
	''' <summary>
	''' When the MP3 collection menu closes, the visibility flag is cleared and the drop-down arrow
	''' is reset to frmDigiLab.imgDD(0), mirroring the grade menu's hide handler.
	''' </summary>
	Private Sub fMP3CollMenu_MenuHide() Handles fMP3CollMenu.MenuHide
        bMP3MenuVisible = False
        picMP3Combo.Image = frmDigiLab.imgDD(0).Image
		Me.BringToFront()
	End Sub
	
	'Form activation
	Private Sub frmSettings_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		' Calling the sheet click handler directly, with Nothing as event args, re-applies the
		' sheet state on every activation. An iActiveSheet value other than 0 or 1 changes no
		' sheet.
		Select Case iActiveSheet
            Case 0
                ucBtnSheet0_Click(ucBtnSheet0, Nothing)
            Case 1
                ucBtnSheet1_Click(ucBtnSheet1, Nothing)
        End Select
		' The disabled fore colour is set to white on each activation, converted to an OLE colour
		' as the button property expects.
		ucBtnSheet0.ForeColorDisabled = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)
		ucBtnSheet1.ForeColorDisabled = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)
	End Sub
	
	Private Sub fQuizFolderSelection_FolderSelected(ByRef sFolder As String) Handles fQuizFolderSelection.FolderSelected
		' The folder is kept in the shared sQuizFolder as well as shown in the text box.
		sQuizFolder = sFolder
		txtQuizFolder.Text = sFolder
	End Sub
	
	Private Sub fGrademenu_MenuClick(ByRef lIndex As Integer, ByRef sMenukey As String, ByRef sMenuText As String) Handles fGrademenu.MenuClick
        ' The menu index is one-based, so lGradetype is shifted to zero-based: item 1 gives 0,
        ' item 3 gives 2. Grade type 0 cannot be removed or modified, so both buttons are disabled
        ' for it and enabled for every other type.
        lGradetype = lIndex - 1
        If lGradetype = 0 Then
            ucBtnRemoveGrade.Enabled = False
            ucBtnModifyGrade.Enabled = False
        Else
            ucBtnRemoveGrade.Enabled = True
            ucBtnModifyGrade.Enabled = True
        End If

		txtGradeCombo.Text = sMenuText
	End Sub
	
	Private Sub fGrademenu_MenuHide() Handles fGrademenu.MenuHide
		' Clearing bgradeMenuVisible and restoring the imgDD(0) arrow keeps the drop-down state
		' consistent once the menu hides. The form is then brought back to the front.
		bgradeMenuVisible = False
		picGrade.Image = frmDigiLab.imgDD(0).Image
        Me.BringToFront()
	End Sub
End Class
