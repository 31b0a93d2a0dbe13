' Part of the settings form that wires the twenty advanced-settings buttons to shared click and
' hover handlers, drops down custom list menus for the grade and MP3 collection combos, and opens
' the per-activity method dialog. It also resets folder and seating-plan fields and restores
' default activity names. The array built by InitAdvancedButtons is the link between the shared
' handlers and the per-row data: a button's position in AdvancedButtons is used as the row into
' txtActivity, advancedSettings and the activity-type table. So InitAdvancedButtons has to run
' before any advanced button can be clicked or hovered. The two combo handlers share a pattern: a
' visibility flag is tested, the menu is rebuilt and shown, and the flag is set to True.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.ApplicationServices
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmSettings
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Builds AdvancedButtons and attaches the same two handlers to every button, so the handlers
	''' find out which button fired by searching the array rather than by having one handler per
	''' button. Running it a second time would attach each handler again, so every click and hover
	''' would be handled twice.
	''' </summary>
	Private Sub InitAdvancedButtons()
        ' The bound 20 gives 21 slots (0 to 20), but only 0 to 19 are filled below, so slot 20
        ' stays Nothing; a button's slot number is the row it stands for everywhere else in the
        ' form.
        AdvancedButtons = New Lab100PicButton(20) {}
		AdvancedButtons.SetValue(_ucBtnAdv_0, 0)
		AddHandler _ucBtnAdv_0.Click, AddressOf ucBtnAdv_Click
		AddHandler _ucBtnAdv_0.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_1, 1)
        AddHandler _ucBtnAdv_1.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_1.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_2, 2)
        AddHandler _ucBtnAdv_2.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_2.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_3, 3)
        AddHandler _ucBtnAdv_3.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_3.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_4, 4)
        AddHandler _ucBtnAdv_4.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_4.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_5, 5)
        AddHandler _ucBtnAdv_5.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_5.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_6, 6)
        AddHandler _ucBtnAdv_6.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_6.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_7, 7)
        AddHandler _ucBtnAdv_7.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_7.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_8, 8)
        AddHandler _ucBtnAdv_8.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_8.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_9, 9)
        AddHandler _ucBtnAdv_9.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_9.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_10, 10)
        AddHandler _ucBtnAdv_10.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_10.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_11, 11)
        AddHandler _ucBtnAdv_11.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_11.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_12, 12)
        AddHandler _ucBtnAdv_12.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_12.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_13, 13)
        AddHandler _ucBtnAdv_13.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_13.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_14, 14)
        AddHandler _ucBtnAdv_14.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_14.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_15, 15)
        AddHandler _ucBtnAdv_15.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_15.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_16, 16)
        AddHandler _ucBtnAdv_16.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_16.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_17, 17)
        AddHandler _ucBtnAdv_17.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_17.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_18, 18)
        AddHandler _ucBtnAdv_18.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_18.MouseMove, AddressOf ucBtnAdv_MouseMove
		AdvancedButtons.SetValue(_ucBtnAdv_19, 19)
        AddHandler _ucBtnAdv_19.Click, AddressOf ucBtnAdv_Click
        AddHandler _ucBtnAdv_19.MouseMove, AddressOf ucBtnAdv_MouseMove
	End Sub

	''' <summary>
	''' Forwards to the text box's MouseDown with the text box as sender, so pressing the arrow
	''' picture opens the same drop-down as pressing the box itself.
	''' </summary>
	Private Sub picMP3Combo_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picMP3Combo.MouseDown
		txtMP3CollCombo_MouseDown(txtMP3CollCombo, eventArgs)
	End Sub
	
	Private Sub picMP3Combo_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picMP3Combo.MouseMove
		' Passes -1 as the index because this control is not in AdvancedButtons; only
		' ucBtnAdv_MouseMove passes a real array position.
		SetButtonHilit(picMP3Combo, -1)
	End Sub
	
	Private Sub picStudentTracks_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picStudentTracks.MouseMove
		SetButtonHilit(picStudentTracks, -1)
	End Sub
	
	Private Sub picGradeScales_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picGradeScales.MouseMove
		SetButtonHilit(picGradeScales, -1)
	End Sub
	
	Private Sub picStudentOrder_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picStudentOrder.MouseMove
		SetButtonHilit(picStudentOrder, -1)
	End Sub
	
	Private Sub picBackgroundCollection_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picBackgroundCollection.MouseMove
		SetButtonHilit(picBackgroundCollection, -1)
	End Sub
	
	Private Sub picDelOrigWavs_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picDelOrigWavs.MouseMove
		SetButtonHilit(picDelOrigWavs, -1)
	End Sub
	
	Private Sub picAutoFolderCreate_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAutoFolderCreate.MouseMove
		SetButtonHilit(picAutoFolderCreate, -1)
	End Sub
	
	Private Sub picDefaultSession_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picDefaultSession.MouseMove
		SetButtonHilit(picDefaultSession, -1)
	End Sub
	
	Private Sub picQuiz_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picQuiz.MouseMove
		SetButtonHilit(picQuiz, -1)
	End Sub
	
	Private Sub picCallOrder_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picCallOrder.MouseMove
		SetButtonHilit(picCallOrder, -1)
	End Sub
	
	''' <summary>
	''' Same forwarding as the MP3 arrow: the grade arrow picture reuses txtGradeCombo_MouseDown so
	''' both controls open one shared list.
	''' </summary>
	Private Sub picGrade_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picGrade.MouseDown
		txtGradeCombo_MouseDown(txtGradeCombo, eventArgs)
	End Sub
	
	Private Sub picGrade_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picGrade.MouseMove
		SetButtonHilit(picGrade, -1)
	End Sub
	
	''' <summary>
	''' Rebuilds fGrademenu from frmGrade's items each time it opens and shows it as a combo-style
	''' list just under the text box, then switches the arrow picture to its pressed image. While
	''' bgradeMenuVisible is True a further press does nothing, because this handler only ever sets
	''' the flag to True.
	''' </summary>
	Private Sub txtGradeCombo_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtGradeCombo.MouseDown
		Dim i As Integer
		With fGrademenu
			' If combobox isn't alread visible ...
			If Not bgradeMenuVisible Then
				' Display the combo list next to the combo box.
				' Add items
				.MenuItemFontSize = 10
				.CboBoxType = True
                .ClearMenu()
                ' Takes at most 16 entries and stops at the first empty one, so with items "A",
                ' "B", "" the list has two entries and anything after the gap is ignored; an empty
                ' first item gives an empty list. Each entry's caption and tag are the same text.
                For i = 0 To 15
                    If frmGrade.Item(i) = "" Then Exit For
                    .AddMenuItem(frmGrade.Item(i), frmGrade.Item(i), False, False, False)
                Next
				' Screen position is the form origin plus the parent's offset plus the box's own
				' offset, nudged 5 right and 3 box heights plus 17 down; for example Left 100,
				' parent Left 20 and box Left 30 give x = 155.
				.DisplayMenuItems(txtGradeCombo, Me.Left + txtGradeCombo.Parent.Left + txtGradeCombo.Left + 5, Me.Top + txtGradeCombo.Parent.Top + (txtGradeCombo.Height * 3) + 17, txtGradeCombo.Width, txtGradeCombo.Height)
				' Set combo arrow to pressed
				picGrade.Image = frmDigiLab.imgDD(2).Image
				bgradeMenuVisible = True
			End If
		End With
	End Sub
	
	Private Sub txtGradeCombo_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtGradeCombo.MouseMove
		SetButtonHilit(txtGradeCombo, -1)
	End Sub
	
	''' <summary>
	''' Same drop-down pattern as the grade combo, but with three fixed entries whose captions come
	''' from the translation table. Each entry's tag is the numeric text id as a string, for example
	''' "11273", so the tag does not depend on the display language. The vertical offset here is 16
	''' rather than 17.
	''' </summary>
	Private Sub txtMP3CollCombo_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtMP3CollCombo.MouseDown
		With fMP3CollMenu
			' If combobox isn't alread visible ...
			If Not bMP3MenuVisible Then
				' Display the combo list next to the combo box.
				' Add items
				.MenuItemFontSize = 10
				.CboBoxType = True
                .ClearMenu()
                .AddMenuItem(modMain.TRANSLATION.text(11273, ""), CStr(11273), False, False, False)
                .AddMenuItem(modMain.TRANSLATION.text(11274, ""), CStr(11274), False, False, False)
				.AddMenuItem(modMain.TRANSLATION.text(11275, ""), CStr(11275), False, False, False)
				.DisplayMenuItems(txtMP3CollCombo, Me.Left + txtMP3CollCombo.Parent.Left + txtMP3CollCombo.Left + 5, Me.Top + txtMP3CollCombo.Parent.Top + (txtMP3CollCombo.Height * 3) + 16, txtMP3CollCombo.Width, txtMP3CollCombo.Height)
				' Set combo arrow to pressed
				picMP3Combo.Image = frmDigiLab.imgDD(2).Image
				bMP3MenuVisible = True
			End If
		End With
	End Sub
	
	Private Sub txtMP3CollCombo_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtMP3CollCombo.MouseMove
		SetButtonHilit(txtMP3CollCombo, -1)
	End Sub
	
	Private Sub txtQuizFolder_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQuizFolder.TextChanged
		' Moving the caret to the end after every change keeps the tail of a long path in view;
		' for empty text Len gives 0, so the caret goes to the start.
		txtQuizFolder.SelectionStart = Len(txtQuizFolder.Text)
	End Sub
	
	Private Sub txtStudentTracksFolder_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStudentTracksFolder.TextChanged
		txtStudentTracksFolder.SelectionStart = Len(txtStudentTracksFolder.Text)
	End Sub
	
	''' <summary>
	''' Turns a zero-based activity row into its activity type code. The codes are not contiguous:
	''' row 0 gives 2010, rows 1 to 7 give 2000 to 2006, row 8 gives 2009, and rows 9 to 19 give
	''' 2012 to 2022. For example, Index 9 hits Case 10 and returns 2012. Codes 2007, 2008 and 2011
	''' are never produced, and an index outside 0 to 19 matches no case, so the function returns
	''' its default of 0.
	''' </summary>
	Private Function getActivityTypeByIndex(ByVal Index As Short) As Integer
		
		Select Case Index + 1
			Case 1
				getActivityTypeByIndex = 2010
			Case 2
				getActivityTypeByIndex = 2000
			Case 3
				getActivityTypeByIndex = 2001
			Case 4
				getActivityTypeByIndex = 2002
			Case 5
				getActivityTypeByIndex = 2003
			Case 6
				getActivityTypeByIndex = 2004
			Case 7
				getActivityTypeByIndex = 2005
			Case 8
				getActivityTypeByIndex = 2006
			Case 9
				getActivityTypeByIndex = 2009
			Case 10
				getActivityTypeByIndex = 2012
			Case 11
				getActivityTypeByIndex = 2013
			Case 12
				getActivityTypeByIndex = 2014
			Case 13
				getActivityTypeByIndex = 2015
			Case 14
				getActivityTypeByIndex = 2016
			Case 15
				getActivityTypeByIndex = 2017
			Case 16
				getActivityTypeByIndex = 2018
			Case 17
				getActivityTypeByIndex = 2019
			Case 18
				getActivityTypeByIndex = 2020
			Case 19
				getActivityTypeByIndex = 2021
			Case 20
				getActivityTypeByIndex = 2022
		End Select
		
	End Function
	
	''' <summary>
	''' Opens a fresh method-controls dialog for the clicked row. It copies in that row's activity
	''' name, type code and five stored advanced flags, records the row in
	''' advancedSettings_actindex, and places the dialog near the button. The dialog is shown
	''' modally, owned by frmDigiLab, and disposed once it closes.
	''' </summary>
	Private Sub ucBtnAdv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' IndexOf gives the sender's slot, which doubles as the row; a sender not in the array
		' would give -1, and txtActivity(-1) would then fail.
		Dim Index As Short = System.Array.IndexOf(AdvancedButtons, eventSender, 0)

        fMethodControls = New frmMethodControls
        With fMethodControls

            .bCalledFromMySetting = True

            .sActivityName = txtActivity(Index).Text
            .lActivityType = getActivityTypeByIndex(Index)
            .my_bFreeModePossible = Me.advancedSettings(Index).FreeModePossible
            .my_bFeedbackSound = Me.advancedSettings(Index).FeedbackSound
            .my_bRecordMasterTrack = Me.advancedSettings(Index).RecordMasterTrack
            .my_bRecordStudentTrack = Me.advancedSettings(Index).RecordStudentTrack
            .my_lMixSave = Me.advancedSettings(Index).MixSave

            ' Set before ShowDialog, so the field already names this row for as long as the modal
            ' dialog is open.
            Me.advancedSettings_actindex = Index

            ' eventSender is typed Object, so .left and .top are late-bound under Option Strict
            ' Off; with form Left 200 and button left 300, the dialog's lLeft is 510.
            .lLeft = CInt(Me.Left + eventSender.left + 10)
            .lTop = CInt(Me.Top + eventSender.top + 48)
            .lWidth = 0
            .LoadWindow()
            ' ShowDialog blocks until the dialog closes, so Dispose runs only afterwards; clearing
            ' fMethodControls next leaves no field pointing at the disposed form.
            .ShowDialog(frmDigiLab)
            .Dispose()

        End With


        fMethodControls = Nothing

	End Sub
	
	''' <summary>
	''' Unlike the other hover handlers, this one passes the button's real array position to
	''' SetButtonHilit instead of -1.
	''' </summary>
	Private Sub ucBtnAdv_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Index As Short = System.Array.IndexOf(AdvancedButtons, eventSender, 0)
        SetButtonHilit(eventSender, Index)
    End Sub

    Private Sub ucBtnClearFolderQuiz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClearFolderQuiz.Click
        Dim sDefFolder As String
        ' The default path is built from the common documents folder and the current teacher's
        ' name; if that folder were "D:\Docs" and the name "T1", the result would be
        ' "D:\Docs\Teacher Files\T1\Activity Data".
        sDefFolder = getCOMMON_DOC_DIR() & "\Teacher Files\" & Teacher.name & "\Activity Data"
        ' Both the field and the text box are updated here, and setting the box text also fires
        ' txtQuizFolder_TextChanged, which moves the caret to the end.
        sQuizFolder = sDefFolder

        txtQuizFolder.Text = sDefFolder

    End Sub

    ''' <summary>
    ''' Builds the "Seating Plans" default the same way as the quiz folder, but writes it only to
    ''' the text box; no folder field is set here.
    ''' </summary>
    Private Sub ucBtnClearFolderSeatingPlan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClearFolderSeatingPlan.Click
        Dim sDefFolder As String
        sDefFolder = getCOMMON_DOC_DIR() & "\Teacher Files\" & Teacher.name & "\Seating Plans"
        txtSetingPlanFolder.Text = sDefFolder
    End Sub

    Private Sub ucBtnClearFolderStudentTrack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClearFolderStudentTrack.Click
        ' Empties both the stored folder and its text box. It then unchecks the auto-create option
        ' and disables both auto-create choices; the Disabled choice keeps its current Checked
        ' state. The reset is written to the application log.
        sStudentTracksFolder = ""

        txtStudentTracksFolder.Text = ""
        optAutoFolderCreateEnabled.Checked = False
        optAutoFolderCreateEnabled.Enabled = False
        optAutoFolderCreateDisabled.Enabled = False
        APPLOG.WriteLine("Student tracks default collection folder CLEARED")
    End Sub
    '--------------------------------------------------------------------
    ' Name      : ucBtnClearFolderStudentTrack_MouseMove
    '---------------------------------------------------------------------
    Private Sub ucBtnClearFolderStudentTrack_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClearFolderStudentTrack.MouseMove

        SetButtonHilit(ucBtnClearFolderStudentTrack, -1)
    End Sub
    ''' <summary>
    ''' Restores the default display name of each of the twenty activity rows, choosing each row's
    ''' case by i + 1. Rows whose condition fails keep whatever text they already had rather than
    ''' being cleared. Row 0 takes the METHOD_NAME_AP_EXAM constant instead of a translated string,
    ''' and row 16 is set only when the default language is 7. For example, in operation mode 1 rows
    ''' 0, 6, 7 and 9 are left unchanged.
    ''' </summary>
    Public Sub ucBtnDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnDefault.Click
        Dim i As Short
        For i = 0 To 19
            ' The cases are listed out of numeric order (9 before 6, 1 after 11), but each value
            ' appears once, so every row reaches exactly one branch.
            Select Case i + 1
                Case 2
                    txtActivity(i).Text = TRANSLATION.text(11000, "")
                Case 3
                    txtActivity(i).Text = TRANSLATION.text(11001, "")
                Case 4
                    txtActivity(i).Text = TRANSLATION.text(11002, "")
                Case 5
                    txtActivity(i).Text = TRANSLATION.text(11003, "")
                Case 9
                    txtActivity(i).Text = TRANSLATION.text(11007, "")
                Case 6
                    txtActivity(i).Text = TRANSLATION.text(11004, "")
                Case 7
                    ' Rows 6, 7, 9 and 0 are skipped when the operation mode is 1 or 5; both
                    ' checks must pass before the name is written.
                    If UI.lOperMode <> 1 Then
                        If UI.lOperMode <> 5 Then
                            txtActivity(i).Text = TRANSLATION.text(11005, "")
                        End If
                    End If
                Case 8
                    If UI.lOperMode <> 1 Then
                        If UI.lOperMode <> 5 Then
                            txtActivity(i).Text = TRANSLATION.text(11006, "")
                        End If
                    End If
                Case 10
                    If UI.lOperMode <> 1 Then
                        If UI.lOperMode <> 5 Then
                            txtActivity(i).Text = TRANSLATION.text(11009, "")
                        End If
                    End If

                Case 11
                    txtActivity(i).Text = TRANSLATION.text(11010, "")
                Case 1
                    If UI.lOperMode <> 1 Then
                        If UI.lOperMode <> 5 Then
                            txtActivity(i).Text = METHOD_NAME_AP_EXAM
                        End If
                    End If
                Case 17
                    If TRANSLATION.DefaultLanguage = 7 Then
                        txtActivity(i).Text = "YKI Testi"
                    End If

                Case 16
                    txtActivity(i).Text = TRANSLATION.text(11015, "")

                Case 12

                    ' Rows 11 to 14 need either a license with a mode other than 1 or 5, or mode 0
                    ' on its own. For example, mode 0 without a license passes through the Or,
                    ' while a licensed mode 1 fails.
                    If (modLicense.hasLicense And UI.lOperMode <> 1 And UI.lOperMode <> 5) Or UI.lOperMode = 0 Then
                        ' Row 11 additionally needs MSU.Exists to be true, beyond the license and
                        ' mode test.
                        If MSU.Exists Then
                            txtActivity(i).Text = TRANSLATION.text(11011, "")
                        End If
                    End If
                Case 13
                    If (modLicense.hasLicense And UI.lOperMode <> 1 And UI.lOperMode <> 5) Or UI.lOperMode = 0 Then
                        txtActivity(i).Text = TRANSLATION.text(11012, "")
                    End If
                Case 14
                    If (modLicense.hasLicense And UI.lOperMode <> 1 And UI.lOperMode <> 5) Or UI.lOperMode = 0 Then
                        ' Rows 13 and 14 additionally require bSTSMode after passing the license
                        ' and mode test.
                        If bSTSMode Then
                            txtActivity(i).Text = TRANSLATION.text(11013, "")
                        End If
                    End If
                Case 15
                    If (modLicense.hasLicense And UI.lOperMode <> 1 And UI.lOperMode <> 5) Or UI.lOperMode = 0 Then
                        If bSTSMode Then
                            txtActivity(i).Text = TRANSLATION.text(11014, "")
                        End If
                    End If
                Case 18
                    txtActivity(i).Text = TRANSLATION.text(11017, "")
                Case 19
                    txtActivity(i).Text = TRANSLATION.text(11018, "")
                Case 20
                    txtActivity(i).Text = TRANSLATION.text(11019, "")

            End Select
        Next i

    End Sub
    '--------------------------------------------------------------------
    ' Name      : ucBtnDefaultSeatingPlanBrowse_Click
    '---------------------------------------------------------------------
    Private Sub ucBtnDefaultSeatingPlanBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnDefaultSeatingPlanBrowse.Click
        Dim file As String

        ' Whatever path the picker returns goes straight into the text box.
        file = selectSeatingPlanFile()

        ' VB treats a string compared with Nothing as an empty string, so only a non-empty result
        ' replaces the current text; an empty result leaves the existing seating plan in place.
        If file <> "" And file <> Nothing Then
            txtDefaultSeatingPlan.Text = file
        End If
    End Sub
    '--------------------------------------------------------------------
    ' Name      : ucBtnDefaultSeatingPlanClear_Click
    '---------------------------------------------------------------------
    Private Sub ucBtnDefaultSeatingPlanClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnDefaultSeatingPlanClear.Click

        ' Clearing touches only the text box; no other field or option is reset here.
        txtDefaultSeatingPlan.Text = ""

    End Sub

End Class
