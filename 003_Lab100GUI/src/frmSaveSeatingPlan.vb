' Runs a dialog that collects a seating plan name and a target folder, checks the name, and
' reports the user's choice through the ButtonPressed event. Load centers the form over
' frmDigiLab's classroom picture and prefills both boxes. Save trims and screens the name,
' shortens it to 40 characters, and asks before overwriting an existing .CLF file. A modal message
' form's ButtonPressed handler sets m_bOKButtonPressed, and Save reads that flag once the message
' closes. Create Folder opens a child dialog, and its result updates seatingPlanFolder and the
' folder box. Neither Save nor Cancel closes this form itself.
Option Strict Off
Option Explicit On
Friend Class frmSaveSeatingPlan
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' iButtonID is 0 for Save, with "folder\name" and no .CLF extension, or 1 for Cancel, with an
    ''' empty name.
    ''' </summary>
    Public Event ButtonPressed(ByRef iButtonID As Short, ByRef sFileName As String)
	
	''' <summary>
	''' Save sets this to True when no file of that name exists. The overwrite prompt sets it to
	''' True for button 0 and False for button 1.
	''' </summary>
	Private m_bOKButtonPressed As Boolean
	
	Private Const CONTROL_OFFSET As Short = 120

	''' <summary>
	''' Holds the cursor offset inside the title label at mouse-down, in pixels times 15. Dragging
	''' measures movement from this point.
	''' </summary>
	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single
	
    ''' <summary>
    ''' Holds a folder name relative to UI.sSeatingPlanFolderRoot. When it is empty, the folder box
    ''' shows the root instead.
    ''' </summary>
    Public seatingPlanFolder As String

	Private WithEvents fCreateSeatingPlanFolder As frmCreateSeatingPlanFolder
	
	Private WithEvents fFileExists As frmSimpleMessage
	Private WithEvents fInvalidCharacterMessage As frmSimpleMessage
	
	
	Private Sub ShowInvalidCharactersMessage()
		
		' The dialog is modal, so the field is cleared only after it has closed. Clearing it
		' detaches the WithEvents handler.
		fInvalidCharacterMessage = New frmSimpleMessage
		With fInvalidCharacterMessage
			.SetTitleCaption(TRANSLATION.text(10710))
			.SetMessage("_" & TRANSLATION.text(10833) & "__", "")
			' Passes this form's position scaled by 15, the same pixel factor the title drag uses.
			.SetWinPosition(15 * Me.Left, 15 * Me.Top)
			.SetButtonCaption(TRANSLATION.text(10621), 99, "99")
			.ShowDialog(Me)
		End With
		
		fInvalidCharacterMessage = Nothing
		
	End Sub
	
	Private Sub ShowFileExistsMessage(ByRef sFileName As String)
		
		' By the time ShowDialog returns, fFileExists_ButtonPressed has updated m_bOKButtonPressed
		' if a button was pressed. ucPicBtnSave_Click reads that flag right after this call.
		fFileExists = New frmSimpleMessage
		With fFileExists
			.SetTitleCaption(TRANSLATION.text(10722) & " " & 7000)
            .SetMessage(TRANSLATION.text(10673) & TRANSLATION.text(10506) & vbCrLf & vbCrLf & Space(10) & sFileName & vbCrLf & vbCrLf & TRANSLATION.text(10801), "")
			.SetWinPosition(15 * Me.Left, 15 * Me.Top)
			.ShowDialog(Me)
		End With
		
		fFileExists = Nothing
		
	End Sub
	
    ''' <summary>
    ''' Button 0 means the user confirmed a new folder name. The folder is created under the root,
    ''' and only on success does it become the current folder, with the caret placed at the end. For
    ''' any button, frmDigiLab's mode and session state are reset to 0 and the child dialog is
    ''' closed.
    ''' </summary>
    Private Sub fCreateSeatingPlanFolder_ButtonPressed(ByRef iButtonID As Short, ByRef sFileName As String) Handles fCreateSeatingPlanFolder.ButtonPressed

        If iButtonID = 0 Then

            If Not CreateFolder(UI.sSeatingPlanFolderRoot & "\" & sFileName) Then

                Dim CM As New frmSimpleMessage
                With CM
                    .SetTitleCaption(TRANSLATION.text(10571))
                    .SetMessage("_" & TRANSLATION.text(10851) & "__", "")
                    .SetWinPosition(15 * Me.Left, 15 * Me.Top)
                    .SetButtonCaption(TRANSLATION.text(10621), 99, "99")
                    .ShowDialog(Me)
                End With
                CM.Close()
                CM = Nothing

            Else

                seatingPlanFolder = sFileName
                txtFolderName.Text = sFileName
                txtFolderName.SelectionStart = Len(sFileName)

            End If

        End If

        frmDigiLab.m_lMode = 0
        frmDigiLab.m_lSessionState = 0

        fCreateSeatingPlanFolder.Close()

    End Sub
	
	
	Private Sub fFileExists_ButtonPressed(ByRef iButtonID As Short) Handles fFileExists.ButtonPressed

        ' Any ID other than 0 or 1 leaves the flag as it was.
        Select Case iButtonID

            Case 0
                m_bOKButtonPressed = True

            Case 1
                m_bOKButtonPressed = False

        End Select

		fFileExists.Close()
		
	End Sub
	
	Private Sub fInvalidCharacterMessage_ButtonPressed(ByRef iButtonID As Short) Handles fInvalidCharacterMessage.ButtonPressed
		fInvalidCharacterMessage.Close()
	End Sub
	
	''' <summary>
	''' Selects the whole name each time the form is activated, so typing replaces it.
	''' </summary>
	Private Sub frmSaveSeatingPlan_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		
		'initialize the text selection for the name of the seating plan
		With txtFileName
			.SelectionStart = 0
			.SelectionLength = Len(txtFileName.Text)
		End With
		
	End Sub
	
	Private Sub frmSaveSeatingPlan_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
        Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))

        ' Integer division centers the form on picClassroom. For example, with frmDigiLab.Left
        ' 100, picClassroom.Left 20, picture width 600 and form width 300, the result is
        ' 100+20+300-150 = 270.
        Left = frmDigiLab.Left + frmDigiLab.picClassroom.Left + (frmDigiLab.picClassroom.Width \ 2) - (Me.Width \ 2)
        Top = frmDigiLab.Top + frmDigiLab.picClassroom.Top + (frmDigiLab.picClassroom.Height \ 2) - (Me.Height \ 2)

        With lblTitle
            .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 9, System.Drawing.FontStyle.Bold)
            .Text = TRANSLATION.text(10650)
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
            .Width = Me.Width - 2
        End With

        With lblSaveText
            .Left = 8
            .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 9, System.Drawing.FontStyle.Bold)
            .Text = TRANSLATION.text(10711)
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
        End With

        With txtFileName
            .Left = 8
            ' A placeholder teacher name or the example plan is replaced by default text 10689.
            ' Save rejects that text, which forces the user to type a real name.
            If (UI.sTeacherName = TRANSLATION.text(10504) Or UI.sTeacherName & ".CLF" = "Seating Plan Example.CLF") Then
                .Text = TRANSLATION.text(10689)
            Else
                .Text = UI.sTeacherName
            End If
            .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 9, System.Drawing.FontStyle.Bold)
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
        End With

        With lbFolderName
            .Left = 8
            .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 9, System.Drawing.FontStyle.Bold)
            .Text = TRANSLATION.text(10757) & TRANSLATION.text(10506)
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
        End With

        With txtFolderName
            .Left = 8
            If seatingPlanFolder = vbNullString Then
                .Text = UI.sSeatingPlanFolderRoot
            Else
                .Text = seatingPlanFolder
            End If
            .SelectionStart = Len(.Text)
            .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 9, System.Drawing.FontStyle.Bold)
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
        End With

        With ucPicBtnCreateFolder
            .Left = 8
            .FontName = LANGUAGE.CurrentFont
            .Caption = TRANSLATION.text(10756)
            SetButtonProperties(ucPicBtnCreateFolder, 1500)
        End With

        With ucPicBtnSave
            .Left = 8
            .FontName = LANGUAGE.CurrentFont
            .Caption = TRANSLATION.text(10648)
            SetButtonProperties(ucPicBtnSave, 1500)
        End With

        With ucPicBtnCancel
            SetButtonProperties(ucPicBtnCancel, 1500)
            ' Runs after SetButtonProperties, so the alignment uses the width that call leaves.
            ' The button's right edge lines up with the name box, on the same row as Save.
            .Left = txtFileName.Left + txtFileName.Width - .Width
            .Top = ucPicBtnSave.Top
            .FontName = LANGUAGE.CurrentFont
            .Caption = TRANSLATION.text(10522)
        End With

        ' Shrinks the form to end 16 pixels below the Save button.
        Me.Height = ucPicBtnSave.Top + ucPicBtnSave.Height + (16)

    End Sub
	
	Private Sub frmSaveSeatingPlan_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		' Cancel is read here and written back unchanged, so closing is never blocked.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		
		With ucPicBtnSave
			.FreeMemory()
		End With
		
		With ucPicBtnCreateFolder
			.FreeMemory()
		End With
		
		With ucPicBtnCancel
			.FreeMemory()
		End With
		
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		' MouseButtons.Left is &H100000, so the left button gives 1. The right button (&H200000)
		' gives 2.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim X As Single = 15 * eventArgs.X
		Dim Y As Single = 15 * eventArgs.Y
		
		If Button = 1 Then
			MOVE_OFFSET_X = X
			MOVE_OFFSET_Y = Y
		End If
		
	End Sub
	
	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim X As Single = 15 * eventArgs.X
		Dim Y As Single = 15 * eventArgs.Y
		
		If Button = 1 Then
			If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
				' The label moves with the form, so the stored offset stays valid during the drag.
				' For example, pressing at x=10 px (150) and moving to x=25 px (375) shifts the
				' form by (375-150)/15 = 15 pixels.
				Me.SetBounds(CInt(Me.Left + (X - MOVE_OFFSET_X) / 15), CInt(Me.Top + (Y - MOVE_OFFSET_Y) / 15), 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
			End If
		End If
		
	End Sub
	
	Private Sub txtFileName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFileName.KeyPress
		Dim iKeyAscii As Short = Asc(eventArgs.KeyChar)
		' Enter acts as Save and Esc acts as Cancel. The character is then passed through
		' unchanged.
		If iKeyAscii = 13 Then ucPicBtnSave_Click(ucPicBtnSave, Nothing)
		If iKeyAscii = 27 Then ucPicBtnCancel_Click(ucPicBtnCancel, Nothing)
		
		eventArgs.KeyChar = Chr(iKeyAscii)
		If iKeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub ucPicBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCancel.Click
        RaiseEvent ButtonPressed(1, vbNullString)
	End Sub
	
	
	Private Sub ucPicBtnCreateFolder_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCreateFolder.Click
		fCreateSeatingPlanFolder = New frmCreateSeatingPlanFolder
		fCreateSeatingPlanFolder.seatingPlanFolder = seatingPlanFolder
		' Shown modally, owned by frmDigiLab, and started from the current folder.
		fCreateSeatingPlanFolder.ShowDialog(frmDigiLab)
	End Sub
	
	Private Sub ucPicBtnSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnSave.Click
		
		Dim sFileName As String
		
		' Spaces at the ends are dropped, so a name of only spaces counts as empty and just beeps.
		sFileName = Trim(txtFileName.Text)
		
		'Filter out: the file server and file name don't have the appropriate charatcers
		If sFileName = vbNullString Then
			Beep()
		ElseIf sFileName = TRANSLATION.text(10689) Or sFileName = TRANSLATION.text(10504) Or InStr(sFileName, "\") > 0 Or InStr(sFileName, "/") > 0 Then
            Beep()
            ShowInvalidCharactersMessage()
		Else
			'Make sure the file name does not exceed 40 chars
			If Len(sFileName) >= 40 Then
				sFileName = Strings.Left(sFileName, 40)
			End If
			
			' The full path is root\folder\name.CLF. If that file exists, the overwrite question
			' decides m_bOKButtonPressed.
			If FileExists(UI.sSeatingPlanFolderRoot & "\" & seatingPlanFolder & "\" & sFileName & ".CLF") Then
				ShowFileExistsMessage(seatingPlanFolder & "\" & sFileName)
			Else
				m_bOKButtonPressed = True
			End If
			
			If m_bOKButtonPressed = True Then
				' Raised with the folder-relative path and no extension.
				RaiseEvent ButtonPressed(0, seatingPlanFolder & "\" & sFileName)
			End If
		End If
	End Sub
End Class
