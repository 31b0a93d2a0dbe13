' A dialog that asks for a new seating plan folder name, checks it, and reports the outcome to its
' owner through the ButtonPressed event rather than closing itself. The owner sets
' seatingPlanFolder before the form loads. Load shows that value in the folder box, and Save uses
' it to build both the full path tested on disk and the relative name sent in the event. Save
' rejects empty names and names with slashes, and cuts long names to 40 characters. If the folder
' already exists, Save shows a modal question whose ButtonPressed handler sets m_bOKButtonPressed
' before Save reads it.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Friend Class frmCreateSeatingPlanFolder
	Inherits System.Windows.Forms.Form
	'a local variable that remembers which button was pressed to close
	'the form. TRUE means the OK button was pressed, FALSE for Cancel
	Dim m_bOKButtonPressed As Boolean
    Private Const CONTROL_OFFSET As Short = 120
    ''' <summary>
    ''' These hold the mouse position from the last left-button press on the title label, multiplied
    ''' by 15, so that MouseMove can work out how far to drag the form.
    ''' </summary>
    Private MOVE_OFFSET_X As Single
    Private MOVE_OFFSET_Y As Single

    ''' <summary>
    ''' This is a path relative to UI.sSeatingPlanFolderRoot, and an empty value means the root
    ''' itself. It must be set before Load runs, because Load and Save both read it.
    ''' </summary>
    Public seatingPlanFolder As String

    ''' <summary>
    ''' An iButtonID of 0 means Save and comes with the relative name of the new folder; 1 means
    ''' Cancel and comes with Nothing.
    ''' </summary>
    Public Event ButtonPressed(ByRef iButtonID As Short, ByRef sFileName As String)
    ''' <summary>
    ''' These are declared WithEvents so that the handlers below can close each message form when
    ''' one of its buttons is pressed.
    ''' </summary>
    Private WithEvents fFileExists As frmSimpleMessage
    Private WithEvents fInvalidCharacterMessage As frmSimpleMessage
    '--------------------------------------------------------
    ' PURPOSE: Displays the invalid characters in file
    ' NAME:	ShowInvalidCharactersMessage
    ' PARAMETERS: 
    ' DATE : 2004-02-03
    '--------------------------------------------------------
    Private Sub ShowInvalidCharactersMessage()
        fInvalidCharacterMessage = New frmSimpleMessage
        With fInvalidCharacterMessage
            .SetTitleCaption(TRANSLATION.text(10710))
            .SetMessage("_" & TRANSLATION.text(10851) & "__")
            .SetWinPosition(15 * Me.Left, 15 * Me.Top)
            .SetButtonCaption(TRANSLATION.text(10621), 99, "99")
            .ShowDialog(Me)
        End With
        ' ShowDialog has returned by this point, so the handler no longer needs the reference.
        fInvalidCharacterMessage = Nothing
    End Sub
	
	'--------------------------------------------------------
	' PURPOSE: Displays the file already exists message
	' NAME:	ShowFileExistsMessage
	' PARAMETERS: sFileName - the file name to be included in message
	' DATE : 14.10.2003
	'--------------------------------------------------------
	Private Sub ShowFileExistsMessage(ByRef sFileName As String)
        fFileExists = New frmSimpleMessage
        With fFileExists
            .SetTitleCaption(TRANSLATION.text(10722) & " " & 7000)
            .SetMessage(TRANSLATION.text(10673) & TRANSLATION.text(10506) & vbNewLine & vbNewLine & Space(10) & sFileName & vbNewLine & vbNewLine & TRANSLATION.text(10801))
            .SetWinPosition(15 * Me.Left, 15 * Me.Top)
            .ShowDialog(Me)
        End With
        'UPGRADE_NOTE: Object fFileExists may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.11.0/DFCTask/DFC/Utility/ProposeUpgradeAssist.html?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        fFileExists = Nothing
    End Sub
	''' <summary>
	''' The Save click handler sets the flag to False before showing this dialog, so any button ID
	''' other than 0 or 1 still counts as a refusal.
	''' </summary>
	Private Sub fFileExists_ButtonPressed(ByRef iButtonID As Short) Handles fFileExists.ButtonPressed
		
		'The OK button was pressed.  Set the variable
		'to TRUE
		If iButtonID = 0 Then
			m_bOKButtonPressed = True
			'The Cancel button was pressed.  Set the variable
			'to FALSE
		ElseIf iButtonID = 1 Then 
			m_bOKButtonPressed = False
		End If
		
		' Closing the message form ends ShowDialog in ShowFileExistsMessage, and control then
		' returns to the Save click handler, which reads the flag.
		fFileExists.Close()
	End Sub
	
	
	Private Sub fInvalidCharacterMessage_ButtonPressed(ByRef iButtonID As Short) Handles fInvalidCharacterMessage.ButtonPressed
		
		fInvalidCharacterMessage.Close()
	End Sub
	
	''' <summary>
	''' The whole file name is selected each time the form is activated, so typing replaces the
	''' default name.
	''' </summary>
	Private Sub frmCreateSeatingPlanFolder_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        With txtFileName
            .SelectionStart = 0
            .SelectionLength = Len((txtFileName.Text))
        End With
	End Sub
	
	Private Sub frmCreateSeatingPlanFolder_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load

        Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        Me.StartPosition = FormStartPosition.CenterScreen
		
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 9!, System.Drawing.FontStyle.Bold)
			.Text = TRANSLATION.text(10756)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.Width - 2
		End With
		
		
		With lblSaveText
			.Left = 8
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 9!, System.Drawing.FontStyle.Bold)
			.Text = TRANSLATION.text(10750)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
		End With
		
		
		With txtFileName
			.Left = 8
			.Text = TRANSLATION.text(10758)
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 9!, System.Drawing.FontStyle.Bold)
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
		End With
		
		With lbFolderName
			.Left = 8
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 9!, System.Drawing.FontStyle.Bold)
			.Text = TRANSLATION.text(10757) & TRANSLATION.text(10506)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
		End With
		
		With txtFolderName
			.Left = 8
			' When no folder was given, the box shows the root folder, and the caret is placed at
			' the end of the text.
			If seatingPlanFolder = vbNullString Then
                .Text = UI.sSeatingPlanFolderRoot
			Else
				.Text = seatingPlanFolder
			End If

            .SelectionStart = Len(.Text)
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 9!, System.Drawing.FontStyle.Bold)
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
		End With
		
		
		
		With Me.ucPicBtnSave
			.Left = 8
            .FontName = LANGUAGE.CurrentFont
            .Caption = TRANSLATION.text(10621)
            SetButtonProperties(Me.ucPicBtnSave, 1500)
		End With
		
		With Me.ucPicBtnCancel
            SetButtonProperties(Me.ucPicBtnCancel, 1500)
			' Left is computed after SetButtonProperties so that it uses the button width as it
			' stands after that call. This lines up the right edge of Cancel with the right edge
			' of the file name box.
			.Left = Me.txtFileName.Left + Me.txtFileName.Width - .Width
			.Top = Me.ucPicBtnSave.Top
            .FontName = LANGUAGE.CurrentFont
            .Caption = TRANSLATION.text(10522)
		End With
		' The form height is fitted to end 16 units below the Save button.
		Me.Height = Me.ucPicBtnSave.Top + Me.ucPicBtnSave.Height + 16
	End Sub
	
	Private Sub frmCreateSeatingPlanFolder_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As FormClosingEventArgs) Handles Me.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' Both picture buttons free their resources before the form closes.
        With ucPicBtnSave
            .FreeMemory()
        End With
        With ucPicBtnCancel
            .FreeMemory()
        End With
		eventArgs.Cancel = Cancel
	End Sub
	
	
	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		' MouseButtons.Left is &H100000, so this integer division gives 1 only when the left
		' button alone is pressed.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim X As Single = 15 * eventArgs.X
		Dim Y As Single = 15 * eventArgs.Y
		If Button = 1 Then
			MOVE_OFFSET_X = X
			MOVE_OFFSET_Y = Y
		End If
	End Sub
	
	'UPGRADE_WARNING: Event lblTitle.MouseMove may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.11.0/DFCTask/DFC/Utility/ProposeUpgradeAssist.html?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim X As Single = 15 * eventArgs.X
		Dim Y As Single = 15 * eventArgs.Y
		
		' If the left mouse button is pressed, move the window
		If Button = 1 Then
			If WindowState = System.Windows.Forms.FormWindowState.Normal Then    ' If the window is maximized, exclude moving
				' The factor of 15 cancels out, so the form moves by the mouse's pixel distance
				' from the press point. For example, a press at X=10 followed by a move to X=13
				' shifts the form 3 pixels to the right.
				SetBounds(CInt(Left + (X - MOVE_OFFSET_X) / 15), CInt(Top + (Y - MOVE_OFFSET_Y) / 15), 0, 0, System.Windows.Forms.BoundsSpecified.Location)     ' Move the window
			End If
		End If
	End Sub
	
	Private Sub txtFileName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFileName.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		' Enter acts like Save and Escape acts like Cancel, and both call the click handlers
		' directly.
		If KeyAscii = 13 Then
            ucPicBtnSave_Click(Me.ucPicBtnSave, Nothing)
		End If
		
		If KeyAscii = 27 Then
            ucPicBtnCancel_Click(Me.ucPicBtnCancel, Nothing)
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	
    Private Sub ucPicBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCancel.Click
        ' The form does not close itself here; closing is left to the owner that handles the
        ' event.
        RaiseEvent ButtonPressed(1, Nothing)
	End Sub
	
	Private Sub ucPicBtnSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnSave.Click
		Dim sName As String
        ' The name is trimmed, so surrounding spaces do not count toward the 40-character limit
        ' and a name of only spaces counts as empty.
        sName = Trim(txtFileName.Text)

        If sName = vbNullString Then
            Beep()
        Else
            ' Slashes would create nested folders, so both kinds are refused.
            If InStr(sName, "\") > 0 Or InStr(sName, "/") > 0 Then
                Beep()
                ShowInvalidCharactersMessage()
            Else

                ' A 45-character name, for example, is saved as its first 40 characters, and the
                ' existence check below uses the shortened name.
                If Len(sName) >= 40 Then
                    sName = Strings.Left(sName, 40)
                End If

                Dim foldername As String
                foldername = UI.sSeatingPlanFolderRoot & "\" & seatingPlanFolder & "\" & sName


                ' An existing folder asks the user whether to go on, and the answer sets
                ' m_bOKButtonPressed; a missing folder sets it so the event below is raised.
                If FolderExists(foldername) Then
                    m_bOKButtonPressed = False
                    ShowFileExistsMessage(sName)
                Else
                    m_bOKButtonPressed = True
                End If

                ' The flag is True only when the folder was missing, or when the exists dialog
                ' returned button 0.
                If m_bOKButtonPressed Then
                    ' The event passes only the part below the root, so at the root it sends the
                    ' bare name, and in a subfolder it sends seatingPlanFolder followed by a
                    ' backslash and the name.
                    If seatingPlanFolder = vbNullString Then
                        RaiseEvent ButtonPressed(0, sName)
                    Else
                        RaiseEvent ButtonPressed(0, seatingPlanFolder & "\" & sName)
                    End If

                End If

            End If
        End If
    End Sub
End Class
